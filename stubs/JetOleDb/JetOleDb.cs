// Stand-in for the Access (Jet) OLE DB provider (System.Data.OleDb): the classes clsDb uses, over an SQLite
// file through Mono.Data.Sqlite. "Data Source" in the connection string names the database file.
// Jet's SQL becomes SQLite's: #date# literals and quoted date texts become ISO 'yyyy-MM-dd HH:mm:ss' text,
// SELECT TOP n becomes LIMIT n, ? parameters bind by position. Dates are stored as that ISO text, so they
// compare and sort as text; date columns (declared DATETIME) come back as DateTime in columns of type
// Object, so a DataRow also takes a culture date string or "" (stored as NULL), as Jet's callers write them.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace JetOleDb
{
    public class OleDbConnection
    {
        internal SqliteConnection Inner;
        public string ConnectionString { get; set; }
        public ConnectionState State => Inner?.State ?? ConnectionState.Closed;

        public void Open()
        {
            var file = (string)new DbConnectionStringBuilder { ConnectionString = ConnectionString }["Data Source"];
            // Like Jet, a missing database file is an error (SQLite would create an empty one).
            if (!File.Exists(file)) throw new FileNotFoundException("データベースが見つかりません: " + file, file);
            Inner = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file }.ConnectionString);
            Inner.Open();
        }

        public void Close() => Inner.Close();
        public OleDbCommand CreateCommand() => new OleDbCommand { Connection = this };
    }

    public class OleDbParameter
    {
        public object Value;
        // Jet binds ? parameters by position; the name is not used.
        public OleDbParameter(string name, object value) { Value = value; }
    }

    public class OleDbCommand
    {
        internal OleDbConnection Connection;
        public string CommandText { get; set; }
        public List<OleDbParameter> Parameters { get; } = new List<OleDbParameter>();

        public int ExecuteNonQuery()
        {
            using (var c = Build()) return c.ExecuteNonQuery();
        }

        internal SqliteCommand Build()
        {
            var c = new SqliteCommand(Jet.Translate(CommandText), Connection.Inner);
            foreach (var p in Parameters) c.Parameters.Add(new SqliteParameter { Value = Jet.Normalize(p.Value) });
            return c;
        }
    }

    public class OleDbDataAdapter
    {
        const string DateColumn = "JetDate";
        internal readonly SqliteDataAdapter Inner;

        public OleDbDataAdapter(OleDbCommand selectCommand) { Inner = new SqliteDataAdapter(selectCommand.Build()); }

        public int Fill(DataSet dataSet)
        {
            var t = dataSet.Tables.Add("Table");
            using (var r = Inner.SelectCommand.ExecuteReader())
            {
                for (int i = 0; i < r.FieldCount; i++)
                {
                    var type = r.GetFieldType(i);
                    // Computed columns have no declared type; their values may differ in type row by row.
                    var col = t.Columns.Add(r.GetName(i), type == typeof(DateTime) || r.GetDataTypeName(i) == "" ? typeof(object) : type);
                    if (type == typeof(DateTime)) col.ExtendedProperties[DateColumn] = true;
                }
                var values = new object[r.FieldCount];
                while (r.Read())
                {
                    for (int i = 0; i < values.Length; i++)
                    {
                        try { values[i] = r.GetValue(i); }
                        catch (FormatException) { values[i] = r.GetString(i); }  // a date column holding other text
                    }
                    t.Rows.Add(values);
                }
            }
            t.AcceptChanges();
            return t.Rows.Count;
        }

        public int Update(DataTable dataTable)
        {
            foreach (DataRow row in dataTable.Rows)
                if (row.RowState == DataRowState.Added || row.RowState == DataRowState.Modified)
                    foreach (DataColumn col in dataTable.Columns)
                        if (col.ExtendedProperties.ContainsKey(DateColumn)) row[col] = Jet.ToDate(row[col]);
            return Inner.Update(dataTable);
        }
    }

    public class OleDbCommandBuilder
    {
        // Updates and deletes find their row by the table's primary key.
        public OleDbCommandBuilder(OleDbDataAdapter adapter)
        {
            new SqliteCommandBuilder(adapter.Inner) { ConflictOption = ConflictOption.OverwriteChanges };
        }
    }

    static class Jet
    {
        const string Iso = "yyyy-MM-dd HH:mm:ss";
        static readonly Regex DateText = new Regex(@"^\d{1,4}[/-]\d{1,2}[/-]\d{1,4}( +\d{1,2}:\d{1,2}(:\d{1,2})?( *[AP]M)?)?$", RegexOptions.IgnoreCase);
        static readonly Regex Literal = new Regex(@"'(?:[^']|'')*'|#[^#']*#");
        static readonly Regex Top = new Regex(@"^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase);

        public static string Translate(string sql)
        {
            sql = Literal.Replace(sql, m =>
            {
                var text = m.Value.Substring(1, m.Value.Length - 2);
                if (m.Value[0] == '#') return "'" + (IsDate(text, out var d) ? d.ToString(Iso, CultureInfo.InvariantCulture) : text) + "'";
                return Normalize(text) is string iso && iso != text ? "'" + iso + "'" : m.Value;
            });
            var top = Top.Match(sql);
            if (top.Success) sql = "SELECT " + sql.Substring(top.Length).TrimEnd().TrimEnd(';') + " LIMIT " + top.Groups[1].Value;
            return sql;
        }

        // A ? parameter's value: dates and date texts as ISO text, anything else as given.
        public static object Normalize(object v)
        {
            if (v == null) return DBNull.Value;
            if (v is DateTime dt) return dt.ToString(Iso, CultureInfo.InvariantCulture);
            return v is string s && DateText.IsMatch(s.Trim()) && IsDate(s, out var d) ? d.ToString(Iso, CultureInfo.InvariantCulture) : v;
        }

        // A value set on a DataRow's date column: a date to the second, or NULL for "" and other non-dates.
        public static object ToDate(object v)
        {
            if (v is DateTime dt) return dt.AddTicks(-(dt.Ticks % TimeSpan.TicksPerSecond));
            return v is string s && IsDate(s, out var d) ? (object)d : DBNull.Value;
        }

        static bool IsDate(string s, out DateTime d) =>
            DateTime.TryParse(s.Trim(), CultureInfo.CurrentCulture, DateTimeStyles.None, out d);
    }
}
