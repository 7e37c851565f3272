// Stand-in for the query object of the Logo ERP's UnityObjects COM server (see StandInApplication).
// The ERP reads its firm's tables from SQL Server: OpenDirect runs Statement there through
// System.Data.SqlClient, with the connection string of LogoStandIn.xml. Other members throw.
namespace UnityObjects.StandIn
{
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class StandInQuery : Query
    {
        private readonly string connectionString;
        private readonly List<object[]> rows = new List<object[]>();
        private int current = -1;

        public StandInQuery(string connectionString)
        {
            this.connectionString = connectionString;
        }

        public string Statement { get; set; }

        public QueryFields QueryFields => new StandInQueryFields(current >= 0 && current < rows.Count ? rows[current] : new object[0]);

        public bool OpenDirect()
        {
            Close();
            using (var connection = new SqlConnection(connectionString))
            using (var command = new SqlCommand(Statement, connection))
            {
                connection.Open();
                using (SqlDataReader reader = command.ExecuteReader())
                {
                    while (reader.Read())
                    {
                        var values = new object[reader.FieldCount];
                        reader.GetValues(values);
                        rows.Add(values);
                    }
                }
            }
            return true;
        }

        public bool First()
        {
            current = 0;
            return current < rows.Count;
        }

        public bool Next()
        {
            current++;
            return current < rows.Count;
        }

        public void Close()
        {
            rows.Clear();
            current = -1;
        }

        QueryField IQuery.FieldByName(string fieldName) => throw new NotSupportedException();
        bool IQuery.Execute() => throw new NotSupportedException();
        bool IQuery.Previous() => throw new NotSupportedException();
        bool IQuery.Last() => throw new NotSupportedException();
        string IQuery.GetDateString(DateTime ADate) => throw new NotSupportedException();
    }

    public class StandInQueryFields : QueryFields
    {
        private readonly object[] values;

        public StandInQueryFields(object[] values)
        {
            this.values = values;
        }

        public QueryField this[int index] => new StandInQueryField { Value = values[index] };

        bool IQueryFields.Delete(int index) => throw new NotSupportedException();
        void IQueryFields.Clear() => throw new NotSupportedException();
        bool ICollection.Delete(int index) => throw new NotSupportedException();
        void ICollection.Clear() => throw new NotSupportedException();
    }

    public class StandInQueryField : QueryField
    {
        public object Value { get; set; }

        void IQueryField.InternalLoad(int FieldInfo) => throw new NotSupportedException();
    }
}
