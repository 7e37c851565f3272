namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ICrmIntApplication interface
    /// </summary>
    [Guid("C0B509F8-3EC3-47B7-8867-7A1C7DC404FB")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICrmIntApplication
    {
        /// <summary>
        /// Get LogoVersion
        /// </summary>
        /// <returns>LogoVersion string</returns>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        string LogoVersion();

        /// <summary>
        /// Get CrmVersion
        /// </summary>
        /// <returns>CrmVersion string</returns>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        string CrmVersion();

        /// <summary>
        /// Get LogoId
        /// </summary>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <param name="recordType">recordType</param>
        /// <returns>LogoId integer</returns>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int GetLogoId([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In] int recordType);

        /// <summary>
        /// Get CrmGuid
        /// </summary>
        /// <param name="LogoId">Logo ID number</param>
        /// <param name="recordType">recordType</param>
        /// <returns>CrmGuid string</returns>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        string GetCrmGuid([In] int LogoId, [In] int recordType);

        /// <summary>
        /// TestCrmConnection
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool TestCrmConnection();

        /// <summary>
        /// SaveProductToCrm
        /// </summary>
        /// <param name="LogoId">Logo ID number</param>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <returns>boolean</returns>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveProductToCrm([In] int LogoId, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MbsCrmGuid);

        /// <summary>
        /// SaveServiceToCrm
        /// </summary>
        /// <param name="LogoId">Logo ID number</param>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <returns>boolean</returns>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveServiceToCrm([In] int LogoId, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MbsCrmGuid);

        /// <summary>
        /// SavePriceListToCrm
        /// </summary>
        /// <param name="LogoId">Logo ID number</param>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <returns>boolean</returns>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SavePriceListToCrm([In] int LogoId, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MbsCrmGuid);

        /// <summary>
        /// SaveInvoiceToCrm
        /// </summary>
        /// <param name="LogoOrderId">Logo Order ID number</param>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <returns>boolean</returns>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveInvoiceToCrm([In] int LogoOrderId, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string MbsCrmGuid);

        /// <summary>
        /// SaveAccountToLogo
        /// </summary>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <param name="withAddresses">withAddresses boolean</param>
        /// <param name="LogoId">Logo ID number</param>
        /// <returns>boolean</returns>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveAccountToLogo([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In] bool withAddresses, [In, Out] ref int LogoId);

        /// <summary>
        /// SaveAccountAdrToLogo
        /// </summary>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <param name="LogoId">Logo ID number</param>
        /// <returns>boolean</returns>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveAccountAdrToLogo([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In, Out] ref int LogoId);

        /// <summary>
        /// SaveOrderToLogo
        /// </summary>
        /// <param name="MbsCrmGuid">CRM Guid</param>
        /// <param name="CrmOwnerToSalesman">CrmOwnerToSalesman boolean</param>
        /// <param name="LogoOrderStat">LogoOrderStat int</param>
        /// <param name="LogoId">Logo ID number</param>
        /// <param name="LogoDivisionNr">Division</param>
        /// <param name="LogoDepartmentNr">Department</param>
        /// <param name="LogoFactoryNr">Factory</param>
        /// <param name="LogoWarehouseNr">Warehouse</param>
        /// <returns>boolean</returns>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SaveOrderToLogo(
            [In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid,
            [In] bool CrmOwnerToSalesman,
            [In] int LogoOrderStat,
            [In, Out] ref int LogoId,
            [In] int LogoDivisionNr,
            [In] int LogoDepartmentNr,
            [In] int LogoFactoryNr,
            [In] int LogoWarehouseNr);

        /// <summary>
        /// GetAccountGuidsFromCrm
        /// </summary>
        /// <param name="qryType">CrmUpdateTypes</param>
        /// <returns>CrmQueryResult</returns>
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        CrmQueryResult GetAccountGuidsFromCrm([In] CrmUpdateTypes qryType);

        /// <summary>
        /// GetOrderGuidsFromCrm
        /// </summary>
        /// <param name="qryType">CrmUpdateTypes</param>
        /// <param name="OwnerFullName">OwnerFullName</param>
        /// <param name="State0">State0 boolean</param>
        /// <param name="State2">State2 boolean</param>
        /// <returns>CrmQueryResult</returns>
        [DispId(17)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        CrmQueryResult GetOrderGuidsFromCrm([In] CrmUpdateTypes qryType, [MarshalAs(UnmanagedType.BStr), In] string OwnerFullName, [In] bool State0, [In] bool State2);
    }
}
