namespace UnityObjects
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IData interface
    /// </summary>
    [Guid("44674094-1CE2-4E84-B5CE-4B161FE2E0C4")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("DataFields")]
    [ComImport]
    public interface IData
    {
        /// <summary>
        /// Init
        /// </summary>
        /// <param name="ADataObjectType">ADataObjectType DataObjectType</param>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Init([In] DataObjectType ADataObjectType);

        /// <summary>
        /// Read
        /// </summary>
        /// <param name="Reference">Reference int</param>
        /// <returns>boolean</returns>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Read([In] int Reference);

        /// <summary>
        /// Delete
        /// </summary>
        /// <param name="Reference">Reference int (default=-1)</param>
        /// <returns>boolean</returns>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete([In] int Reference = -1);

        /// <summary>
        /// New
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void New();

        /// <summary>
        /// Post
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Post();

        /// <summary>
        /// ExportToXML
        /// </summary>
        /// <param name="RootKey">RootKey string</param>
        /// <param name="FileName">FileName string</param>
        /// <returns>boolean</returns>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ExportToXML([In, MarshalAs(UnmanagedType.BStr)] string RootKey, [In, MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// ImportFromXMLFile
        /// </summary>
        /// <param name="RootKey">RootKey string</param>
        /// <param name="FileName">FileName string</param>
        /// <returns>boolean</returns>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ImportFromXMLFile([In, MarshalAs(UnmanagedType.BStr)] string RootKey, [In, MarshalAs(UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// InitEx
        /// </summary>
        /// <param name="TableName">TableName string</param>
        /// <param name="ClassName">ClassName int</param>
        /// <param name="XMLResID">XMLResID int</param>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void InitEx([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In] int ClassName, [In] int XMLResID);

        /// <summary>
        /// CreateCompositeLines
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void CreateCompositeLines();

        /// <summary>
        /// FormSeriLotLines
        /// </summary>
        /// <param name="lOMtd">(default=-1)</param>
        /// <returns>int</returns>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FormSeriLotLines([In] short lOMtd = -1);

        /// <summary>
        /// ApplyCampaign
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ApplyCampaign();

        /// <summary>
        /// ApplyRePayPln
        /// </summary>
        /// <param name="lineNr">lineNr int</param>
        /// <param name="rePayPCode">rePayPCode string</param>
        /// <returns>boolean</returns>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ApplyRePayPln([In] int lineNr, [In, MarshalAs(UnmanagedType.BStr)] string rePayPCode);

        /// <summary>
        /// ApplyRePayPlnForInv
        /// </summary>
        /// <param name="rePayCode">rePayCode string</param>
        /// <returns>boolean</returns>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ApplyRePayPlnForInv([In, MarshalAs(UnmanagedType.BStr)] string rePayCode);

        /// <summary>
        /// ImportFromXmlStr
        /// </summary>
        /// <param name="RootKey">RootKey string</param>
        /// <param name="XmlStr">XmlStr string</param>
        /// <returns>boolean</returns>
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ImportFromXmlStr([In, MarshalAs(UnmanagedType.BStr)] string RootKey, [In, MarshalAs(UnmanagedType.BStr)] string XmlStr);

        /// <summary>
        /// ExportToXmlStr
        /// </summary>
        /// <param name="RootKey">RootKey string</param>
        /// <param name="XmlStr">XmlStr string out</param>
        /// <returns>boolean</returns>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ExportToXmlStr([In, MarshalAs(UnmanagedType.BStr)] string RootKey, [MarshalAs(UnmanagedType.BStr)] out string XmlStr);

        /// <summary>
        /// ApplyCondition
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ApplyCondition();

        /// <summary>
        /// ExportImage
        /// </summary>
        /// <param name="ImgPath">ImgPath string</param>
        /// <param name="Indx">Indx byte</param>
        /// <returns>boolean</returns>
        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ExportImage([In, MarshalAs(UnmanagedType.BStr)] string ImgPath, [In] byte Indx);

        /// <summary>
        /// ReCalculate
        /// </summary>
        [DispId(33)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ReCalculate();

        /// <summary>
        /// FillAccCodes
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool FillAccCodes();

        /// <summary>
        /// ApplyADiscount
        /// </summary>
        /// <param name="discCode">discCode string</param>
        /// <returns>boolean</returns>
        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ApplyADiscount([In, MarshalAs(UnmanagedType.BStr)] string discCode);

        /// <summary>
        /// SetDefIntValue
        /// </summary>
        /// <param name="fldName">fldName string</param>
        /// <param name="fType">fType short</param>
        /// <param name="fSz">fSz short</param>
        /// <param name="Value">Value int</param>
        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SetDefIntValue(
            [In, MarshalAs(UnmanagedType.BStr)] string fldName,
            [In] short fType,
            [In] short fSz,
            [In] int Value);

        /// <summary>
        /// EqualizePayAmnt
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool EqualizePayAmnt();

        /// <summary>
        /// AddSeriLotsForKs
        /// </summary>
        /// <param name="slCode">slCode string</param>
        /// <param name="amount">amount double</param>
        /// <param name="IOMtd">IOMtd short</param>
        /// <returns>boolean</returns>
        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool AddSeriLotsForKs([In, MarshalAs(UnmanagedType.BStr)] string slCode, [In] double amount, [In] short IOMtd = -1);

        /// <summary>
        /// FillSMMACCCodes
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool FillSMMACCCodes();

        /// <summary>
        /// AttachADespatchByLRef
        /// </summary>
        /// <param name="dispref">dispref int</param>
        /// <returns>boolean</returns>
        [DispId(205)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool AttachADespatchByLRef([In] int dispref);

        /// <summary>
        /// AttachADespatchByFicheNo
        /// </summary>
        /// <param name="dispFicheNo">dispFicheNo string</param>
        /// <returns>boolean</returns>
        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool AttachADespatchByFicheNo([In, MarshalAs(UnmanagedType.BStr)] string dispFicheNo);

        [DispId(0)]
        DataFields DataFields { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(2)]
        int ErrorCode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(3)]
        string ErrorDesc { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(4)]
        string DBErrorDesc { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(5)]
        ValidateErrors ValidateErrors { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
