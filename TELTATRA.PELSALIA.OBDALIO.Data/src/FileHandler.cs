using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Serialization;
using Microsoft.VisualBasic.FileIO;
using FileSystem = Microsoft.VisualBasic.FileSystem;

namespace TELTATRA.PELSALIA.OBDALIO.Data
{
    /// <summary>
    /// Static helpers for CSV tables, embedded resources, XML documents and schemas, and file
    /// access checks.
    /// </summary>
    public class FileHandler
    {
        public static string FILEEXTENSION_XML_SCHEMA = ".XSD";
        public static string FILEEXTENSION_XML_DOCUMENT = ".XML";
        public static string DATAFILE_TYPE_EXTERNAL = ".CSV";

        private const string RESOURCEDATADIRECTORY = "Source";
        private const string TEXTFIELD_MARKER = "\"";
        private const string TEXTFIELD_SEPARATOR_COMMA = ",";
        private const string TEXTFIELD_SEPARATOR_SEMICOLON = ";";

        public static Encoding Encoding = Encoding.UTF8;

        #region Getter and Setter

        /// <summary>
        /// Data directory property to access external files, such as tables of XML data files.
        /// </summary>
        public static string DataDirectory
        {
            get;
            protected set;
        }

        #endregion

        /// <summary>
        /// Loads CSV (external) or TXT (internal) files and returns a DataTable.
        /// </summary>
        /// <param name="FileName">The full filename for the external CSV file including the path. For internal files (in resource files), the resource files have to be referenced by their full path including resource file and directory name. The typical internal resource directory/file structure corresponds therefore to <c>"CH.GGSDGM.Data.Source.SimsumLoadcases.txt"</c>. The internal resource names have to specified with only the file name. Therefore, e.g. only "<c>SimsumLoadcases</c>" can be used for FileName.</param>
        /// <param name="Tablename">The optional name of the table.</param>
        /// <returns>Returns the csv file as a DataTable </returns>
        public static DataTable LoadTableFromCsvFile (string FileName, string Tablename = "DataTable")
        {
            DataTable dataTable = null;

            // Check the filename
            if (!string.IsNullOrEmpty(FileName))
            {
                StreamReader streamReader = null;

                // In case if the Tablename is not specified, scan the filename for specific key words
                // in order to detect internal resource files. (Note that the decoded internal source names
                // do not have any file extensions that start with a point (e.g. ReferenceResultNodes)
                if (string.IsNullOrEmpty(Tablename))
                    Tablename = FileName.ToUpper().Replace(DATAFILE_TYPE_EXTERNAL, "");


                // FileName names an internal resource
                if (Assembly.GetExecutingAssembly().GetManifestResourceInfo(FileName) != null)
                {
                    // Keeps the part after the last dot, e.g. "CH.X.SOURCE.LOADCASES" gives
                    // "LOADCASES".
                    Tablename = Tablename.Remove(0, Tablename.LastIndexOf(".", StringComparison.Ordinal) + 1);

                    // check if internal resource file is available
                    if (Assembly.GetExecutingAssembly().GetManifestResourceStream(FileName) != null)
                        streamReader = new StreamReader(Assembly.GetExecutingAssembly().GetManifestResourceStream(FileName), Encoding);
                }
                else
                {
                    // Keeps the part after the last backslash, e.g. "C:\DATA\LOADS" gives "LOADS".
                    Tablename = Tablename.Remove(0, Tablename.LastIndexOf("\\", StringComparison.Ordinal) + 1);
                    if (File.Exists(FileName))
                        streamReader = new StreamReader(FileName, Encoding);
                }

                // The result stays null for an empty FileName or when neither the file nor the
                // resource is found.
                if (streamReader != null)
                {
                    TextFieldParser parser = new TextFieldParser(streamReader);
                    parser.TextFieldType = FieldType.Delimited;
                    // Both separators split fields, so comma and semicolon files load the same
                    // way. Quoted fields may still contain separators.
                    parser.Delimiters = new [] { TEXTFIELD_SEPARATOR_COMMA, TEXTFIELD_SEPARATOR_SEMICOLON };
                    dataTable = new DataTable(Tablename);

                    // The first line supplies the column names.
                    string[] fields = parser.ReadFields();
                    // The header fixes the row width. Extra fields in later rows are dropped, and
                    // rows with fewer fields raise an exception.
                    int fieldCount = fields.Length;

                    foreach (string field in fields)
                        dataTable.Columns.Add(field);

                    while (!parser.EndOfData)
                    {
                        fields = parser.ReadFields();
                        DataRow row = dataTable.NewRow();
                        for (int i = 0; i < fieldCount; i++)
                            row[i] = ReplaceEscapeCharacters(fields[i]);
                        dataTable.Rows.Add(row);
                    }
                    parser.Close();
                }
            }

            return dataTable;
        }

        /// <summary>
        /// Saves the data table as an external csv file. <para>The methods saves the csv file either to the specified csv file or, if a directory is specified, to a csv file named after the table in that directory.</para>
        /// </summary>
        /// <param name="FileName">The full file name of the csv file.</param>
        /// <param name="Table">The data table that has to be stored as an external csv file.</param>
        public static void SaveTableToCsvFile(string FileName, DataTable Table)
        {
            string filePath = FileName;

            // Determine file name/path
            if (!filePath.ToLower().EndsWith(".csv"))
            {
                // if specified path is NOT a csv file, combine the data directory and the table name to a csv file.
                // BUT first check if the identified directory still exists (scenario a subsequent step went wrong and deleted the folder).
                filePath = FileName + "\\" + Table.TableName + DATAFILE_TYPE_EXTERNAL.ToLower();
                // The folder is created before the writer opens, so a missing folder does not make
                // the write fail.
                if (!Directory.Exists(FileName))
                    Directory.CreateDirectory(FileName);
            }

            // An existing file is overwritten, not appended to.
            using (StreamWriter streamWriter = new StreamWriter(filePath, false, UTF8Encoding.UTF8))
            {
                int columnCount = Table.Columns.Count;

                #region Write columns

                // write first row with headers (columns)
                for (int i = 0; i < columnCount; i++)
                {
                    // Headers and values are always quoted and separated by commas only.
                    streamWriter.Write(TEXTFIELD_MARKER + Table.Columns[i] + TEXTFIELD_MARKER);
                    if (i < columnCount - 1)
                        streamWriter.Write(TEXTFIELD_SEPARATOR_COMMA);
                }

                streamWriter.Write(streamWriter.NewLine);

                #endregion

                #region Write data

                // iterate through all data and write values to the stream writer.
                foreach (DataRow row in Table.Rows)
                {
                    for (int i = 0; i < columnCount; i++)
                    {
                        // Values use their default string form, so numbers follow the current
                        // culture and DBNull becomes an empty quoted field.
                        streamWriter.Write(TEXTFIELD_MARKER + row[i] + TEXTFIELD_MARKER);
                        if (i < columnCount - 1)
                            streamWriter.Write(TEXTFIELD_SEPARATOR_COMMA);
                    }
                    streamWriter.Write(streamWriter.NewLine);
                }

                #endregion

                streamWriter.Flush();
                streamWriter.Close();
            }
        }

        public static void SetDataDirectory(string Directory)
        {
            
        }

        /// <summary>
        /// Returns an empty schema when the name does not end in ".xsd" (any case), and null when
        /// the resource cannot be read.
        /// </summary>
        public static XmlSchema GetInternalXmlSchema(string ResourceName)
        {
            XmlSchema xmlSchema = new XmlSchema();
            if (ResourceName.ToUpper().EndsWith(FILEEXTENSION_XML_SCHEMA))
            {
                try
                {
                    Stream xmlSchemaStream = Assembly.GetExecutingAssembly().GetManifestResourceStream(GetFullResourceName(ResourceName));
                    xmlSchema = XmlSchema.Read(new XmlTextReader(xmlSchemaStream), null);
                }
                catch
                {
                    xmlSchema = null;
                }
            }
            return xmlSchema;
        }

        /// <summary>
        /// Returns an empty document when the name does not end in ".xml" (any case), and null when
        /// loading fails.
        /// </summary>
        public static XmlDocument GetInternalXmlDocument(string ResourceName)
        {
            XmlDocument xmlDocument = new XmlDocument();
            if (ResourceName.ToUpper().EndsWith(FILEEXTENSION_XML_DOCUMENT))
            {
                try
                {
                    xmlDocument.Load(GetResourceStream(ResourceName));

                }
                catch
                {
                    xmlDocument = null;
                }
            }
            return xmlDocument;
        }

        /// <summary>
        /// The name is relative to the "Source" resource folder. Returns null when no such resource
        /// exists.
        /// </summary>
        public static Stream GetResourceStream(string ResourceName)
        {
            string resourceFullName = GetFullResourceName(ResourceName);
            if(Assembly.GetExecutingAssembly().GetManifestResourceInfo(resourceFullName) != null)
                return Assembly.GetExecutingAssembly().GetManifestResourceStream(GetFullResourceName(ResourceName));
            return null;
        }

        public static XmlDocument GetExternalXmlDocument(string FileName, bool IsUtf8 = false)
        {
            XmlDocument xmlDocument = new XmlDocument();
            // No resolver, so DTDs and external entities are not fetched while loading.
            xmlDocument.XmlResolver = null;
            if (File.Exists(FileName) && FileName.ToUpper().EndsWith(FILEEXTENSION_XML_DOCUMENT))
            {
                // Read as windows-1252 unless IsUtf8 is set. The same encoding is used when
                // writing back.
                string xmlString = File.ReadAllText(FileName, Encoding.GetEncoding(IsUtf8 ? "UTF-8" : "windows-1252"));
                // The escaped text is written back, so the file on disk changes before it is
                // loaded.
                if (xmlString.Contains("&"))
                {
                    xmlString = Regex.Replace(xmlString, "&(?!(?:amp|lt|gt|quot|apos|#[0-9]+|#x[0-9a-fA-F]+);)", "&amp;");
                    File.WriteAllText(FileName, xmlString, Encoding.GetEncoding(IsUtf8 ? "UTF-8" : "windows-1252"));
                }
                xmlDocument.LoadXml(xmlString);
            }
            return xmlDocument;
        }

        public static bool ValidateExternalXmlDocument(string XmlFilePath, ref List<string> ValidationErrorMessageList, XmlSchema CustomXmlSchema = null)
        {
            bool isValid = true;
            List<string> validationErrorMessageList = new List<string>();

            // An empty path or missing file gives false with an empty message list.
            if (XmlFilePath == "")
                isValid = false;
            else if (!File.Exists(XmlFilePath))
                isValid = false;
            else
            {
                //create the XML reader with the specified schema
                XmlReaderSettings settings = new XmlReaderSettings();
                settings.ValidationType = ValidationType.Schema;
                // Warnings count as failures too, because the handler marks any event as invalid.
                settings.ValidationFlags |= XmlSchemaValidationFlags.ReportValidationWarnings;
                settings.ValidationEventHandler += delegate(object sender, ValidationEventArgs args)
                {
                    isValid = false;
                    validationErrorMessageList.Add(args.Message);
                };
                // Characters that are not allowed in XML are not rejected while reading.
                settings.CheckCharacters = false;

                // Without a custom schema, only schemas embedded in the document are used for
                // validation.
                if (CustomXmlSchema != null)
                    settings.Schemas.Add(CustomXmlSchema);
                else
                    settings.ValidationFlags |= XmlSchemaValidationFlags.ProcessInlineSchema;

                XmlReader reader = XmlReader.Create(new StreamReader(XmlFilePath), settings);
                try
                {
                    while (reader.Read())
                    {
                    }
                }
                catch (Exception exception)
                {
                    string message = exception.Message;
                    isValid = false;
                    validationErrorMessageList.Add(message);
                }
                reader.Close();
            }

            // The caller's list is always replaced, even when validation never ran.
            ValidationErrorMessageList = validationErrorMessageList;
            return isValid;
        }

        private static string GetFullResourceName(string ResourceName)
        {
            // E.g. "Loads.xsd" gives "CH.PELSALIA.OBDALIO.Data.Source.Loads.xsd".
            return typeof(FileHandler).Namespace + "." + RESOURCEDATADIRECTORY + "." + ResourceName;
        }

        /// <summary>
        /// Replaces the escape characters in a table entry that denote the beginning and end of a string.
        /// </summary>
        /// <param name="Text">The text entry</param>
        /// <returns>Returns the entry without any escape characters.</returns>
        public static string ReplaceEscapeCharacters(string Text)
        {
            // A space before a quote is removed with it, e.g. ` "abc"` becomes `abc`.
            Text = Text.Replace(" \"", "");
            Text = Text.Replace("\"", "");
            return Text;
        }

        /// <summary>
        /// This function will return true if there is a write permission on the file, and false otherwise.
        /// </summary>
        /// <param name="Filepath">The full file name.</param>
        /// <returns>Returns true if there is a write permission on the file, and false otherwise.</returns>
        public static bool HasWritePermission(string Filepath)
        {
            try
            {
                // Filepath is a folder. Any "temp.txt" already in it is overwritten and then
                // deleted. Only access denial gives false; other I/O errors propagate.
                File.Create(Filepath + "/temp.txt").Close();
                File.Delete(Filepath + "/temp.txt");
            }
            catch (UnauthorizedAccessException)
            {
                // this exception is triggered if the folder needs special permissions
                return false;
            }

            return true;
        }

        /// <summary>
        /// Returns true if the specified file is locked by another application. Returns false if the file is not locked or does not exist.
        /// </summary>
        /// <param name="FileName">The full path including the name of the file.</param>
        /// <returns>Returns true/false.</returns>
        public static bool IsFileLocked(string FileName)
        {
            if (File.Exists(FileName))
            {
                // FreeFile returns an unused file number, and the finally block releases it
                // whether or not the open succeeded. Any IOException counts as locked.
                int fileNumber = FileSystem.FreeFile();
                try
                {
                    // Try to open the file with read/write access using the next available file number.
                    FileSystem.FileOpen(fileNumber, FileName, Microsoft.VisualBasic.OpenMode.Binary, Microsoft.VisualBasic.OpenAccess.ReadWrite, Microsoft.VisualBasic.OpenShare.Default, -1);
                }
                catch (IOException)
                {
                    // if the file cannot be opened, it is locked.
                    return true;
                }
                finally
                {
                    FileSystem.FileClose(fileNumber);
                }
                return false;
            }
            return false;
        }
    }
}
