namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the creatable COM class for a group clause. It holds GroupField items that are read
    /// by position, deleted or cleared.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("8391F795-3C94-475C-BC15-ADBFA7C52331"), ComImport]
    public class GroupClauseClass : IGroupClause, GroupClause
    {
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GroupField get_Item([In] int index);
        /// <summary>
        /// New passes the field name as a BSTR and returns the GroupField the COM object creates
        /// for that name.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GroupField New([In, MarshalAs(UnmanagedType.BStr)] string fieldName);
        [DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
    }
}
