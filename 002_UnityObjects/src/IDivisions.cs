namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDivisions interface
    /// </summary>
    [Guid("172582AE-B02D-46F6-969F-A4B10862E792")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDivisions : ICollection
    {
        /// <summary>
        /// IDivisions
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>IDivision</returns>
        [DispId(0)]
        Division this[[In] int index]
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
        }

        /// <summary>
        /// NewDivision
        /// </summary>
        /// <returns>Division</returns>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        Division NewDivision();

        /// <summary>
        /// Refresh
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Refresh();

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
