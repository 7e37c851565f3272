// Stand-in for the Logo ERP's UnityObjects COM server, which cannot run here (no COM, no ERP).
// "new UnityApplication()" reaches this class through the CoClass attribute of the UnityApplication
// interface. It does for real what the parts call: logins checked against the users and firms of
// LogoStandIn.xml beside the assembly, data objects kept in memory, date and time packing, stock
// prices from that file, and queries on the firm's SQL database. Other members throw.
namespace UnityObjects.StandIn
{
    using System;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Xml.Linq;

    public class StandInApplication : UnityApplication
    {
        private string lastError = "";

        public bool Connected { get; private set; }

        internal static XElement Settings()
        {
            string folder = Path.GetDirectoryName(typeof(StandInApplication).Assembly.Location);
            return XElement.Load(Path.Combine(folder, "LogoStandIn.xml"));
        }

        public bool Login(string UserName, string Password, int FirmNr, int PeriodNr = 0)
        {
            XElement settings = Settings();
            XElement firm = settings.Elements("Firm").FirstOrDefault(f => (int)f.Attribute("Nr") == FirmNr);
            if (!settings.Elements("User").Any(u => (string)u.Attribute("Name") == UserName && (string)u.Attribute("Password") == Password))
                lastError = "User name or password is wrong: " + UserName;
            else if (firm == null)
                lastError = "Firm " + FirmNr + " does not exist.";
            else if (!firm.Elements("Period").Any(p => (int)p.Attribute("Nr") == PeriodNr))
                lastError = "Period " + PeriodNr + " of firm " + FirmNr + " does not exist.";
            else
                lastError = "";
            Connected = lastError == "";
            return Connected;
        }

        public void CompanyLogout() => Connected = false;

        public void UserLogout() => Connected = false;

        public void Disconnect() => Connected = false;

        public string GetLastErrorString() => lastError;

        public Data NewDataObject(DataObjectType DataObject) => new StandInData(DataObject);

        public Query NewQuery() => new StandInQuery((string)Settings().Element("Database").Attribute("ConnectionString"));

        public void PackDate(int d, int m, int y, ref object dateVal) => dateVal = d + m * 256 + y * 65536;

        public void PackTime(int h, int m, int s, ref object tm) => tm = h * 16777216 + m * 65536 + s * 256;

        public object GetStockPrice(int iItemRef, int iVrntRef, int iDate, int iTime, int iCostGrpNr, int iPrType, double dAmount, int uomRef, short branch, string clCode, string fTrdGrp, out bool VATInc)
        {
            VATInc = false;
            XElement price = Settings().Elements("Price").FirstOrDefault(p => (int)p.Attribute("Item") == iItemRef && (int)p.Attribute("Type") == iPrType);
            if (price == null)
                return "";
            return double.Parse((string)price.Attribute("Value"), CultureInfo.InvariantCulture);
        }

        bool IUnityApplication.Connect() => throw new NotSupportedException();
        bool IUnityApplication.UserLogin(string UserName, string Password) => throw new NotSupportedException();
        bool IUnityApplication.CompanyLogin(int FirmNr, int PeriodNr) => throw new NotSupportedException();
        string IUnityApplication.Version() => throw new NotSupportedException();
        int IUnityApplication.GetLastError() => throw new NotSupportedException();
        Data IUnityApplication.NewCustomDataObject(string TableName, string ClassName, int XMLResID) => throw new NotSupportedException();
        Rights IUnityApplication.NewRightsObject(int ARightsType) => throw new NotSupportedException();
        System.DateTime IUnityApplication.GetApprovalDate(int ModuleNr, short brNr) => throw new NotSupportedException();
        bool IUnityApplication.SetApprovalDate(int ModuleNr, System.DateTime NewDate, short brNr) => throw new NotSupportedException();
        void IUnityApplication.UPackTime(int tm, ref object h, ref object m, ref object s) => throw new NotSupportedException();
        void IUnityApplication.GetDBConnInfo(out string UserName, out string Password, out int DBType, out string serverName, out string DBName, out string DBOwner, out int trnSup, out string cnfgPassW) => throw new NotSupportedException();
        bool IUnityApplication.UpgradeFirmTables(int FirmNr) => throw new NotSupportedException();
        void IUnityApplication.GenerateDocNumbers(int FirmNr, int PeriodNr) => throw new NotSupportedException();
        void IUnityApplication.GetCurrID(string CurrName, out short CurrID) => throw new NotSupportedException();
        void IUnityApplication.ApplyAvaragePayment(short modNr, int lref) => throw new NotSupportedException();
        bool IUnityApplication.GetCurrName(short CurrID, out string CurrName, out string CurrSymbol) => throw new NotSupportedException();
        bool IUnityApplication.GetAuthCode(int UserNr, int FirmNr, short AuthType, string AuthCode) => throw new NotSupportedException();
        AuthCodes IUnityApplication.NewAuthCodesObject(short UserType) => throw new NotSupportedException();
        void IUnityApplication.SetDistOrderStatus(int lref, short stat, System.DateTime procDate) => throw new NotSupportedException();
        bool IUnityApplication.DispatchBilling(int dRef, string iFicheNo, int iDate, string iDoCode, string iSpeCode, string iCyphCode, string genExp1, string genExp2, string genExp3, string genExp4, bool chkRight, ref int invRef, bool opTrans, string refs, bool eInv, string vatExceptReason) => throw new NotSupportedException();
        void IUnityApplication.UPackDate(int dateVal, ref object d, ref object m, ref object y) => throw new NotSupportedException();
        bool IUnityApplication.DebtClose(int pTrFRecRef, int pTrSRecRef, double DebtAmount, double DebtRate, double PayRate) => throw new NotSupportedException();
        QTableProxy IUnityApplication.CustTables(int index) => throw new NotSupportedException();
        int IUnityApplication.GetLastTableErr() => throw new NotSupportedException();
        void IUnityApplication.LGSetup(string goldPath, string dataPath, int TaskNumber, int Language) => throw new NotSupportedException();
        CrmIntApplication IUnityApplication.NewMbsCrmIntObj() => throw new NotSupportedException();
        bool IUnityApplication.LoginEx(string UserName, string Password, int FirmNr, string key) => throw new NotSupportedException();
        ProductionApplication IUnityApplication.NewProductionApplication() => throw new NotSupportedException();
        int IUnityApplication.GetPID() => throw new NotSupportedException();
        int IUnityApplication.GetMemUsageKB() => throw new NotSupportedException();
        bool IUnityApplication.ExtFirmTableProc(int idFirm, int cOpt) => throw new NotSupportedException();
        bool IUnityApplication.ExtPeriodTableProc(int idFirm, int idPeriod, int cOpt) => throw new NotSupportedException();
        bool IUnityApplication.ExtGlobalTableProc(int cOpt) => throw new NotSupportedException();
        bool IUnityApplication.ExtensionTablesProc(int idFirm, int idPeriod, int cOpt) => throw new NotSupportedException();
        EntegCodes IUnityApplication.NewEntegCodes() => throw new NotSupportedException();
        bool IUnityApplication.GetRghtsTree(RightTreeLists RghtTree) => throw new NotSupportedException();
        RightTreeLists IUnityApplication.NewRghtsTree() => throw new NotSupportedException();
        bool IUnityApplication.DoIntegration(int modNr, int invRef, bool MergeLine, int EmptyAccLine) => throw new NotSupportedException();
        bool IUnityApplication.DebtCloseFIFO(int payTrRef, System.DateTime begDate, System.DateTime endDate) => throw new NotSupportedException();
        void IUnityApplication.LogoDB(string fName) => throw new NotSupportedException();
        bool IUnityApplication.RollBackDebtClose(int transRef) => throw new NotSupportedException();
        void IUnityApplication.GetFirmDBConnInfo(int FirmNr, out string DBName, out string UserName, out string Password) => throw new NotSupportedException();
        string IUnityApplication.GetAppPath() => throw new NotSupportedException();
        bool IUnityApplication.AutoBOMRevisionUpdate(int engChgRef) => throw new NotSupportedException();
        bool IUnityApplication.ForceReLogin(int grpUser, int nr, bool blocked, string msg) => throw new NotSupportedException();
        string IUnityApplication.GetTableName(int tNr, int fNr, int pNr) => throw new NotSupportedException();
        string IUnityApplication.GetCustTableName(int tNr, int fNr, int pNr) => throw new NotSupportedException();
        UserOptions IUnityApplication.NewUserOptions() => throw new NotSupportedException();
        bool IUnityApplication.GetFlag(short nr) => throw new NotSupportedException();
        int IUnityApplication.GetValue(short nr) => throw new NotSupportedException();
        RefLists IUnityApplication.NewRefLists() => throw new NotSupportedException();
        void IUnityApplication.SendMail(string recps, string cc, string subject, string msg, string attch, int showDlg, out int err) => throw new NotSupportedException();
        bool IUnityApplication.SendSMS(string msg, string telNo, out string ErrStr) => throw new NotSupportedException();
        StLnInfoList IUnityApplication.NewStLnInfoList() => throw new NotSupportedException();
        StLnInfoList IUnityApplication.GetStLnInfoList(int dispref, StLnInfoList stInfos) => throw new NotSupportedException();
        int IUnityApplication.ShredDispatch(int dispref, string ficheNo, int dateVal, int time, string doCode, string speCode, string cyphCode, string slsmanCode, string projCode, string shipClCode, string shipAddr, string docTrNo, StLnInfoList stInfos) => throw new NotSupportedException();
        bool IUnityApplication.OrderBilling(int ordRef, string ficheNo, int dateVal, string doCode, string speCode, string cyphCode, string genExp1, string genExp2, string genExp3, string genExp4, bool chkRight, short fcType, bool opTrans, ref int invRef, bool eInv, string vatExceptReason) => throw new NotSupportedException();
        void IUnityApplication.CreateGlobalCustTables() => throw new NotSupportedException();
        void IUnityApplication.UpdateGlobalCustTables() => throw new NotSupportedException();
        SuppInfoList IUnityApplication.NewSuppInfoList() => throw new NotSupportedException();
        SuppInfoList IUnityApplication.ReadSupplierTrans(int @ref, SuppInfoList suppInfos) => throw new NotSupportedException();
        bool IUnityApplication.UpdateSupplierTrans(int @ref, SuppInfoList suppInfos) => throw new NotSupportedException();
        bool IUnityApplication.AddDocument(int folderRef, string document, int lref, int doctype) => throw new NotSupportedException();
        StLnInfoList IUnityApplication.GetEntStLnInfoList(int clientRef, StLnInfoList stInfos) => throw new NotSupportedException();
        bool IUnityApplication.ShipEntrustedItems(StLnInfoList stInfos) => throw new NotSupportedException();
        bool IUnityApplication.AddInstalmentTransaction(short fType, int sourceRef, int instRef, short lackType, int newInstDate, short payType, int payDate, double total, short trCurr, double trRate, short opStat, int bankPayDate, short calcType, double posComm, double pointComm, double dueDiffComm, string lnAccCode, string rePayPlanCode) => throw new NotSupportedException();
        int IUnityApplication.CheckAddinStatus(string addinFile) => throw new NotSupportedException();
        int IUnityApplication.LogoStoreConnect(string UserName, string Password, int FirmNr, int PeriodNr) => throw new NotSupportedException();
        string IUnityApplication.GetViewName(int ID, int fNr, int pNr) => throw new NotSupportedException();
        void IUnityApplication.DeleteStrings(int typ, int @ref) => throw new NotSupportedException();
        void IUnityApplication.WriteStrings(int typ, int @ref, string Str) => throw new NotSupportedException();
        void IUnityApplication.ReadStrings(int typ, int @ref, ref string Str) => throw new NotSupportedException();
        void IUnityApplication.GetDBConnInfoEx(out string UserName, out string Password, out int DBType, out string serverName, out string DBName, out string DBOwner, out int trnSup, out string cnfgPassW, string key) => throw new NotSupportedException();
        void IUnityApplication.PrintDoc(short doctype, int docRef, string termCode, string designTitle, string printerCode, short printCnt) => throw new NotSupportedException();
        void IUnityApplication.GetOrderFicheApproveControlInfo(int ordFicheRef, bool readFromClCard, ref byte cRisk, ref byte cDueDate, ref byte cAging, ref double ageDay, ref short payProc, ref double rTotal, ref double rLimit, ref double mxLateDay, ref double avLateDay, ref double mxLateTotal, ref double avLateTotal, ref double avAgingDay, ref double AgingTotal, ref short currType, bool includeFiche) => throw new NotSupportedException();
        bool IUnityApplication.OrderShipping(int ordRef, string ficheNo, int dateVal, string doCode, string speCode, string cyphCode, string genExp1, string genExp2, string genExp3, string genExp4, bool chkRight, short fcType, bool opTrans, ref int dispref) => throw new NotSupportedException();
    }
}
