/*
 * Lists the window states Word accepts for _Application.WindowState, using Word's own numeric
 * values.
 */
namespace Microsoft.Office.Interop.Word {
    using System;
    using System.Runtime.InteropServices;

    [Guid("458C4ACC-B973-3A1A-8E72-F3361D5D9F55")]
    public enum WdWindowState {
        wdWindowStateNormal = 0,
        wdWindowStateMaximize = 1,
        wdWindowStateMinimize = 2,
    }
}
