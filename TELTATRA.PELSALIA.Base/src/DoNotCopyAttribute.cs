/*
 * Declares a memberless marker attribute allowed on any code element.
 */
using System;

namespace TELTATRA.PELSALIA.Base
{
    [AttributeUsage(AttributeTargets.All)]
    public class DoNotCopyAttribute : Attribute
    {
        public DoNotCopyAttribute()
        {
        }
    }
}
