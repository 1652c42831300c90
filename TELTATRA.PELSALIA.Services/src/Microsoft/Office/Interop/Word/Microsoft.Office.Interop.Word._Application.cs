/*
 * Declares the parts of the Word application object used here: its name, the open Documents,
 * visibility, window state, Quit and Activate, each reached through a fixed DispId. Documents is
 * the way in for opening files, while Visible, WindowState and Activate control how the Word
 * window appears.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Reflection;


    [Guid("00020970-0000-0000-C000-000000000046")]
    [DefaultMember("Name")]
    [ComImport]
    public interface _Application {
        [DispId(0)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            get;
        }

        [DispId(6)]
        Documents Documents {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(6)]
            get;
        }

        /// <summary>
        /// Visible is a plain bool here, and the runtime converts it to and from the COM boolean
        /// that Word uses.
        /// </summary>
        [DispId(23)]
        bool Visible {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(23)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(23)]
            [param: In]
            set;
        }

        [DispId(91)]
        WdWindowState WindowState {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(91)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(91)]
            [param: In]
            set;
        }

        /// <summary>
        /// All three arguments are optional. Any that are left out reach Word as Type.Missing, and
        /// Word then applies its own defaults.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1105)]
        void Quit(
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object SaveChanges,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object OriginalFormat,
            [In] [MarshalAs(UnmanagedType.Struct)] [Optional] ref object RouteDocument);

        /// <summary>
        /// Gives the Word application the focus.
        /// </summary>
        [DispId(385)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Activate();
    }
}
