namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDataFields interface
    /// </summary>
    [Guid("003D3D54-160F-4CA3-9065-88A91CC24CA0")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDataFields : ICollection
    {
        /// <summary>
        /// IDataFields
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>IDataField</returns>
        [DispId(0)]
        DataField this[[In] int index]
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
        }

        /// <summary>
        /// GetFieldIndex
        /// </summary>
        /// <param name="fieldName">fieldName string</param>
        /// <returns>int</returns>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int GetFieldIndex([In, MarshalAs(UnmanagedType.BStr)] string fieldName);

        /// <summary>
        /// FieldByName
        /// </summary>
        /// <param name="fieldName">fieldName string</param>
        /// <returns>DataField</returns>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        DataField FieldByName([In, MarshalAs(UnmanagedType.BStr)] string fieldName);

        /// <summary>
        /// DBFieldByName
        /// </summary>
        /// <param name="fieldName">fieldName string</param>
        /// <returns>DataField</returns>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        DataField DBFieldByName([In, MarshalAs(UnmanagedType.BStr)] string fieldName);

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
