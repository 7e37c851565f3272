/*
 * Binds .NET callers to a COM dual interface for an indexed collection whose items come back as
 * DataFields objects. Callers fetch items by index, delete or add entries, attach SeriLots entries
 * by code and amount, and ask for a stock line price. Every call is forwarded by the runtime to
 * the COM object, and a failing HRESULT surfaces as an exception rather than a return value.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declaration order fixes each member's vtable slot, so members must not be reordered or
    /// inserted unless the COM definition changes the same way.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("D9688E8D-88DD-4B80-BB44-CDD880839EA2")]
    public interface ILines : ICollection
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        bool Delete([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f8)]
        void Clear();
        /// <summary>
        /// DispId 0 makes Item the default member, so late-bound callers that index the object
        /// reach this getter.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataFields get_Item([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        bool DeleteLine([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        bool AppendLine();
        /// <summary>
        /// locCode and lOMtd may be omitted; the runtime then sends the empty string and -1
        /// declared here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        bool AddSeriLots([In, MarshalAs(UnmanagedType.BStr)] string slCode, [In] double amount, [In, Optional(), MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string locCode, [In, Optional(), DefaultParameterValue((short) -1)] short lOMtd);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        int GetStockLinePrice([In] short prcTyp, out double price);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12d)]
        bool AddLine([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12e)]
        void RefreshContent();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12f)]
        bool AppendSeriLots([In, MarshalAs(UnmanagedType.BStr)] string slCode, [In] double amount, [In] int Indx, [In, Optional(), MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string locCode, [In, Optional(), DefaultParameterValue((short) -1)] short lOMtd);
        [DispId(0x130), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool EqualizeBalance([In] int index);
    }
}
