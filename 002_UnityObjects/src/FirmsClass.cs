namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the creatable COM class for a collection of Firm objects. Items are read by
    /// position, created with NewFirm, deleted singly or cleared, and reloaded with Refresh.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("9A46A5FC-C942-47F0-B089-AED64E8FEA44"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FirmsClass : IFirms, Firms
    {
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Firm get_Item([In] int index);
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        /// <summary>
        /// NewFirm returns a Firm interface built by the COM object. Its DispId 1 matches
        /// NewFactory and NewFactoryDivision in the sibling collections.
        /// </summary>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Firm NewFirm();
        [DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(2)]
        public virtual extern void Refresh();
    }
}
