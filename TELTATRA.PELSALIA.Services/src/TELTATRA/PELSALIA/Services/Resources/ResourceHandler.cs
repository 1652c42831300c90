namespace TELTATRA.PELSALIA.Services.Resources
{
    using System.IO;
    using System.Reflection;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Writes embedded resources to files.
    /// </summary>
    public static class ResourceHandler
    {
        /// <summary>
        /// Saves the manifest resource of the calling assembly, e.g. the Base assembly for its own
        /// images, to the file; an existing file is overwritten. A resource that the assembly does
        /// not hold throws FileNotFoundException.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void SaveResourceToFile(string ResourceName, string FileName)
        {
            Assembly assembly = Assembly.GetCallingAssembly();
            using (Stream resourceStream = assembly.GetManifestResourceStream(ResourceName))
            {
                if (resourceStream == null)
                    throw new FileNotFoundException(string.Format("Resource {0} not found in {1}.", ResourceName, assembly.GetName().Name), ResourceName);

                using (FileStream fileStream = File.Create(FileName))
                {
                    resourceStream.CopyTo(fileStream);
                }
            }
        }
    }
}
