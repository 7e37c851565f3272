/*
 * Declares a COM dual interface whose one member, Add, takes no arguments and returns nothing;
 * late-bound callers reach it at DispId 0xcb.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("14292888-7845-4790-A8F6-B98DD288287E"), ComImport]
    public interface IProdParams
    {
        [DispId(0xcb), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add();
    }
}
