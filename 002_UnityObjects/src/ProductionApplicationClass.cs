/*
 * Exposes a COM production component to managed code. Every method is an extern InternalCall with
 * no managed body, so each call is forwarded to the COM object created from the class's Guid.
 * Arguments are marshaled as plain values, BSTR strings or interface pointers. The New* factory
 * methods return the helper objects that other calls take as arguments, such as NewSlipRefLists
 * for the FastRealize and FastOperationComplete calls and NewMeetTypes for
 * ConsecutiveProcurementOfProdOrd. The class declares no fields, so all state, including whatever
 * the GetLast* methods report, lives in the COM object behind this instance.
 */
using System;

namespace UnityObjects {
    /// <summary>
    /// The Guid is the CLSID used when new ProductionApplicationClass() creates the COM object,
    /// which FCanCreate allows. With ClassInterfaceType.None no class interface is generated, so
    /// members are reached through the implemented interfaces or this class directly.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("12790744-02ED-41DC-9FE9-C37F4FD15637")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ProductionApplicationClass : IProductionApplication, ProductionApplication {
        /// <summary>
        /// ProdOrderRef goes as an int and RealizedPerc as a double with no managed validation, and
        /// the int result comes straight from the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern int ProdOrderAutomaticRealize([System.Runtime.InteropServices.In] int ProdOrderRef, [System.Runtime.InteropServices.In] double RealizedPerc);

        /// <summary>
        /// ItemClsLines is marshaled as an interface pointer, for example the object
        /// NewPrdItmClsLines returns. C# fills omitted trailing arguments in at each call site when
        /// that caller is built, so ProdOrderAutomaticGenerate(i, b, r, t, f, 10.0, lines, d) sends
        /// ficheNo "~" and uomR 0. Editing these defaults here does not reach callers already
        /// built.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern int ProdOrderAutomaticGenerate([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] int RevRef, [System.Runtime.InteropServices.In] DateTime targetDate, [System.Runtime.InteropServices.In] int FactoryNr, [System.Runtime.InteropServices.In] double PlnAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [System.Runtime.InteropServices.In] DateTime ficheDate, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo = "~", [System.Runtime.InteropServices.In] int uomR = 0);

        /// <summary>
        /// Factory for the ItemClsLines argument of ProdOrderAutomaticGenerate,
        /// ProdOrderAutomaticGenerateWithFicheNo, ProdOrderGenerateWithOrdLine and
        /// ProdOrderAutomaticGenerateWithParams; the component creates the object and returns it as
        /// an interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern PrdItmClsLines NewPrdItmClsLines();

        /// <summary>
        /// Takes no arguments and returns an int from the component; since the managed class holds
        /// no state, the value depends only on what the COM object behind this instance has
        /// recorded.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern int GetLastError();

        /// <summary>
        /// Interop converts the returned BSTR to a managed string; it is a separate dispatch member
        /// from GetLastError, though both take no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetLastErrorString();

        /// <summary>
        /// fcDate carries [Optional] without a default value, so C# passes default(DateTime) when
        /// it is left out. To give vrntRef while skipping fcDate, use a named argument, as in
        /// FastRealizeFicheGenerate(po, item, 5.0, uom, m, false, lists, vrntRef: 3), which sends
        /// fcDate as default(DateTime) and vrntRef 3.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern bool FastRealizeFicheGenerate([System.Runtime.InteropServices.In] int prodOrdRef, [System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] double prodAmnt, [System.Runtime.InteropServices.In] int uomRef, [System.Runtime.InteropServices.In] int method, [System.Runtime.InteropServices.In] bool removeSidePrdct, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] DateTime fcDate, [System.Runtime.InteropServices.In] int vrntRef = 0);

        /// <summary>
        /// FHidden hides this member in the type library. QuickProdFicheProc takes
        /// the same item and amount and adds slip lists, date and location.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern bool QuickProdFicheGenerate([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] double prodAmnt);

        /// <summary>
        /// status and typ are plain ints interpreted by the component. delStFc is a short, so an
        /// int variable needs an explicit cast, while a constant such as 1 converts implicitly.
        /// Omitting the last two arguments sends opTrans true and delStFc 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        public virtual extern bool ChangePOAndWOStatus([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] int status, [System.Runtime.InteropServices.In] int typ, [System.Runtime.InteropServices.In] bool opTrans = true, [System.Runtime.InteropServices.In] short delStFc = 0);

        /// <summary>
        /// Dates and times travel as separate int values rather than DateTime, unlike
        /// ProdOrderAutomaticGenerate. Only dueTime may be omitted, in which case 0 is sent.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        public virtual extern bool ChangeProdOrdBegAndEndPer([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] int begDate, [System.Runtime.InteropServices.In] int begTime, [System.Runtime.InteropServices.In] int endDate, [System.Runtime.InteropServices.In] int endTime, [System.Runtime.InteropServices.In] int dueDate, [System.Runtime.InteropServices.In] int dueTime = 0);

        /// <summary>
        /// Both the fiche number and the station are marshaled as BSTRs, so the work order is named
        /// by text rather than by an int reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        public virtual extern bool ChangeWSInWorkOrder([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string wStation);

        /// <summary>
        /// Factory for the PrdDispLines argument of AddDispLines, created by the component and
        /// returned as an interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(11)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern PrdDispLines NewPrdDispLines();

        /// <summary>
        /// Pairs a fiche named by its BSTR number with a PrdDispLines interface pointer, such as
        /// one from NewPrdDispLines on this instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        public virtual extern bool AddDispLines([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] PrdDispLines DispLines);

        /// <summary>
        /// Same shape as FastRealizeFicheGenerate, but keyed by a work-order reference and with no
        /// date parameter. SlipLists is a FastRealizeSlipRefLists such as NewSlipRefLists returns,
        /// and omitting vrntRef sends 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        public virtual extern bool FastRealizeFicheGenerateForWOrder([System.Runtime.InteropServices.In] int wOrdRef, [System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] double prodAmnt, [System.Runtime.InteropServices.In] int uomRef, [System.Runtime.InteropServices.In] int method, [System.Runtime.InteropServices.In] bool removeSidePrdct, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [System.Runtime.InteropServices.In] int vrntRef = 0);

        /// <summary>
        /// Shared factory: FastRealizeFicheGenerate, FastRealizeFicheGenerateForWOrder,
        /// FastRealizeFicheGeneratewithDate, FastOperationCompleteForWOrder and
        /// FastOperationCompleteWithDate all take the FastRealizeSlipRefLists type it returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(14)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern FastRealizeSlipRefLists NewSlipRefLists();

        /// <summary>
        /// Hidden from type-library browsing by FHidden but still callable. It takes the first nine
        /// arguments of ProdOrderAutomaticGenerate with ficheNo required and no uomR, so there are
        /// no defaults to fall back on.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern int ProdOrderAutomaticGenerateWithFicheNo([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] int RevRef, [System.Runtime.InteropServices.In] DateTime targetDate, [System.Runtime.InteropServices.In] int FactoryNr, [System.Runtime.InteropServices.In] double PlnAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [System.Runtime.InteropServices.In] DateTime ficheDate, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo);

        /// <summary>
        /// Factory for the WorkOrdLists that AddStopTrans takes as WOList.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern WorkOrdLists NewWOLRefList();

        /// <summary>
        /// Takes full DateTime values and a WorkOrdLists, whereas AddStopTransForAWOrd names a
        /// single work order by int reference and splits dates and times into int values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        public virtual extern bool AddStopTrans([System.Runtime.InteropServices.In] int StpCRef, [System.Runtime.InteropServices.In] DateTime StpDate, [System.Runtime.InteropServices.In] DateTime ActBegDate, [System.Runtime.InteropServices.In] DateTime ActEndDate, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] WorkOrdLists WOList);

        /// <summary>
        /// Hidden by FHidden. It matches FastRealizeFicheGenerate except that fcDate must be given
        /// and the slip parameter is named SlipList rather than SlipLists, which matters to callers
        /// using named arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern bool FastRealizeFicheGeneratewithDate([System.Runtime.InteropServices.In] int prodOrdRef, [System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] double prodAmnt, [System.Runtime.InteropServices.In] int uomRef, [System.Runtime.InteropServices.In] int method, [System.Runtime.InteropServices.In] bool removeSidePrdct, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] FastRealizeSlipRefLists SlipList, [System.Runtime.InteropServices.In] DateTime fcDate, [System.Runtime.InteropServices.In] int vrntRef = 0);

        /// <summary>
        /// Factory for the ProdPlnRltnLists that ProdOrdPlannedRelations takes as PlnRltnList.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ProdPlnRltnLists NewPlnRltnList();

        /// <summary>
        /// PORef and PegRef are ints passed to the component unchecked, and PlnRltnList goes as an
        /// interface pointer, such as one from NewPlnRltnList.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        public virtual extern bool ProdOrdPlannedRelations([System.Runtime.InteropServices.In] int PORef, [System.Runtime.InteropServices.In] int PegRef, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ProdPlnRltnLists PlnRltnList);

        /// <summary>
        /// Takes only a production order reference as an int; the bool result is whatever the
        /// component returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        public virtual extern bool NewReleaseProcess([System.Runtime.InteropServices.In] int prodOrdRef);

        /// <summary>
        /// Factory for the QuickProdSlipRefLists that QuickProdFicheProc takes as SlipLists.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern QuickProdSlipRefLists NewQPSlipRefLists();

        /// <summary>
        /// Only ItemRef, prodAmnt and SlipLists are required, so QuickProdFicheProc(item, 2.5,
        /// lists) sends ficheDate 0, ficheTime 0, deptNr -1, whNr -1 and calcOpt 0. Date and time
        /// are ints here, not DateTime, and the defaults are sent as-is for the component to
        /// interpret.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(23)]
        public virtual extern bool QuickProdFicheProc([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] double prodAmnt, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] QuickProdSlipRefLists SlipLists, [System.Runtime.InteropServices.In] int ficheDate = 0, [System.Runtime.InteropServices.In] int ficheTime = 0, [System.Runtime.InteropServices.In] int deptNr = -1, [System.Runtime.InteropServices.In] int whNr = -1, [System.Runtime.InteropServices.In] int calcOpt = 0);

        /// <summary>
        /// Like FastOperationCompleteWithDate, but fcDate is [Optional], so leaving it out sends
        /// default(DateTime). consumpAmount and wasteAmount are separate doubles, both passed
        /// unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(24)]
        public virtual extern bool FastOperationCompleteForWOrder([System.Runtime.InteropServices.In] int wOrdRef, [System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int variantRef, [System.Runtime.InteropServices.In] double consumpAmount, [System.Runtime.InteropServices.In] double wasteAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional] DateTime fcDate);

        /// <summary>
        /// Hidden by FHidden. It has the same parameters as FastOperationCompleteForWOrder, with
        /// fcDate required, so every argument must be supplied.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(25)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern bool FastOperationCompleteWithDate([System.Runtime.InteropServices.In] int wOrdRef, [System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int variantRef, [System.Runtime.InteropServices.In] double consumpAmount, [System.Runtime.InteropServices.In] double wasteAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] FastRealizeSlipRefLists SlipLists, [System.Runtime.InteropServices.In] DateTime fcDate);

        /// <summary>
        /// Stop and start points are int date and time values for one work order. Only TransExp may
        /// be omitted, and it goes as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(26)]
        public virtual extern bool AddStopTransForAWOrd([System.Runtime.InteropServices.In] int wOrdRef, [System.Runtime.InteropServices.In] int StpCRef, [System.Runtime.InteropServices.In] int StpDate, [System.Runtime.InteropServices.In] int StpTime, [System.Runtime.InteropServices.In] int StartDate, [System.Runtime.InteropServices.In] int StartTime, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TransExp = "");

        /// <summary>
        /// ficheInfos is a RealizedSlips, such as NewRSlipList returns. RealizeFicheAnalyse(po,
        /// slips) sends amount 0, isPerc false, vrntRef 0 and forPOrder true, and a named argument
        /// such as forPOrder: false changes one of these alone.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(27)]
        public virtual extern bool RealizeFicheAnalyse([System.Runtime.InteropServices.In] int prodOrdRef, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] RealizedSlips ficheInfos, [System.Runtime.InteropServices.In] double amount = 0d, [System.Runtime.InteropServices.In] bool isPerc = false, [System.Runtime.InteropServices.In] int vrntRef = 0, [System.Runtime.InteropServices.In] bool forPOrder = true);

        /// <summary>
        /// Factory for the RealizedSlips argument of RealizeFicheAnalyse.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(28)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern RealizedSlips NewRSlipList();

        /// <summary>
        /// The bool parameter is named Delete, so a named call reads ProdOrderCancel(po, Delete:
        /// true). Here it is only a flag and is unrelated to the Delete methods of the list
        /// classes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(201)]
        public virtual extern bool ProdOrderCancel([System.Runtime.InteropServices.In] int prodOrdRef, [System.Runtime.InteropServices.In] bool Delete);

        /// <summary>
        /// Extends the ProdOrderAutomaticGenerate arguments with ordLineRef, ctrlWHs and chkPOAmnt.
        /// Here ficheNo and uomR are required, and only whNr may be omitted, which sends -1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(202)]
        public virtual extern int ProdOrderGenerateWithOrdLine([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] int RevRef, [System.Runtime.InteropServices.In] DateTime targetDate, [System.Runtime.InteropServices.In] int FactoryNr, [System.Runtime.InteropServices.In] double PlnAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [System.Runtime.InteropServices.In] DateTime ficheDate, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] int uomR, [System.Runtime.InteropServices.In] int ordLineRef, [System.Runtime.InteropServices.In] bool ctrlWHs, [System.Runtime.InteropServices.In] bool chkPOAmnt, [System.Runtime.InteropServices.In] int whNr = -1);

        /// <summary>
        /// Takes the production order, BOM and revision references as three ints. DispId 203 here
        /// belongs to this class's members and is separate from the 203 on ProdParamsClass.Add.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(203)]
        public virtual extern bool UpdateProdOrdRevision([System.Runtime.InteropServices.In] int PORef, [System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] int RevRef);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(204)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ProdParams GetProdParams([System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ProdParams @params);

        /// <summary>
        /// Factory for the ProdParams that GetProdParams and ProdOrderAutomaticGenerateWithParams
        /// take.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(205)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ProdParams NewProdParams();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(206)]
        public virtual extern int ProdOrderAutomaticGenerateWithParams([System.Runtime.InteropServices.In] int ItemRef, [System.Runtime.InteropServices.In] int BOMRef, [System.Runtime.InteropServices.In] int RevRef, [System.Runtime.InteropServices.In] DateTime targetDate, [System.Runtime.InteropServices.In] int FactoryNr, [System.Runtime.InteropServices.In] double PlnAmount, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] PrdItmClsLines ItemClsLines, [System.Runtime.InteropServices.In] DateTime ficheDate, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ficheNo, [System.Runtime.InteropServices.In] int uomR, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ProdParams @params);

        /// <summary>
        /// meetType is a MeetTypeList, such as NewMeetTypes returns. negLevelCtrl and consLevel are
        /// passed as they are, with no managed check on the level.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(208)]
        public virtual extern bool ConsecutiveProcurementOfProdOrd([System.Runtime.InteropServices.In] int prodOrdRef, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MeetTypeList meetType, [System.Runtime.InteropServices.In] bool negLevelCtrl, [System.Runtime.InteropServices.In] int consLevel);

        /// <summary>
        /// Factory for the MeetTypeList that ConsecutiveProcurementOfProdOrd takes as meetType.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(209)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MeetTypeList NewMeetTypes();

        /// <summary>
        /// Like GetLastError, it takes no arguments and returns an int read from the component, but
        /// it is a distinct dispatch member, so the two calls are not interchangeable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(210)]
        public virtual extern int GetLastProdError();
    }
}
