/*
 * Declares a dual COM collection interface for FactoryDivision items, with the same members as the
 * factory collection: indexed lookup, NewFactoryDivision, delete by index, Clear and Refresh, all
 * run by the external object.
 */
namespace UnityObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [ComImport, Guid("CF4374F7-9E08-44C5-9724-D660F278A1C3"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IFactoryDivisions : ICollection
    {
        [DispId(0x1f7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        /// <summary>
        /// DispId 0 is the IDispatch default member, so scripting callers reach get_Item by
        /// indexing the object itself; Delete and Clear keep the same DispIds that the other
        /// collections here use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        FactoryDivision get_Item([In] int index);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        FactoryDivision NewFactoryDivision();
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Refresh();
    }
}
