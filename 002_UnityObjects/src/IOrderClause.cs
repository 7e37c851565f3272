/*
 * Declares a COM dual collection of OrderField items, in which New builds an item from a field
 * name and a SortOrderType and returns it as an interface.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("F1BB6FF2-3566-4330-83B2-90867134DE5E"), ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IOrderClause : ICollection
    {
        /// <summary>
        /// Delete and Clear carry DispIds 0x1f7 and 0x1f8, the same pair used by ILines, IObjects
        /// and IPeriods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        OrderField get_Item([In] int index);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        OrderField New([In, MarshalAs(UnmanagedType.BStr)] string fieldName, [In] SortOrderType OrderType);
    }
}
