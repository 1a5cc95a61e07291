// Stands in for the ADODB COM library (Microsoft ActiveX Data Objects): Connection and Recordset over System.Data.SqlClient.
using System;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;

namespace ADODB
{
    public enum CursorTypeEnum { adOpenUnspecified = -1, adOpenForwardOnly = 0, adOpenKeyset = 1, adOpenDynamic = 2, adOpenStatic = 3 }
    public enum LockTypeEnum { adLockUnspecified = -1, adLockReadOnly = 1, adLockPessimistic = 2, adLockOptimistic = 3, adLockBatchOptimistic = 4 }
    public enum ObjectStateEnum { adStateClosed = 0, adStateOpen = 1 }

    public class Connection
    {
        internal SqlConnection Sql;

        public int State { get { return Sql != null && Sql.State == System.Data.ConnectionState.Open ? 1 : 0; } }

        // An ADO string names an OLE DB provider; SqlClient takes the rest as it is.
        internal static string ToSqlClient(string ado, string user, string password)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = ado ?? "" };
            b.Remove("Provider");
            if (!string.IsNullOrEmpty(user)) b["User ID"] = user;
            if (!string.IsNullOrEmpty(password)) b["Password"] = password;
            return b.ConnectionString;
        }

        /// <summary>
        /// UserID and Password are merged into the string here, but Options is ignored, unlike ADO,
        /// where adAsyncConnect opens the connection asynchronously.
        /// </summary>
        public void Open(string ConnectionString = "", string UserID = "", string Password = "", int Options = -1)
        {
            Sql = new SqlConnection(ToSqlClient(ConnectionString, UserID, Password));
            Sql.Open();
        }

        public void Close()
        {
            if (Sql != null) Sql.Dispose();
            Sql = null;
        }
    }

    public class Field
    {
        private readonly Recordset rs;
        private readonly int ordinal;
        internal Field(Recordset rs, int ordinal) { this.rs = rs; this.ordinal = ordinal; }
        public string Name { get { return rs.View.Table.Columns[ordinal].ColumnName; } }
        public object Value { get { return rs.Current[ordinal]; } }
    }

    public class Fields
    {
        private readonly Recordset rs;
        internal Fields(Recordset rs) { this.rs = rs; }
        public int Count { get { return rs.View.Table.Columns.Count; } }

        // A number is the field's ordinal, anything else its name (ADO matches names without case).
        public Field this[object Index]
        {
            get
            {
                var cols = rs.View.Table.Columns;
                int i = Index is string ? cols.IndexOf((string)Index) : Convert.ToInt32(Index);
                if (i < 0 || i >= cols.Count) throw new IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.");
                return new Field(rs, i);
            }
        }
    }

    public class Recordset
    {
        internal DataView View;
        private int pos;
        private object filter = "";

        public int State { get { return View == null ? 0 : 1; } }

        // Reads every row of the first result into memory, as a static client-side cursor does.
        public void Open(object Source, object ActiveConnection = null, CursorTypeEnum CursorType = CursorTypeEnum.adOpenUnspecified,
                         LockTypeEnum LockType = LockTypeEnum.adLockUnspecified, int Options = -1)
        {
            // CursorType, LockType and Options are ignored in this stub, and every cursor reads
            // all rows up front, while ADO's forward-only cursor fetches rows as it moves.
            var cn = ActiveConnection as Connection;
            SqlConnection sql = cn != null ? cn.Sql : new SqlConnection(Connection.ToSqlClient(Convert.ToString(ActiveConnection), null, null));
            if (sql == null) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
            var table = new DataTable();
            try
            {
                using (var da = new SqlDataAdapter(Convert.ToString(Source), sql)) da.Fill(table);
            }
            finally
            {
                if (cn == null) sql.Dispose();
            }
            View = table.Columns.Count == 0 ? null : new DataView(table);
            filter = "";
            pos = 0;
        }

        private void Require()
        {
            if (View == null) throw new InvalidOperationException("Operation is not allowed when the object is closed.");
        }

        private DataView Opened { get { Require(); return View; } }

        internal DataRowView Current
        {
            get
            {
                if (EOF || BOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.");
                return View[pos];
            }
        }

        public bool EOF { get { return pos >= Opened.Count; } }
        public bool BOF { get { return pos < 0 || Opened.Count == 0; } }
        /// <summary>
        /// Always the row count here, whereas ADO gives -1 where the cursor cannot tell, as with a
        /// forward-only cursor.
        /// </summary>
        public int RecordCount { get { return Opened.Count; } }
        public Fields Fields { get { Require(); return new Fields(this); } }

        public void MoveFirst() { Require(); pos = 0; }

        public void MoveNext()
        {
            if (EOF) throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.");
            pos++;
        }

        // ADO criteria (field op value, AND/OR, LIKE with * or %, #dates#) read as a DataView row filter; "" or 0 clears it.
        public object Filter
        {
            get { return filter; }
            set
            {
                // Any non-string value clears the filter in this stub, whereas ADO applies an
                // array of bookmarks or a FilterGroupEnum constant other than adFilterNone.
                filter = value ?? "";
                Opened.RowFilter = filter is string ? (string)filter : "";
                pos = 0;
            }
        }

        public string Sort
        {
            get { return Opened.Sort; }
            set { Opened.Sort = value; pos = 0; }
        }

        public void Close()
        {
            Opened.Dispose();
            View = null;
        }
    }

    public class RecordsetClass : Recordset { }
}
