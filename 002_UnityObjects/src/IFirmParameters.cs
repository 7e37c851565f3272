/*
 * Declares a dual COM interface with a single Post method that returns a bool from the external
 * object; late-bound callers reach it through DispId 0x3f.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [ComImport, Guid("28CD4908-E6FF-46D1-95F5-91D4BCD9CBC0"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IFirmParameters
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3f)]
        bool Post();
    }
}
