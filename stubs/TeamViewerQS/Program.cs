// Stand-in for two outside programs that SimplyShipping starts and that can't be had here:
// TeamViewerQS.exe (remote support, Help > Quick support) and the update installer
// SimplyShipping_Update.exe (stubs/SimplyShipping_Update builds it from this file). Neither does
// its work: each adds one line with the time of its start to <its name>.log beside itself, so
// that a run shows that it was started.
using System;
using System.IO;

static class Program
{
    static void Main(string[] args)
    {
        File.AppendAllText(Path.ChangeExtension(typeof(Program).Assembly.Location, "log"), DateTime.Now.ToString("s") + " started " + string.Join(" ", args) + Environment.NewLine);
    }
}
