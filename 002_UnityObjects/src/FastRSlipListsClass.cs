/*
 * Declares the creatable COM class for a list whose entries are added with an Add that takes no
 * arguments and removed by an int position with Delete. Both calls run inside the COM object.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("A73CD501-2C0F-44FF-AEE6-21BC4181ABE7")]
    public class FastRSlipListsClass : IFastRSlipLists, FastRSlipLists
    {
        [DispId(3)]
        public virtual extern void Add();
        [DispId(4)]
        public virtual extern void Delete([In] int index);
    }
}
