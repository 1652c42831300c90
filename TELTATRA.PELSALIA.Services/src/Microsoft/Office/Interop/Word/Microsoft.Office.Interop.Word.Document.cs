namespace Microsoft.Office.Interop.Word {
    using System.Runtime.InteropServices;
    /// <summary>
    /// The document as Documents.Open returns it: the _Document members.
    /// </summary>
    [Guid("0002096B-0000-0000-C000-000000000046")]
    [ComImport]
    public interface Document : _Document {
    }
}
