namespace TELTATRA.PELSALIA.Services.PDF
{
    using System;
    using System.Diagnostics;

    /// <summary>
    /// Prints a PDF file on a named printer without showing it, through the system's print
    /// command: the shell's "printto" verb on Windows, the CUPS command lp elsewhere.
    /// </summary>
    public static class PdfSilentPrint
    {
        public static void Print(string FileName, string PrinterName)
        {
            ProcessStartInfo startInfo;
            if (Environment.OSVersion.Platform == PlatformID.Win32NT)
            {
                startInfo = new ProcessStartInfo(FileName)
                {
                    Verb = "printto",
                    Arguments = "\"" + PrinterName + "\"",
                    UseShellExecute = true,
                    CreateNoWindow = true,
                    WindowStyle = ProcessWindowStyle.Hidden
                };
            }
            else
            {
                // lp reads the path itself, so the program's Windows separators become '/'.
                startInfo = new ProcessStartInfo("lp", "-d \"" + PrinterName + "\" \"" + FileName.Replace('\\', '/') + "\"")
                {
                    UseShellExecute = false,
                    CreateNoWindow = true
                };
            }
            // lp has spooled the file when it ends; the Windows print program may stay open.
            using (Process process = Process.Start(startInfo))
            {
                if (!startInfo.UseShellExecute)
                    process.WaitForExit();
            }
        }
    }
}
