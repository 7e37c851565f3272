namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the creatable COM class for a group filter list. An argument-free Add appends an
    /// entry and Delete removes one by int position, both inside the COM object.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport, Guid("0C22B061-681C-47DF-B746-87542983E56C")]
    public class GrpFilterClass : IGrpFilter, GrpFilter
    {
        [DispId(6)]
        public virtual extern void Add();
        [DispId(7)]
        public virtual extern void Delete([In] int index);
    }
}
