/*
 * Declares a dual COM interface with two methods: Add, which takes no arguments, and Delete by
 * index. Both return nothing, and the runtime forwards each call to the external object.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("0892A5A4-F9C2-4616-B101-CE1E27932E7F"), ComImport]
    public interface IGrpFilter
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void Add();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Delete([In] int index);
    }
}
