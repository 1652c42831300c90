using System.IO;
using System.Xml;

namespace TELTATRA.PELSALIA.OBDALIO.Data
{
    /// <summary>
    /// Static helpers for creating folders on disk.
    /// </summary>
    public class DirectoryHandler
    {
        /// <summary>
        /// Creates a new directory with the specified name under the specified parent directory.
        /// </summary>
        /// <param name="ParentDirectoryPath">The parent directory of the directory to create.</param>
        /// <param name="NewDirectoryName">The directory name to create. The specified directory is directly created under the parent directory.</param>
        /// <returns>Returns <c>true</c> if the directory has been created successfully, and <c>false</c> otherwise.</returns>
        public static bool CreateSingleDirectory(string ParentDirectoryPath, string NewDirectoryName)
        {
            // Stays false when either name is null or empty or when the parent folder does not
            // exist.
            bool directoryIsCreated = false;

            // check if parent directory path is not null or empty.
            // check also if the directory name is nut null or empty.
            if (!string.IsNullOrEmpty(ParentDirectoryPath) && !string.IsNullOrEmpty(NewDirectoryName))
                if (Directory.Exists(ParentDirectoryPath)) // check if the specified parent directory exists
                    directoryIsCreated = Directory.CreateDirectory(ParentDirectoryPath + "\\" + NewDirectoryName) != null; // create directory if it does by combining the parent path to the new directory name.
                            
            // Also true when the folder already exists, because Directory.CreateDirectory does not
            // fail in that case; other failures raise exceptions rather than returning false.
            return directoryIsCreated;
        }

        /// <summary>
        /// Intended to create a directory tree of the specified DirectoryStructure (XmlDocument). Currently creates nothing.
        /// </summary>
        /// <param name="DirectoryStructure">The structure of the directory to be created.</param>
        /// <returns>Always returns <c>false</c>.</returns>
        public static bool CreateDirectoryTree(XmlDocument DirectoryStructure)
        {
            return false;
        }
    }
}
