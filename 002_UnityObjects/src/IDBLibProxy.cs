namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDBLibProxy interface
    /// </summary>
    [Guid("AFF9F401-27C5-11D2-A4E4-008048EE323D")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDBLibProxy
    {
        /// <summary>
        /// Get CustTables
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>CustTables value</returns>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        object get_CustTables([In] int index);

        /// <summary>
        /// Set CustTables
        /// </summary>
        /// <param name="index">index int</param>
        /// <param name="Value">CustTables Value</param>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        void set_CustTables([In] int index, [In, MarshalAs(UnmanagedType.Struct)] object Value);

        /// <summary>
        /// Edit DBRecord
        /// </summary>
        /// <param name="objName">objName string</param>
        /// <param name="ID">ID int</param>
        /// <param name="tNr">tNr int</param>
        /// <param name="ref">ref int</param>
        /// <param name="viewOpt">viewOpt int</param>
        /// <param name="sizeOpt">sizeOpt int</param>
        /// <param name="obj">obj object</param>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EditDBRecord(
            [In, MarshalAs(UnmanagedType.BStr)] string objName,
            [In] int ID, [In] int tNr,
            [In] int @ref,
            [In] int viewOpt, [In] int sizeOpt,
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object obj);
    }
}
