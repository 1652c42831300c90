/*
 * Shows a page in an embedded web browser. The constructor calls Navigate, which can be called
 * again later; a null or empty Url opens a blank page.
 */
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    public partial class FormWebBrowser : Form
    {
        public FormWebBrowser(string Url)
        {
            InitializeComponent();
            Navigate(Url);
        }

        public void Navigate(string Url)
        {
            if(Url != null && Url!="")
            {
                if (!Url.StartsWith(WEBCONTENTE_PREFIX) && !Url.StartsWith("https://"))
                {
                    Url = AppDomain.CurrentDomain.BaseDirectory + Url;
                }
            }
            else
            {
                Url = DEFAULT_PAGE;
            }

            webBrowser.Navigate(Url);
        }
        private const string WEBCONTENTE_PREFIX = "http://";
        private const string DEFAULT_PAGE = "about:blank";
    }
}
