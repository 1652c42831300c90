/*
 * Declares the COM view of a Word bookmark: a read-only Name, which is also the default member,
 * and the Range it covers, each fetched through its DispId.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Reflection;


    [Guid("00020968-0000-0000-C000-000000000046")]
    [DefaultMember("Name")]
    [ComImport]
    public interface Bookmark {
        [DispId(0)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            get;
        }

        /// <summary>
        /// Range comes back as a COM interface pointer, so its Text can then be read or replaced.
        /// </summary>
        [DispId(1)]
        Range Range {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(1)]
            get;
        }
    }
}
