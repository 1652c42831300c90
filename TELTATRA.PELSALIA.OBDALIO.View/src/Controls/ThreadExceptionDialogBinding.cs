namespace TELTATRA.PELSALIA.OBDALIO.View.Controls
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// An error in an event handler shows the error dialog and the program goes on, as .NET does for
    /// an interactive program. Mono reports no interactive user and would end the program instead.
    /// Registered once, when this assembly is loaded.
    /// </summary>
    internal static class ThreadExceptionDialogBinding
    {
        [ModuleInitializer]
        internal static void Register()
        {
            if (!System.Environment.UserInteractive)
                Application.ThreadException += (sender, e) =>
                {
                    using (ThreadExceptionDialog dialog = new ThreadExceptionDialog(e.Exception))
                    {
                        if (dialog.ShowDialog() == DialogResult.Abort)
                            Application.Exit();
                    }
                };
        }
    }
}
