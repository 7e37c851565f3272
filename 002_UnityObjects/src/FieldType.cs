/*
 * Lists the field data types with fixed integer codes from 0 to 10. Interop depends on these exact
 * values.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("0C91D8C0-2248-4758-8D0F-2235E86ACD62")]
    public enum FieldType
    {
        ftByte = 1,
        ftDate = 6,
        ftDouble = 4,
        ftExtended = 7,
        ftInteger = 3,
        ftList = 8,
        ftMem = 9,
        /// <summary>
        /// Zero is ftNone, so a default or uninitialized FieldType equals ftNone.
        /// </summary>
        ftNone = 0,
        ftShortInt = 2,
        ftWidePString = 10,
        ftWideString = 5
    }
}
