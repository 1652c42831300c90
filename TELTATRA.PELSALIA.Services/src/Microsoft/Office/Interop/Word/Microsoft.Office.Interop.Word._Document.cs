/*
 * Declares, as a ComImport interface, the document members this program calls through COM.
 * Bookmarks leads to the Bookmarks collection, whose items expose a Range whose Text can be
 * written. Save and Close then act on the document. Each DispId must match the type library,
 * because calls are dispatched by id rather than by name.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Reflection;


    /// <summary>
    /// Document subset: name, bookmarks, close and save.
    /// </summary>
    [Guid("0002096B-0000-0000-C000-000000000046")]
    [DefaultMember("Name")]
    [ComImport]
    public interface _Document {
        /// <summary>
        /// DispId 0 makes Name the default member, which agrees with the DefaultMember attribute on
        /// the interface.
        /// </summary>
        [DispId(0)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            get;
        }

        /// <summary>
        /// The collection comes back as an interface pointer, and bookmarks are looked up on it by
        /// name or by position through get_Item.
        /// </summary>
        [DispId(4)]
        Bookmarks Bookmarks {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(4)]
            get;
        }

        /// <summary>
        /// SaveChanges decides whether unsaved edits are kept; when omitted, the application's
        /// default handling applies.
        /// </summary>
        [DispId(1105)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Close(
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object SaveChanges,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object OriginalFormat,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object RouteDocument);

        /// <summary>
        /// Save takes no parameters, so unlike Close there is nothing to pass as a missing VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(108)]
        void Save();
    }
}
