namespace TELTATRA.PELSALIA.Services.MsOffice
{
    using System;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using Microsoft.Office.Interop.Word;

    /// <summary>
    /// Opens a Word document in the application registered as "Word.Application", fills its
    /// bookmarks from an object's text properties, saves it and shows it.
    /// </summary>
    public class WordDocumentModifier : IDisposable
    {
        public const string WORD_APPLICATION_PROGID = "Word.Application";

        private _Application application;
        private Document document;

        /// <summary>
        /// Starts the application on first use; a document opened before is closed unsaved.
        /// </summary>
        public void LoadDocument(string FileName)
        {
            CloseDocument();
            if (application == null)
                application = (_Application)Activator.CreateInstance(GetApplicationType());

            object fileName = FileName;
            object missing = Type.Missing;
            document = application.Documents.Open(ref fileName, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing,
                ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);
        }

        /// <summary>
        /// Each public string property whose name is a bookmark of the document replaces the
        /// bookmark's text; a null value clears it. Other properties and bookmarks are left as they
        /// are.
        /// </summary>
        public void SetBookmarkTextByStringProperties<T>(T Object)
        {
            foreach (PropertyInfo property in typeof(T).GetProperties().Where(property => property.PropertyType == typeof(string) && property.CanRead))
            {
                if (document.Bookmarks.Exists(property.Name))
                {
                    object bookmarkName = property.Name;
                    document.Bookmarks.get_Item(ref bookmarkName).Range.Text = (string)property.GetValue(Object, null) ?? string.Empty;
                }
            }
        }

        public void SaveDocument()
        {
            document.Save();
        }

        /// <summary>
        /// Hands the document over to the user; from then on the application stays open when this
        /// object is disposed.
        /// </summary>
        public void ShowDocument()
        {
            application.Visible = true;
            application.WindowState = WdWindowState.wdWindowStateNormal;
            application.Activate();
        }

        /// <summary>
        /// Closes the document and quits the application unless it has been shown.
        /// </summary>
        public void Dispose()
        {
            if (application != null && !application.Visible)
            {
                CloseDocument();
                object saveChanges = false;
                object missing = Type.Missing;
                application.Quit(ref saveChanges, ref missing, ref missing);
            }
            document = null;
            application = null;
        }

        private void CloseDocument()
        {
            if (document != null)
            {
                object saveChanges = false;
                object missing = Type.Missing;
                document.Close(ref saveChanges, ref missing, ref missing);
                document = null;
            }
        }

        /// <summary>
        /// A loaded class that carries the ProgId, or is named like it, comes first, then one in the
        /// program's assembly named like the ProgId; otherwise the registered COM class is taken.
        /// </summary>
        private static Type GetApplicationType()
        {
            Type applicationType = FindApplicationType();
            if (applicationType == null)
            {
                try
                {
                    Assembly.Load(WORD_APPLICATION_PROGID);
                    applicationType = FindApplicationType();
                }
                catch (System.IO.FileNotFoundException)
                {
                }
            }
            return applicationType ?? Type.GetTypeFromProgID(WORD_APPLICATION_PROGID, true);
        }

        private static Type FindApplicationType()
        {
            return AppDomain.CurrentDomain.GetAssemblies()
                .SelectMany(assembly => GetLoadableTypes(assembly))
                .FirstOrDefault(type => typeof(_Application).IsAssignableFrom(type) && !type.IsInterface && !type.IsAbstract &&
                    (type.GetCustomAttribute<ProgIdAttribute>()?.Value == WORD_APPLICATION_PROGID || type.FullName == WORD_APPLICATION_PROGID));
        }

        private static Type[] GetLoadableTypes(Assembly Assembly)
        {
            try
            {
                return Assembly.GetTypes();
            }
            catch (ReflectionTypeLoadException exception)
            {
                return exception.Types.Where(type => type != null).ToArray();
            }
        }
    }
}
