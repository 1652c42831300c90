/*
 * Declares the COM view of a span of a Word document, reduced to its Text, which is the default
 * member and can be both read and written.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Reflection;


    [Guid("0002095E-0000-0000-C000-000000000046")]
    [DefaultMember("Text")]
    [ComImport]
    public interface Range {
        [DispId(0)]
        string Text {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            get;

            // Setting Text sends the string as a BSTR and puts it in place of the span's current
            // text.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(0)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
    }
}
