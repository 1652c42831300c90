/*
 * Declares the COM bookmark collection, which can be enumerated, indexed through get_Item, and
 * asked whether a named bookmark exists.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;


    [Guid("00020967-0000-0000-C000-000000000046")]
    [ComImport]
    public interface Bookmarks : IEnumerable {
        /// <summary>
        /// Index is passed by reference as a VARIANT, so it can carry either a bookmark name or a
        /// number.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0)]
        Bookmark get_Item([In] [MarshalAs(UnmanagedType.Struct)] ref object Index);

        [return: MarshalAs(UnmanagedType.Bool)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(6)]
        bool Exists([In] [MarshalAs(UnmanagedType.BStr)] string Name);
    }
}
