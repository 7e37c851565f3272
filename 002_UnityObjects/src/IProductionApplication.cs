/*
 * Declares the COM contract through which .NET code drives a production component: creating,
 * realizing, cancelling and rescheduling production and work orders, quick and fast production
 * slips, stop transactions and planned relations. Several methods take a collection object, and
 * the same interface supplies a factory for each one: NewPrdItmClsLines, NewSlipRefLists,
 * NewPrdDispLines, NewWOLRefList, NewPlnRltnList, NewQPSlipRefLists, NewRSlipList, NewProdParams
 * and NewMeetTypes. The usual order is to create the collection, fill it, then pass it to the
 * matching call. Results come back as int or bool values, and GetLastError, GetLastErrorString and
 * GetLastProdError are separate calls that take no arguments.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime obtain the interface by its IID. Because the
    /// interface is dual, early-bound calls go through vtable slots in declaration order, so
    /// reordering or inserting members would send calls to the wrong native method. Late-bound
    /// callers use the DispId values instead.
    /// </summary>
    [ComImport, Guid("61A42F56-982A-4212-AE23-51602B5D02C1"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IProductionApplication
    {
        [DispId(1)]
        int ProdOrderAutomaticRealize([In] int ProdOrderRef, [In] double RealizedPerc);
        /// <summary>
        /// When omitted, ficheNo is sent as "~" and uomR as 0.
        /// ProdOrderAutomaticGenerateWithFicheNo takes the same first nine parameters with ficheNo
        /// required, and ProdOrderAutomaticGenerateWithParams adds uomR and a ProdParams object.
        /// </summary>
        [DispId(2)]
        int ProdOrderAutomaticGenerate([In] int ItemRef, [In] int BOMRef, [In] int RevRef, [In] DateTime targetDate, [In] int FactoryNr, [In] double PlnAmount, [In, MarshalAs(UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [In] DateTime ficheDate, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("~")] string ficheNo, [In, Optional, DefaultParameterValue(0)] int uomR);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        PrdItmClsLines NewPrdItmClsLines();
        [DispId(4)]
        int GetLastError();
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetLastErrorString();
        /// <summary>
        /// fcDate is optional but has no DefaultParameterValue, so a C# caller that omits it sends
        /// default(DateTime), not a chosen date. FastRealizeFicheGeneratewithDate at DispId 0x12
        /// has the same parameters with fcDate required.
        /// </summary>
        [DispId(6)]
        bool FastRealizeFicheGenerate([In] int prodOrdRef, [In] int ItemRef, [In] double prodAmnt, [In] int uomRef, [In] int method, [In] bool removeSidePrdct, [In, MarshalAs(UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [In, Optional] DateTime fcDate, [In, Optional, DefaultParameterValue(0)] int vrntRef);
        /// <summary>
        /// FHidden only hides the method from type-library browsers. It stays in the vtable and can
        /// still be called.
        /// </summary>
        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool QuickProdFicheGenerate([In] int ItemRef, [In] double prodAmnt);
        /// <summary>
        /// The default for delStFc is cast to short so the constant matches the parameter type.
        /// opTrans is sent as true when omitted.
        /// </summary>
        [DispId(8)]
        bool ChangePOAndWOStatus([In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int status, [In] int typ, [In, Optional, DefaultParameterValue(true)] bool opTrans, [In, Optional, DefaultParameterValue((short) 0)] short delStFc);
        /// <summary>
        /// Dates and times here are plain int pairs rather than DateTime, and this interface does
        /// not define their encoding. Only dueTime may be omitted, and it defaults to 0.
        /// </summary>
        [DispId(9)]
        bool ChangeProdOrdBegAndEndPer([In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int begDate, [In] int begTime, [In] int endDate, [In] int endTime, [In] int dueDate, [In, Optional, DefaultParameterValue(0)] int dueTime);
        [DispId(10)]
        bool ChangeWSInWorkOrder([In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In, MarshalAs(UnmanagedType.BStr)] string wStation);
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        PrdDispLines NewPrdDispLines();
        [DispId(12)]
        bool AddDispLines([In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In, MarshalAs(UnmanagedType.Interface)] PrdDispLines DispLines);
        [DispId(13)]
        bool FastRealizeFicheGenerateForWOrder([In] int wOrdRef, [In] int ItemRef, [In] double prodAmnt, [In] int uomRef, [In] int method, [In] bool removeSidePrdct, [In, MarshalAs(UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [In, Optional, DefaultParameterValue(0)] int vrntRef);
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        FastRealizeSlipRefLists NewSlipRefLists();
        [DispId(15), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int ProdOrderAutomaticGenerateWithFicheNo([In] int ItemRef, [In] int BOMRef, [In] int RevRef, [In] DateTime targetDate, [In] int FactoryNr, [In] double PlnAmount, [In, MarshalAs(UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [In] DateTime ficheDate, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo);
        /// <summary>
        /// From here the DispIds are written in hex; 0x10 is 16, so the numbering continues from
        /// 15. DispId(20) further down equals 0x14 and keeps the same sequence.
        /// </summary>
        [DispId(0x10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        WorkOrdLists NewWOLRefList();
        [DispId(0x11)]
        bool AddStopTrans([In] int StpCRef, [In] DateTime StpDate, [In] DateTime ActBegDate, [In] DateTime ActEndDate, [In, MarshalAs(UnmanagedType.Interface)] WorkOrdLists WOList);
        [DispId(0x12), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool FastRealizeFicheGeneratewithDate([In] int prodOrdRef, [In] int ItemRef, [In] double prodAmnt, [In] int uomRef, [In] int method, [In] bool removeSidePrdct, [In, MarshalAs(UnmanagedType.Interface)] FastRealizeSlipRefLists SlipList, [In] DateTime fcDate, [In, Optional, DefaultParameterValue(0)] int vrntRef);
        [DispId(0x13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProdPlnRltnLists NewPlnRltnList();
        [DispId(20)]
        bool ProdOrdPlannedRelations([In] int PORef, [In] int PegRef, [In, MarshalAs(UnmanagedType.Interface)] ProdPlnRltnLists PlnRltnList);
        [DispId(0x15)]
        bool NewReleaseProcess([In] int prodOrdRef);
        [DispId(0x16)]
        [return: MarshalAs(UnmanagedType.Interface)]
        QuickProdSlipRefLists NewQPSlipRefLists();
        /// <summary>
        /// When omitted, ficheDate, ficheTime and calcOpt are sent as 0, while deptNr and whNr are
        /// sent as -1.
        /// </summary>
        [DispId(0x17)]
        bool QuickProdFicheProc([In] int ItemRef, [In] double prodAmnt, [In, MarshalAs(UnmanagedType.Interface)] QuickProdSlipRefLists SlipLists, [In, Optional, DefaultParameterValue(0)] int ficheDate, [In, Optional, DefaultParameterValue(0)] int ficheTime, [In, Optional, DefaultParameterValue(-1)] int deptNr, [In, Optional, DefaultParameterValue(-1)] int whNr, [In, Optional, DefaultParameterValue(0)] int calcOpt);
        /// <summary>
        /// This method has the same omitted-fcDate behaviour as FastRealizeFicheGenerate.
        /// FastOperationCompleteWithDate at 0x19 is the hidden variant that requires the date.
        /// </summary>
        [DispId(0x18)]
        bool FastOperationCompleteForWOrder([In] int wOrdRef, [In] int ItemRef, [In] int variantRef, [In] double consumpAmount, [In] double wasteAmount, [In, MarshalAs(UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [In, Optional] DateTime fcDate);
        [DispId(0x19), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        bool FastOperationCompleteWithDate([In] int wOrdRef, [In] int ItemRef, [In] int variantRef, [In] double consumpAmount, [In] double wasteAmount, [In, MarshalAs(UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [In] DateTime fcDate);
        /// <summary>
        /// Unlike AddStopTrans, this call takes int date and time pairs and a single work order
        /// reference instead of a WorkOrdLists collection. TransExp is sent as an empty string when
        /// omitted.
        /// </summary>
        [DispId(0x1a)]
        bool AddStopTransForAWOrd([In] int wOrdRef, [In] int StpCRef, [In] int StpDate, [In] int StpTime, [In] int StartDate, [In] int StartTime, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string TransExp);
        /// <summary>
        /// The default amount is written as (double)0 to match the parameter type. isPerc is sent
        /// as false and forPOrder as true when omitted. ficheInfos is a RealizedSlips object, as
        /// returned by NewRSlipList.
        /// </summary>
        [DispId(0x1b)]
        bool RealizeFicheAnalyse([In] int prodOrdRef, [In, MarshalAs(UnmanagedType.Interface)] RealizedSlips ficheInfos, [In, Optional, DefaultParameterValue((double) 0)] double amount, [In, Optional, DefaultParameterValue(false)] bool isPerc, [In, Optional, DefaultParameterValue(0)] int vrntRef, [In, Optional, DefaultParameterValue(true)] bool forPOrder);
        [DispId(0x1c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RealizedSlips NewRSlipList();
        /// <summary>
        /// DispIds jump here from 0x1c (28) to 0xc9 (201). Each id is fixed per method, so a new
        /// member needs an id not already used in this interface.
        /// </summary>
        [DispId(0xc9)]
        bool ProdOrderCancel([In] int prodOrdRef, [In] bool Delete);
        [DispId(0xca)]
        int ProdOrderGenerateWithOrdLine([In] int ItemRef, [In] int BOMRef, [In] int RevRef, [In] DateTime targetDate, [In] int FactoryNr, [In] double PlnAmount, [In, MarshalAs(UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [In] DateTime ficheDate, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int uomR, [In] int ordLineRef, [In] bool ctrlWHs, [In] bool chkPOAmnt, [In, Optional, DefaultParameterValue(-1)] int whNr);
        [DispId(0xcb)]
        bool UpdateProdOrdRevision([In] int PORef, [In] int BOMRef, [In] int RevRef);
        [DispId(0xcc)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProdParams GetProdParams([In] int BOMRef, [In, MarshalAs(UnmanagedType.Interface)] ProdParams @params);
        [DispId(0xcd)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProdParams NewProdParams();
        [DispId(0xce)]
        int ProdOrderAutomaticGenerateWithParams([In] int ItemRef, [In] int BOMRef, [In] int RevRef, [In] DateTime targetDate, [In] int FactoryNr, [In] double PlnAmount, [In, MarshalAs(UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [In] DateTime ficheDate, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int uomR, [In, MarshalAs(UnmanagedType.Interface)] ProdParams @params);
        /// <summary>
        /// meetType is a MeetTypeList, as returned by NewMeetTypes at DispId 0xd1.
        /// </summary>
        [DispId(0xd0)]
        bool ConsecutiveProcurementOfProdOrd([In] int prodOrdRef, [In, MarshalAs(UnmanagedType.Interface)] MeetTypeList meetType, [In] bool negLevelCtrl, [In] int consLevel);
        [DispId(0xd1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MeetTypeList NewMeetTypes();
        /// <summary>
        /// DispId 210 is 0xd2 and follows 0xd1. This is a separate dispatch entry from GetLastError
        /// at DispId 4, although both take no arguments and return int.
        /// </summary>
        [DispId(210)]
        int GetLastProdError();
    }
}
