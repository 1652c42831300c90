/*
 * Declares the part of Word's document collection used here: enumeration, and Open, which loads a
 * file and returns its Document. Every argument is passed by reference as a VARIANT through a
 * fixed DispId.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;
    using System.Reflection;


    [Guid("0002096C-0000-0000-C000-000000000046")]
    [DefaultMember("Item")]
    [ComImport]
    public interface Documents : IEnumerable {
        /// <summary>
        /// Only FileName is required. The other fifteen parameters carry [Optional], so on this COM
        /// interface C# lets callers leave them out; it then passes Type.Missing and Word applies
        /// its own defaults. Arguments that are supplied, such as ReadOnly or Visible, are boxed
        /// into VARIANTs.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(19)]
        Document Open(
            [In] [MarshalAs(UnmanagedType.Struct)] ref object FileName,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object ConfirmConversions,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object ReadOnly,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object AddToRecentFiles,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object PasswordDocument,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object PasswordTemplate,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object Revert,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object WritePasswordDocument,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object WritePasswordTemplate,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object Format,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object Encoding,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object Visible,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object OpenAndRepair,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object DocumentDirection,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object NoEncodingDialog,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object XMLTransform);
    }
}
