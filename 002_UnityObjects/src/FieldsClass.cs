/*
 * Declares the creatable COM class for a collection of Field objects. Items can be read by
 * position, deleted or cleared. Unlike the Factories and Firms collections, it has no method that
 * creates a new item.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("F6A016AD-2F28-4F29-8442-F6361A495739"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class FieldsClass : IFields, Fields
    {
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Field get_Item([In] int index);
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
    }
}
