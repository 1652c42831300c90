/*
 * Exception type for import failures, carrying a message and optionally the inner exception that
 * caused it.
 */
namespace TELTATRA.PELSALIA.Base.IO {
    using System;

    public class SimplyShippingImportException : Exception {
        public SimplyShippingImportException(string message) : base(message) {
        }

        public SimplyShippingImportException(string message, Exception inner) : base(message, inner) {
        }
    }
}
