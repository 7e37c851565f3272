/*
 * Declares a dual COM item interface that extends ICollectionItem with Post and Delete; these use
 * DispIds 6 and 7, not the 7 and 8 of the same-named IFactory methods.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [ComImport, Guid("831C3A65-F1EE-44FC-8103-79A84A7CEEAA"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IFactoryDivision : ICollectionItem
    {
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Post();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Delete();
    }
}
