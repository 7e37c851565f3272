namespace UnityObjects
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interfaces: each carries the Guid of its IX interface, and "new X()" creates the
    /// CoClass named on it. UnityApplication is created by the Logo ERP stand-in (stubs/LogoUnity),
    /// as there is no COM server here.
    /// </summary>
    [ComImport, Guid("48A98301-F08D-11D3-A342-EA164C867CD8"), CoClass(typeof(ApplicationClass))]
    public interface Application : IApplication
    {
    }

    [ComImport, Guid("791F35B9-9E93-4C35-A431-0369E45F1BB8"), CoClass(typeof(AuthCodesClass))]
    public interface AuthCodes : IAuthCodes
    {
    }

    [ComImport, Guid("E1E96613-6420-4846-9EA1-2431D75E3DBE"), CoClass(typeof(CollectionClass))]
    public interface Collection : ICollection
    {
    }

    [ComImport, Guid("4BF6BC4C-7A10-4969-800B-07AD4087FA1B"), CoClass(typeof(ConditionsClass))]
    public interface Conditions : IConditions
    {
    }

    [ComImport, Guid("C0B509F8-3EC3-47B7-8867-7A1C7DC404FB"), CoClass(typeof(CrmIntApplicationClass))]
    public interface CrmIntApplication : ICrmIntApplication
    {
    }

    [ComImport, Guid("1F62AB2A-59F3-4798-8F6B-65E22F41C6C4"), CoClass(typeof(CurrenciesClass))]
    public interface Currencies : ICurrencies
    {
    }

    [ComImport, Guid("AFF9F401-27C5-11D2-A4E4-008048EE323D"), CoClass(typeof(DBLibProxyClass))]
    public interface DBLibProxy : IDBLibProxy
    {
    }

    [ComImport, Guid("44674094-1CE2-4E84-B5CE-4B161FE2E0C4"), CoClass(typeof(DataClass))]
    public interface Data : IData
    {
    }

    [ComImport, Guid("99C9FEF8-3955-4DDE-AB6A-6C4D4B8CD017"), CoClass(typeof(DataExtensionsClass))]
    public interface DataExtensions : IDataExtensions
    {
    }

    [ComImport, Guid("003D3D54-160F-4CA3-9065-88A91CC24CA0"), CoClass(typeof(DataFieldsClass))]
    public interface DataFields : IDataFields
    {
    }

    [ComImport, Guid("62D294C9-3AB5-4F92-83C6-0B70EAFFDD56"), CoClass(typeof(DepartmentClass))]
    public interface Department : IDepartment
    {
    }

    [ComImport, Guid("DE532402-A907-482F-B475-83387B45891C"), CoClass(typeof(DepartmentsClass))]
    public interface Departments : IDepartments
    {
    }

    [ComImport, Guid("E82A3C32-35BB-429C-AED2-3457D659668D"), CoClass(typeof(DivisionClass))]
    public interface Division : IDivision
    {
    }

    [ComImport, Guid("172582AE-B02D-46F6-969F-A4B10862E792"), CoClass(typeof(DivisionsClass))]
    public interface Divisions : IDivisions
    {
    }

    [ComImport, Guid("E35A6447-5428-4728-96FE-A0E2EC45EF4C"), CoClass(typeof(EntegCodesClass))]
    public interface EntegCodes : IEntegCodes
    {
    }

    [ComImport, Guid("8C011D49-F5B6-4C52-8D66-55F58F100F34"), CoClass(typeof(ExtensionFieldsClass))]
    public interface ExtensionFields : IExtensionFields
    {
    }

    [ComImport, Guid("A81FB520-3AA9-11D2-A896-006097EFAA06"), CoClass(typeof(FLibProxyClass))]
    public interface FLibProxy : IFLibProxy
    {
    }

    [ComImport, Guid("B0A4B5B8-663D-4B63-A699-9FC51A983500"), CoClass(typeof(FactoriesClass))]
    public interface Factories : IFactories
    {
    }

    [ComImport, Guid("D012E193-1A17-4B65-9D0C-6ADB58067E65"), CoClass(typeof(FactoryClass))]
    public interface Factory : IFactory
    {
    }

    [ComImport, Guid("831C3A65-F1EE-44FC-8103-79A84A7CEEAA"), CoClass(typeof(FactoryDivisionClass))]
    public interface FactoryDivision : IFactoryDivision
    {
    }

    [ComImport, Guid("CF4374F7-9E08-44C5-9724-D660F278A1C3"), CoClass(typeof(FactoryDivisionsClass))]
    public interface FactoryDivisions : IFactoryDivisions
    {
    }

    [ComImport, Guid("8F1FC337-EBD0-441A-BB6D-0FB64142F2A9"), CoClass(typeof(FastRSlipListsClass))]
    public interface FastRSlipLists : IFastRSlipLists
    {
    }

    [ComImport, Guid("0D85D3E0-A979-4CEB-8A86-23A4D65F3063"), CoClass(typeof(FieldClass))]
    public interface Field : IField
    {
    }

    [ComImport, Guid("2F67937A-433E-45D7-B91B-452676967A3F"), CoClass(typeof(FieldsClass))]
    public interface Fields : IFields
    {
    }

    [ComImport, Guid("7BD79359-95BA-4A1D-A6DE-9E4296D5ABB1"), CoClass(typeof(FirmClass))]
    public interface Firm : IFirm
    {
    }

    [ComImport, Guid("28CD4908-E6FF-46D1-95F5-91D4BCD9CBC0"), CoClass(typeof(FirmParametersClass))]
    public interface FirmParameters : IFirmParameters
    {
    }

    [ComImport, Guid("8EE3685A-3663-4824-BBA8-3787CC3C658A"), CoClass(typeof(FirmsClass))]
    public interface Firms : IFirms
    {
    }

    [ComImport, Guid("390AB44C-C6BD-4AB9-8A7F-5D9A669A5881"), CoClass(typeof(GroupClauseClass))]
    public interface GroupClause : IGroupClause
    {
    }

    [ComImport, Guid("0892A5A4-F9C2-4616-B101-CE1E27932E7F"), CoClass(typeof(GrpFilterClass))]
    public interface GrpFilter : IGrpFilter
    {
    }

    [ComImport, Guid("D9688E8D-88DD-4B80-BB44-CDD880839EA2"), CoClass(typeof(LinesClass))]
    public interface Lines : ILines
    {
    }

    [ComImport, Guid("89CCA980-208B-11D2-A4E4-008048EE323D"), CoClass(typeof(MLibProxyClass))]
    public interface MLibProxy : IMLibProxy
    {
    }

    [ComImport, Guid("44186073-2048-4D3B-8BB5-F7AD262BC7ED"), CoClass(typeof(ObjectsClass))]
    public interface Objects : IObjects
    {
    }

    [ComImport, Guid("F1BB6FF2-3566-4330-83B2-90867134DE5E"), CoClass(typeof(OrderClauseClass))]
    public interface OrderClause : IOrderClause
    {
    }

    [ComImport, Guid("ED897B93-FA16-4143-A830-33759EC16675"), CoClass(typeof(PeriodClass))]
    public interface Period : IPeriod
    {
    }

    [ComImport, Guid("8633B68D-BD0F-4DBF-8C5A-8DBF19305C4F"), CoClass(typeof(PeriodsClass))]
    public interface Periods : IPeriods
    {
    }

    [ComImport, Guid("7E38BF73-A8C7-46B8-B120-5B65528B21A6"), CoClass(typeof(PrdDispLinesClass))]
    public interface PrdDispLines : IPrdDispLines
    {
    }

    [ComImport, Guid("693517D3-03C0-41E7-BD96-9663BF8F6955"), CoClass(typeof(PrdItmClsLinesClass))]
    public interface PrdItmClsLines : IPrdItmClsLines
    {
    }

    [ComImport, Guid("14292888-7845-4790-A8F6-B98DD288287E"), CoClass(typeof(ProdParamsClass))]
    public interface ProdParams : IProdParams
    {
    }

    [ComImport, Guid("62101038-E4CA-4DDD-A283-A24F026CC75B"), CoClass(typeof(ProdPlnRltnListsClass))]
    public interface ProdPlnRltnLists : IProdPlnRltnLists
    {
    }

    [ComImport, Guid("61A42F56-982A-4212-AE23-51602B5D02C1"), CoClass(typeof(ProductionApplicationClass))]
    public interface ProductionApplication : IProductionApplication
    {
    }

    [ComImport, Guid("3A1DB335-35DB-463B-AF5C-6BA2B143E65A"), CoClass(typeof(QueryClass))]
    public interface Query : IQuery
    {
    }

    [ComImport, Guid("BE9E3572-BD9E-4D50-B1E7-D6910C76C7D0"), CoClass(typeof(QueryFieldClass))]
    public interface QueryField : IQueryField
    {
    }

    [ComImport, Guid("86EBAB1B-629C-4D6A-BFB1-748E67B0AD1C"), CoClass(typeof(QueryFieldsClass))]
    public interface QueryFields : IQueryFields
    {
    }

    [ComImport, Guid("B482B67A-A5DE-4699-BD9D-C9E9D350C3FB"), CoClass(typeof(RealizedSlipsClass))]
    public interface RealizedSlips : IRealizedSlips
    {
    }

    [ComImport, Guid("718945A0-9A37-40A7-B5A3-16F56C95EAA3"), CoClass(typeof(RefListsClass))]
    public interface RefLists : IRefLists
    {
    }

    [ComImport, Guid("C330810A-0C2B-4421-B9A1-50E7A9A04259"), CoClass(typeof(RelationsClass))]
    public interface Relations : IRelations
    {
    }

    [ComImport, Guid("BC4FF6F6-BB4B-45C5-B05C-DDB5701BF98F"), CoClass(typeof(RightTreeListsClass))]
    public interface RightTreeLists : IRightTreeLists
    {
    }

    [ComImport, Guid("3EA46C41-74CF-48B4-9D9E-2416F627F7AF"), CoClass(typeof(RightsClass))]
    public interface Rights : IRights
    {
    }

    [ComImport, Guid("46486FA7-A276-4309-90CD-6C8D670BB9B9"), CoClass(typeof(RoleClass))]
    public interface Role : IRole
    {
    }

    [ComImport, Guid("BD56A8BB-C910-433E-88F7-A05D50EBBEF3"), CoClass(typeof(RolesClass))]
    public interface Roles : IRoles
    {
    }

    [ComImport, Guid("E1F9B457-A617-4BBD-B612-0671377F3A45"), CoClass(typeof(SelectClauseClass))]
    public interface SelectClause : ISelectClause
    {
    }

    [ComImport, Guid("D67B6036-CF21-4D2B-9DAB-F3B76F586E35"), CoClass(typeof(StLnInfoListClass))]
    public interface StLnInfoList : IStLnInfoList
    {
    }

    [ComImport, Guid("BD120D81-F2B6-4F4E-8DC3-BE0F41890CBA"), CoClass(typeof(SuppInfoListClass))]
    public interface SuppInfoList : ISuppInfoList
    {
    }

    [ComImport, Guid("349A85CC-47FE-4138-AFCC-F59945A941F8"), CoClass(typeof(TableClass))]
    public interface Table : ITable
    {
    }

    [ComImport, Guid("3EEC2FA7-A2EC-4583-BA00-049073BB92B0"), CoClass(typeof(TablesClass))]
    public interface Tables : ITables
    {
    }

    [ComImport, Guid("BBA56F1D-33BD-49A0-842C-999AA3B6EB84"), CoClass(typeof(TerminalClass))]
    public interface Terminal : ITerminal
    {
    }

    [ComImport, Guid("8C98F29C-2708-487A-8E23-A8A6BDD66BFD"), CoClass(typeof(TerminalsClass))]
    public interface Terminals : ITerminals
    {
    }

    [ComImport, Guid("B9BF0030-C3BA-4194-98E2-4EB22657C837"), CoClass(typeof(TradeGroupClass))]
    public interface TradeGroup : ITradeGroup
    {
    }

    [ComImport, Guid("50BB5935-DCB8-4EFF-A621-E34053261EE1"), CoClass(typeof(TradeGroupsClass))]
    public interface TradeGroups : ITradeGroups
    {
    }

    [ComImport, Guid("2CA7467C-17A1-414C-ABA5-262D8B8ABD38"), CoClass(typeof(StandIn.StandInApplication))]
    public interface UnityApplication : IUnityApplication
    {
    }

    [ComImport, Guid("CDD576F5-EF42-4182-9474-4E9CD432D60E"), CoClass(typeof(UserClass))]
    public interface User : IUser
    {
    }

    [ComImport, Guid("5C5ABF50-FFDF-4EEC-A006-D15CB0AFAFE9"), CoClass(typeof(UserOptionsClass))]
    public interface UserOptions : IUserOptions
    {
    }

    [ComImport, Guid("B041414A-5D06-416D-AEF4-25C083A74F66"), CoClass(typeof(UsersClass))]
    public interface Users : IUsers
    {
    }

    [ComImport, Guid("A32AB9DF-8A65-4128-99BE-E9AE2F3EBB66"), CoClass(typeof(WareHouseClass))]
    public interface WareHouse : IWareHouse
    {
    }

    [ComImport, Guid("49BA2103-5177-4AEB-ADE3-62ADEE0B9117"), CoClass(typeof(WareHousesClass))]
    public interface WareHouses : IWareHouses
    {
    }

    [ComImport, Guid("E2A9B02C-F8AF-4368-8FBA-B9244DCFC359"), CoClass(typeof(WorkOrdListsClass))]
    public interface WorkOrdLists : IWorkOrdLists
    {
    }

    /// <summary>
    /// Record kinds of NewDataObject; the values are the type codes the clients send (0 to 140).
    /// </summary>
    public enum DataObjectType
    {
        doMaterial = 0,
        doMaterialSlip = 1,
        doPurchService = 2,
        doSalesOrderSlip = 3,
        doPurchOrderSlip = 4,
        doPurchDisc = 5,
        doPurchExpn = 6,
        doSalesDisc = 7,
        doSalesExpn = 8,
        doPurchProm = 9,
        doSalesProm = 10,
        doPurchPriceItem = 11,
        doPurchPriceService = 12,
        doSalesPriceItem = 13,
        doSalesPriceService = 14,
        doSalesmanCl = 15,
        doPurchDispatch = 16,
        doSalesDispatch = 17,
        doPurchInvoice = 18,
        doSalesInvoice = 19,
        doTransCqPn = 20,
        doCQPnRoll = 21,
        doBank = 22,
        doBankAccount = 23,
        doBankVoucher = 24,
        doGLAccount = 25,
        doGLVoucher = 26,
        doOverheadPoolAcc = 27,
        doSafeDeposit = 28,
        doSafeDepositTrans = 29,
        doAccountsRP = 30,
        doARAPVoucher = 31,
        doPayPlan = 32,
        doUnitSet = 33,
        doArpShipLic = 34,
        doFARegistry = 35,
        doItemLangExt = 36,
        doARAPLangExt = 37,
        doBankLangExt = 38,
        doGLACLangExt = 39,
        doCustLangExt = 40,
        doItemAlters = 41,
        doItemBOM = 42,
        doSerialLot = 43,
        doItChCodes = 44,
        doWstChars = 45,
        doWorkStat = 46,
        doWstGroup = 47,
        doEmployee = 48,
        doEmpGroup = 49,
        doWrStCost = 50,
        doEmplCost = 51,
        doShifts = 52,
        doShiftAsg = 53,
        doBOM = 54,
        doOperation = 55,
        doRouting = 56,
        doPrdParams = 57,
        doQCCSet = 58,
        doDelCodes = 59,
        doGrpCodes = 60,
        doPosCodes = 61,
        doPPGCodes = 62,
        doSpeCodes = 63,
        doCypCodes = 64,
        doSalesmanCust = 65,
        doSlsRoute = 66,
        doSlsTarget = 67,
        doPrCampaign = 68,
        doSlCampaign = 69,
        doDistVehicle = 70,
        doDistRouting = 71,
        doDistOrder = 72,
        doCountry = 73,
        doCity = 74,
        doPostCode = 75,
        doTown = 76,
        doDistrict = 77,
        doItemClsAsgn = 78,
        doStdCostPrd = 79,
        doItmStdCosts = 80,
        doWStStdCosts = 81,
        doEmpStdCosts = 82,
        doStdBOMCosts = 83,
        doExceptns = 84,
        doSalesService = 85,
        doAddTax = 86,
        doPrdLine = 87,
        doDemandPegging = 88,
        doDateDiffInvoice = 89,
        doProject = 90,
        doRePayPlan = 91,
        doDistTemp = 92,
        doLocCodes = 93,
        doSalesConditionLine = 94,
        doSalesConditionGn = 95,
        doPurchConditionLine = 96,
        doPurchConditionGn = 97,
        doDemand = 98,
        doEximCredit = 99,
        doFreeZone = 100,
        doCustom = 101,
        doImportOpFiche = 102,
        doExportOpFiche = 103,
        doExTypedPurchInv = 104,
        doExTypedSalesInv = 105,
        doDIIB = 106,
        doMovementFiche = 107,
        doNationalizeFiche = 108,
        doEximDist = 109,
        doMark = 110,
        doDefField = 111,
        doDefFieldDef = 112,
        doMandField = 113,
        doCategList = 114,
        doRoleDef = 115,
        doWFlowCard = 116,
        doOccupation = 117,
        doGrpArp = 118,
        doCollatrlRoll = 119,
        doPurchOfOrder = 120,
        doPurchOffer = 121,
        doPurchOfCont = 122,
        doQProduction = 123,
        doCustomer = 124,
        doSaleOfCateg = 125,
        doContact = 126,
        doBankCredit = 127,
        doCostDistFiche = 128,
        doCharSet = 129,
        doVariant = 130,
        doEntegCode = 131,
        doEngChange = 132,
        doQCCAsgn = 133,
        doFAZFiche = 134,
        doSalesOffer = 135,
        doSalesCont = 136,
        doSalesProvDistFc = 137,
        doStopcause = 138,
        doSalesOpportunity = 139,
        doSalesActivity = 140,
    }

    [ComImport, Guid("38757D5A-CE21-4A04-9D31-2C78E390A43A"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ICollectionItem
    {
    }

    [ComImport, Guid("23885513-13DC-4156-A90B-225CFEAAF492"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface DataField : ICollectionItem
    {
        [DispId(0)]
        object Value { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
    }

    [ComImport, Guid("70A361DC-D05B-4E67-8FDD-E408B7E5BC1C"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ValidateErrors
    {
        [DispId(1)]
        int Count { get; }

        [DispId(0)]
        ValidateError this[[In] int index] { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("8EAC7E65-D9CD-4BF4-BA5E-75C26451F209"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ValidateError
    {
        [DispId(1)]
        int ID { get; }

        [DispId(2)]
        string Error { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    [ComImport, Guid("44DC88CA-5816-4D0C-B4DA-1B860D45BC02"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IApplicationEvents
    {
    }

    [ComEventInterface(typeof(IApplicationEvents), typeof(IApplicationEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IApplicationEvents_Event
    {
    }

    [ComImport, Guid("47912048-78C4-4666-8034-D797694729E4"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface Condition : ICollectionItem
    {
    }

    [ComImport, Guid("C0BB8AFD-7A2E-4535-8634-D788E2F02A49"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface CrmQueryResult : ICollectionItem
    {
    }

    [ComImport, Guid("452BB11C-E104-4F5A-BC52-F385938BD33F"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface Currency : ICollectionItem
    {
    }

    [ComImport, Guid("0B18069D-9687-48E0-A90C-61C4FCC56384"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface DataExtension : ICollectionItem
    {
    }

    [ComImport, Guid("42CF71BA-64CF-4694-BB78-169984963B5D"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ExtensionField : ICollectionItem
    {
    }

    [ComImport, Guid("9FA0D5B7-3410-4196-9CF4-68CA7A5504CC"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface FastRealizeSlipRefLists : ICollectionItem
    {
    }

    [ComImport, Guid("DD62A785-4C81-4E77-BF15-BA9288985E4F"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface GroupField : ICollectionItem
    {
    }

    [ComImport, Guid("2E5CC1F3-0457-480B-BE10-5E68E49B4F4E"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface MeetTypeList : ICollectionItem
    {
    }

    [ComImport, Guid("ADCBC210-4058-4FE0-8C6D-818D4DE5D0BF"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ObjItem : ICollectionItem
    {
    }

    [ComImport, Guid("F5849A6E-5700-4AE7-B09B-F94E3C8D7E69"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface OrderField : ICollectionItem
    {
    }

    [ComImport, Guid("66C027BC-1F4C-4D85-88F4-FD9705D1636D"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface QTableProxy : ICollectionItem
    {
    }

    [ComImport, Guid("70F2EC6C-C768-4593-996D-2F9BAA9795C9"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface QuickProdSlipRefLists : ICollectionItem
    {
    }

    [ComImport, Guid("2E1B6904-646F-4584-8C7E-20C2B8D6A2BD"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface Relation : ICollectionItem
    {
    }

    [ComImport, Guid("8490B819-3491-466C-8832-D3BAFCD9EE73"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface SelectField : ICollectionItem
    {
    }
}
