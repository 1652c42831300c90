namespace TELTATRA.PELSALIA.OBDALIO.View.Controls
{
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A TabControl without visible tabs: each page fills the whole control, and the pages are
    /// changed through SelectedIndex (a wizard's navigation buttons).
    /// </summary>
    public class WizardPages : TabControl
    {
        public override Rectangle DisplayRectangle
        {
            get { return DesignMode ? base.DisplayRectangle : new Rectangle(Point.Empty, ClientSize); }
        }
    }
}
