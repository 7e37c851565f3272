/*
 * Declares the creatable COM class for a collection of FactoryDivision objects. Items are read by
 * position, created with NewFactoryDivision, deleted singly or all at once, and reloaded with
 * Refresh.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("7915EC8F-6FB5-4966-A8CD-5C6BAA98543F"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FactoryDivisionsClass : IFactoryDivisions, FactoryDivisions
    {
        /// <summary>
        /// DispId 0 makes this the default member, so late-bound callers can index the collection
        /// directly with an int position.
        /// </summary>
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern FactoryDivision get_Item([In] int index);
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern FactoryDivision NewFactoryDivision();
        [DispId(2)]
        public virtual extern void Refresh();
    }
}
