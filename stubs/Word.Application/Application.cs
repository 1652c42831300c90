// Stand-in for the word processor "Word.Application" (COM, not available here): opens documents,
// and shows the open ones in a window when made visible.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Interop = Microsoft.Office.Interop.Word;

namespace Word
{
    [ProgId("Word.Application")]
    public class Application : Interop._Application
    {
        private readonly Documents documents = new Documents();
        private readonly List<Form> windows = new List<Form>();
        private bool visible;

        public string Name => "Word.Application";

        public Interop.Documents Documents => documents;

        public Interop.WdWindowState WindowState { get; set; }

        /// <summary>
        /// Setting it shows each open document in a window of its own, or closes those windows.
        /// </summary>
        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                windows.ForEach(window => window.Close());
                windows.Clear();
                if (visible)
                {
                    foreach (Document document in documents.Items)
                    {
                        Form window = new Form { Text = document.Name, Size = new Size(700, 500), StartPosition = FormStartPosition.CenterScreen };
                        window.Controls.Add(new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill, Text = document.GetText() });
                        window.Show();
                        windows.Add(window);
                    }
                }
            }
        }

        public void Activate()
        {
            FormWindowState state = WindowState == Interop.WdWindowState.wdWindowStateMaximize ? FormWindowState.Maximized
                : WindowState == Interop.WdWindowState.wdWindowStateMinimize ? FormWindowState.Minimized : FormWindowState.Normal;
            windows.ForEach(window => window.WindowState = state);
            windows.ForEach(window => window.Activate());
        }

        /// <summary>
        /// Closes every open document, saving it first when SaveChanges is true.
        /// </summary>
        public void Quit(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            foreach (Document document in documents.Items.ToArray())
                document.Close(ref SaveChanges, ref OriginalFormat, ref RouteDocument);
            Visible = false;
        }
    }

    public class Documents : Interop.Documents
    {
        internal List<Document> Items { get; } = new List<Document>();

        /// <summary>
        /// Only the file name is used; the document is read from the file.
        /// </summary>
        public Interop.Document Open(ref object FileName, ref object ConfirmConversions, ref object ReadOnly, ref object AddToRecentFiles,
            ref object PasswordDocument, ref object PasswordTemplate, ref object Revert, ref object WritePasswordDocument,
            ref object WritePasswordTemplate, ref object Format, ref object Encoding, ref object Visible, ref object OpenAndRepair,
            ref object DocumentDirection, ref object NoEncodingDialog, ref object XMLTransform)
        {
            Document document = new Document((string)FileName, this);
            Items.Add(document);
            return document;
        }

        public IEnumerator GetEnumerator() => Items.GetEnumerator();
    }
}
