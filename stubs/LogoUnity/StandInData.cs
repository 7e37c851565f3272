// Stand-in for the data objects of the Logo ERP's UnityObjects COM server (see StandInApplication).
// ImportFromXmlStr takes the records, Post stores them in memory under the next
// INTERNAL_REFERENCE of their kind, Delete removes a stored record. Other members throw.
namespace UnityObjects.StandIn
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Xml;
    using System.Xml.Linq;

    public class StandInData : Data
    {
        private static readonly Dictionary<DataObjectType, Dictionary<int, XElement>> stored = new Dictionary<DataObjectType, Dictionary<int, XElement>>();
        private static readonly Dictionary<DataObjectType, int> lastReference = new Dictionary<DataObjectType, int>();
        private readonly DataObjectType kind;
        private string rootKey;
        private string xml;

        public StandInData(DataObjectType kind)
        {
            this.kind = kind;
        }

        public DataFields DataFields { get; private set; } = new StandInDataFields();
        public int ErrorCode { get; private set; }
        public string ErrorDesc { get; private set; } = "";
        public string DBErrorDesc { get; private set; } = "";
        public ValidateErrors ValidateErrors { get; private set; } = new StandInValidateErrors();

        public bool ImportFromXmlStr(string RootKey, string XmlStr)
        {
            rootKey = RootKey;
            xml = XmlStr;
            return true;
        }

        public bool Post()
        {
            var errors = new StandInValidateErrors();
            ValidateErrors = errors;
            ErrorCode = 0;
            ErrorDesc = DBErrorDesc = "";
            XElement root;
            try
            {
                root = XElement.Parse(xml ?? "");
            }
            catch (XmlException ex)
            {
                return errors.Add(1, "XML could not be read: " + ex.Message);
            }
            if (root.Name.LocalName != rootKey)
                return errors.Add(2, "The root element must be " + rootKey + ", not " + root.Name.LocalName + ".");
            if (!root.Elements().Any())
                return errors.Add(3, "The XML holds no record.");
            lock (stored)
            {
                if (!stored.ContainsKey(kind))
                {
                    stored[kind] = new Dictionary<int, XElement>();
                    lastReference[kind] = 0;
                }
                foreach (XElement record in root.Elements())
                {
                    int reference = ++lastReference[kind];
                    stored[kind][reference] = record;
                    var fields = new StandInDataFields();
                    foreach (XElement field in record.Elements())
                        fields.Set(field.Name.LocalName, field.Value);
                    fields.Set("INTERNAL_REFERENCE", reference);
                    DataFields = fields;
                }
            }
            return true;
        }

        public bool Delete(int Reference = -1)
        {
            ValidateErrors = new StandInValidateErrors();
            ErrorCode = 0;
            ErrorDesc = DBErrorDesc = "";
            lock (stored)
            {
                if (stored.ContainsKey(kind) && stored[kind].Remove(Reference))
                    return true;
            }
            ErrorCode = 1;
            ErrorDesc = "Record not found. ";
            DBErrorDesc = kind + " " + Reference + " does not exist.";
            return false;
        }

        void IData.Init(DataObjectType ADataObjectType) => throw new NotSupportedException();
        bool IData.Read(int Reference) => throw new NotSupportedException();
        void IData.New() => throw new NotSupportedException();
        bool IData.ExportToXML(string RootKey, string FileName) => throw new NotSupportedException();
        bool IData.ImportFromXMLFile(string RootKey, string FileName) => throw new NotSupportedException();
        void IData.InitEx(string TableName, int ClassName, int XMLResID) => throw new NotSupportedException();
        void IData.CreateCompositeLines() => throw new NotSupportedException();
        int IData.FormSeriLotLines(short lOMtd) => throw new NotSupportedException();
        bool IData.ApplyCampaign() => throw new NotSupportedException();
        bool IData.ApplyRePayPln(int lineNr, string rePayPCode) => throw new NotSupportedException();
        bool IData.ApplyRePayPlnForInv(string rePayCode) => throw new NotSupportedException();
        bool IData.ExportToXmlStr(string RootKey, out string XmlStr) => throw new NotSupportedException();
        bool IData.ApplyCondition() => throw new NotSupportedException();
        bool IData.ExportImage(string ImgPath, byte Indx) => throw new NotSupportedException();
        void IData.ReCalculate() => throw new NotSupportedException();
        bool IData.FillAccCodes() => throw new NotSupportedException();
        bool IData.ApplyADiscount(string discCode) => throw new NotSupportedException();
        void IData.SetDefIntValue(string fldName, short fType, short fSz, int Value) => throw new NotSupportedException();
        bool IData.EqualizePayAmnt() => throw new NotSupportedException();
        bool IData.AddSeriLotsForKs(string slCode, double amount, short IOMtd) => throw new NotSupportedException();
        bool IData.FillSMMACCCodes() => throw new NotSupportedException();
        bool IData.AttachADespatchByLRef(int dispref) => throw new NotSupportedException();
        bool IData.AttachADespatchByFicheNo(string dispFicheNo) => throw new NotSupportedException();
    }

    public class StandInDataFields : DataFields
    {
        private readonly Dictionary<string, StandInDataField> fields = new Dictionary<string, StandInDataField>();

        internal void Set(string name, object value) => fields[name] = new StandInDataField { Value = value };

        public DataField FieldByName(string fieldName) => fields.TryGetValue(fieldName, out StandInDataField field) ? field : null;

        DataField IDataFields.this[int index] { get => throw new NotSupportedException(); }
        int IDataFields.GetFieldIndex(string fieldName) => throw new NotSupportedException();
        DataField IDataFields.DBFieldByName(string fieldName) => throw new NotSupportedException();
        bool IDataFields.Delete(int index) => throw new NotSupportedException();
        void IDataFields.Clear() => throw new NotSupportedException();
        bool ICollection.Delete(int index) => throw new NotSupportedException();
        void ICollection.Clear() => throw new NotSupportedException();
    }

    public class StandInDataField : DataField
    {
        public object Value { get; set; }
    }

    public class StandInValidateErrors : ValidateErrors
    {
        private readonly List<StandInValidateError> errors = new List<StandInValidateError>();

        public int Count => errors.Count;

        public ValidateError this[int index] => errors[index];

        internal bool Add(int id, string error)
        {
            errors.Add(new StandInValidateError { ID = id, Error = error });
            return false;
        }
    }

    public class StandInValidateError : ValidateError
    {
        public int ID { get; set; }
        public string Error { get; set; }
    }
}
