namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IEntegCodes interface
    /// </summary>
    [Guid("E35A6447-5428-4728-96FE-A0E2EC45EF4C")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IEntegCodes
    {
        /// <summary>
        /// GetBinaryAccFilter
        /// </summary>
        /// <param name="lref">lref int</param>
        /// <returns>EntegCodes</returns>
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EntegCodes GetBinaryAccFilter([In] int lref);
    }
}
