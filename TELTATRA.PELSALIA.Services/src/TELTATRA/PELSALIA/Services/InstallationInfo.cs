/*
 * Resolves the program's base folder and its per-user local application data folder, each with a
 * trailing separator, and reports the kind of drive the program runs from. It also has two folder
 * helpers that do nothing when the folder is already in the wanted state.
 */
namespace TELTATRA.PELSALIA.Services
{
    using System;
    using System.IO;

    /// <summary>
    /// Folders of the installation and of the application data, and the kind of drive the program runs from.
    /// </summary>
    public static class InstallationInfo
    {
        public const string APPLICATION_DATA_FOLDER_NAME = "DangerousGoodsManager";

        /// <summary>
        /// The implicit values run 0 to 6, so reordering or inserting members would change what the
        /// cast in GetInstallationDriveType yields.
        /// </summary>
        public enum InstallationDriveType
        {
            Unknown = 0,
            NoRootDirectory,
            Removable,
            Fixed,
            Network,
            Cd,
            Ram
        }

        public static string GetCurrentDomainBaseDirectoryWithEndingBackslash()
        {
            return WithEndingBackslash(AppDomain.CurrentDomain.BaseDirectory);
        }

        public static string GetApplicationDataDirectoryWithEndingBackslash()
        {
            return WithEndingBackslash(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), APPLICATION_DATA_FOLDER_NAME));
        }

        public static InstallationDriveType GetInstallationDriveType()
        {
            // The values of InstallationDriveType follow System.IO.DriveType, CDRom being Cd.
            return (InstallationDriveType)new DriveInfo(Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory)).DriveType;
        }

        public static void CreateDirectoryIfNotExisting(string Directoryname)
        {
            // CreateDirectory also makes any missing parent folders.
            if (!Directory.Exists(Directoryname))
                Directory.CreateDirectory(Directoryname);
        }

        public static void RemoveDirectory(string Directoryname)
        {
            // The delete is recursive, so every file and subfolder goes too; a missing folder is
            // no error.
            if (Directory.Exists(Directoryname))
                Directory.Delete(Directoryname, true);
        }

        private static string WithEndingBackslash(string Directoryname)
        {
            // Either separator counts as an ending, so "C:\App\" and "/opt/app/" stay as they are,
            // while "C:\App" becomes "C:\App\".
            return Directoryname.EndsWith("\\") || Directoryname.EndsWith("/") ? Directoryname : Directoryname + "\\";
        }
    }
}
