namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ICurrencies interface
    /// </summary>
    [Guid("1F62AB2A-59F3-4798-8F6B-65E22F41C6C4")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICurrencies : ICollection
    {
        /// <summary>
        /// ICurrencies
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>ICurrency</returns>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        Currency get_Item([In] int index);

        /// <summary>
        /// Delete
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>boolean</returns>
        [DispId(503)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete([In] int index);

        /// <summary>
        /// Clear
        /// </summary>
        [DispId(504)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
    }
}
