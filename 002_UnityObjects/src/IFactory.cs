/*
 * Declares a dual COM item interface that extends ICollectionItem with Post and Delete, each
 * returning a bool from the external object; late-bound callers reach them through DispIds 7 and
 * 8.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("D012E193-1A17-4B65-9D0C-6ADB58067E65")]
    public interface IFactory : ICollectionItem
    {
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Post();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Delete();
    }
}
