using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.GUI
{
    /// <summary>
    /// Splash shown while a program starts: the program's name and the current start-up state.
    /// </summary>
    public partial class FormWelcome : Form
    {
        public FormWelcome(string ProgramName)
        {
            InitializeComponent();

            Text = ProgramName;
            labelProgramName.Text = ProgramName;

            // The states View.Environment reports while it initializes the data are shown as well.
            View.Environment.OnInitializeStateChanged += OnInitializeStateChanged;
        }

        public void OnInitializeStateChanged(string State)
        {
            labelState.Text = State;
            // The start-up work runs on this thread without a message loop, so the label is
            // painted at once.
            labelState.Refresh();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            View.Environment.OnInitializeStateChanged -= OnInitializeStateChanged;
            base.OnFormClosed(e);
        }
    }
}
