using System.IO;
using System.Linq;
using System.Xml;
using System.Xml.Serialization;

namespace TELTATRA.PELSALIA.OBDALIO.Data
{
    public class XmlHandler
    {
        /// <summary>
        /// Creates or overwrites the file, encoded as UTF-8.
        /// </summary>
        public static void WriteObjectToXML<T>(string Filename, T SingleObject)
        {
            XmlSerializer x = new XmlSerializer(typeof(T));
            StreamWriter stream = new StreamWriter(Filename);
            x.Serialize(stream, SingleObject);
            stream.Close();
        }

        public static void WriteObjectToExistingXml<T>(string Filename, T SingleObject)
        {
            FileStream stream = File.OpenWrite(Filename);
            // OpenWrite does not truncate, so without this a shorter document would leave the old
            // file's tail behind.
            stream.SetLength(0);
            stream.Flush();
            XmlSerializer x = new XmlSerializer(typeof(T));
            x.Serialize(stream, SingleObject);
            stream.Close();
        }

        public static T ReadObjectFromXML<T>(string Filename)
        {
            XmlDocument xmlDocument = new XmlDocument();
            // No resolver, so DTDs and external entities are not fetched.
            xmlDocument.XmlResolver = null;
            xmlDocument.Load(Filename);
            return ReadObjectFromXmlDocument<T>(xmlDocument);
        }

        /// <summary>
        /// Reads an object from Xmldocument. <para>The object type has to be defined in the declaration and the "ReadObjectFromXmlDocument" function must be called with the desired type.</para><example>For example: XmlHandler.ReadObjectFromXmlDocument&lt; IBasicLearningCurve&gt;(XmlDocument);</example>
        /// </summary>
        /// <typeparam name="T">The object type.</typeparam>
        /// <param name="XmlDocument">The xml document containing the serialized file.</param>
        /// <returns>Returns the serialized object.</returns>
        public static T ReadObjectFromXmlDocument<T>(XmlDocument XmlDocument)
        {
            XmlSerializer x = new XmlSerializer(typeof(T));
            // The document is serialized to a string and parsed again, so the deserializer sees it
            // as plain text.
            XmlReader reader = XmlReader.Create(new StringReader(XmlDocument.OuterXml));
            T obj = (T)x.Deserialize(reader);
            reader.Close();
            return obj;
        }
    }
}
