/*
 * Declares a dual COM item interface that extends ICollectionItem with InternalLoad, which passes
 * an int to the external object and returns nothing.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("0D85D3E0-A979-4CEB-8A86-23A4D65F3063"), ComImport]
    public interface IField : ICollectionItem
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void InternalLoad([In] int FieldInfo);
    }
}
