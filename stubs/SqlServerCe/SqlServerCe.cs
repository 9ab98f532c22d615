// Stand-in for System.Data.SqlServerCe, the ADO.NET provider of Microsoft SQL Server Compact 4.0,
// a Windows-only engine that no package registry here serves. Only the members the program calls
// are here; the real work is handed to SQLite through Mono.Data.Sqlite (Debian's
// libmono-sqlite4.0-cil). A "SQL Server Compact" file made by this stand-in is an SQLite file.
//
// What a Compact file does and the program relies on is kept:
// - GUIDs are stored as lowercase text, so a GUID parameter and a lowercase GUID literal compare equal;
// - text and GUID columns are declared COLLATE NOCASE, so text compares case-insensitively;
// - int columns and COUNT(*) read back as Int32, datetime columns as DateTime, uniqueidentifier as Guid;
// - files are opened in WAL mode with a busy timeout and transactions start deferred, so another
//   connection of the same process can write while a transaction is open;
// - every provider error reaches the caller as SqlCeException.
// The Compact SQL forms this program sends and SQLite does not take are translated: INFORMATION_SCHEMA
// TABLES/COLUMNS lookups, the DDL forms (bracketed type names, DEFAULT (newid()) ROWGUIDCOL,
// IDENTITY, ALTER TABLE ... ADD CONSTRAINT PRIMARY KEY/FOREIGN KEY, ALTER COLUMN), ISNULL and CONVERT.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public enum CommitMode { Deferred = 0, Immediate = 1 }

    [Serializable]
    public class SqlCeException : DbException
    {
        public SqlCeException(string message) : base(message) { }
        public SqlCeException(string message, Exception inner) : base(message, inner) { }

        internal static Exception Wrap(Exception e)
        {
            if (e is SqlCeException) return e;
            if (e is SqliteException || e is DbException) return new SqlCeException(e.Message, e);
            return e;
        }
    }

    /// <summary>NEWID() as in SQL Server Compact: a new GUID, stored as lowercase text.</summary>
    [SqliteFunction(Name = "NEWID", Arguments = 0, FuncType = FunctionType.Scalar)]
    public sealed class NewIdFunction : SqliteFunction
    {
        public override object Invoke(object[] args) { return Guid.NewGuid().ToString(); }
    }

    public sealed class SqlCeConnectionStringBuilder : DbConnectionStringBuilder
    {
        public SqlCeConnectionStringBuilder() { }
        public SqlCeConnectionStringBuilder(string connectionString) { ConnectionString = connectionString; }

        private string Get(string key, params string[] aliases)
        {
            object v;
            foreach (var k in new[] { key }.Concat(aliases))
                if (TryGetValue(k, out v) && v != null) return v.ToString();
            return "";
        }
        private int GetInt(string key, int dflt) { int v; return int.TryParse(Get(key), out v) ? v : dflt; }

        public string DataSource { get { return Get("Data Source", "DataSource"); } set { this["Data Source"] = value; } }
        public string Password { get { return Get("Password", "Pwd"); } set { this["Password"] = value; } }
        public int MaxDatabaseSize { get { return GetInt("Max Database Size", 256); } set { this["Max Database Size"] = value; } }
        public int TempFileMaxSize { get { return GetInt("Temp File Max Size", 256); } set { this["Temp File Max Size"] = value; } }
        public int AutoshrinkThreshold { get { return GetInt("Autoshrink Threshold", 60); } set { this["Autoshrink Threshold"] = value; } }
    }

    public sealed class SqlCeConnection : DbConnection
    {
        private string _connectionString = "";
        private SqliteConnection _inner;
        internal SqlCeTransaction CurrentTransaction;

        static SqlCeConnection() { SqliteFunction.RegisterFunction(typeof(NewIdFunction)); }

        public SqlCeConnection(string connectionString) { _connectionString = connectionString ?? ""; }

        internal SqliteConnection Inner { get { return _inner; } }

        public override string ConnectionString { get { return _connectionString; } set { _connectionString = value ?? ""; } }
        public override string Database { get { return DataSource; } }
        public override string DataSource { get { return new SqlCeConnectionStringBuilder(_connectionString).DataSource; } }
        public override string ServerVersion { get { return "4.0.8876.1"; } }
        public override ConnectionState State { get { return _inner != null ? _inner.State : ConnectionState.Closed; } }

        /// <summary>The file of a connection string, with this machine's path separators.</summary>
        internal static string FilePath(string connectionString)
        {
            string path = new SqlCeConnectionStringBuilder(connectionString).DataSource;
            if (string.IsNullOrEmpty(path)) throw new SqlCeException("The path is not valid. Check the directory for the database. [ Path = ]");
            if (Path.DirectorySeparatorChar == '/') path = path.Replace('\\', '/');
            if (!File.Exists(path))
            {
                // The program names files in other letter cases than they have on disk.
                string dir = Path.GetDirectoryName(path);
                if (!string.IsNullOrEmpty(dir) && Directory.Exists(dir))
                {
                    string found = Directory.GetFiles(dir).FirstOrDefault(f => string.Equals(Path.GetFileName(f), Path.GetFileName(path), StringComparison.OrdinalIgnoreCase));
                    if (found != null) path = found;
                }
            }
            return path;
        }

        internal static SqliteConnection OpenFile(string path, bool create)
        {
            var sb = new SqliteConnectionStringBuilder();
            sb.DataSource = path;
            sb.Version = 3;
            sb.FailIfMissing = !create;
            sb.BinaryGUID = false;
            sb.DefaultTimeout = 10;
            sb.Pooling = false;
            // Readers and one writer at a time from several connections, as a Compact file allows.
            var c = new SqliteConnection(sb.ConnectionString + ";Journal Mode=WAL");
            c.Open();
            return c;
        }

        public override void Open()
        {
            if (State == ConnectionState.Open) throw new InvalidOperationException("The connection is already open.");
            string path = FilePath(_connectionString);
            if (!File.Exists(path))
                throw new SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " + path + " ]");
            // Only the Data Source of the connection string is used when the file is opened, and
            // neither a Password nor a Max Database Size given there is applied. The file is
            // therefore neither decrypted nor held to a size limit. SQL Server Compact, unlike
            // this stub, opens a password-protected file only with its password and refuses to let
            // a file grow past the maximum size.
            try { _inner = OpenFile(path, false); }
            catch (Exception e) { _inner = null; throw SqlCeException.Wrap(e); }
        }

        public override void Close()
        {
            if (CurrentTransaction != null) { CurrentTransaction.Dispose(); CurrentTransaction = null; }
            if (_inner != null) { _inner.Dispose(); _inner = null; }
        }

        public new SqlCeTransaction BeginTransaction() { return (SqlCeTransaction)BeginDbTransaction(IsolationLevel.ReadCommitted); }

        /// <summary>
        /// The isolation level asked for is only stored, so that IsolationLevel can report it.
        /// Every transaction here is a deferred SQLite transaction, whatever level is passed. SQL
        /// Server Compact, unlike this stub, applies the locking of the ReadCommitted,
        /// RepeatableRead or Serializable level it is given.
        /// </summary>
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (State != ConnectionState.Open) throw new InvalidOperationException("BeginTransaction requires an open and available Connection. The connection's current state is Closed.");
            try
            {
                // Deferred: the write lock is taken at the first write, so other connections can
                // still write while this transaction only reads.
                CurrentTransaction = new SqlCeTransaction(this, _inner.BeginTransaction(true), isolationLevel);
                return CurrentTransaction;
            }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        public override void ChangeDatabase(string databaseName) { throw new NotSupportedException(); }

        public new SqlCeCommand CreateCommand() { return new SqlCeCommand { Connection = this }; }
        protected override DbCommand CreateDbCommand() { return CreateCommand(); }

        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }
    }

    public sealed class SqlCeTransaction : DbTransaction
    {
        private readonly SqlCeConnection _connection;
        private readonly IsolationLevel _level;
        internal SqliteTransaction Inner;

        internal SqlCeTransaction(SqlCeConnection connection, SqliteTransaction inner, IsolationLevel level)
        { _connection = connection; Inner = inner; _level = level; }

        public new SqlCeConnection Connection { get { return Inner != null ? _connection : null; } }
        protected override DbConnection DbConnection { get { return Connection; } }
        public override IsolationLevel IsolationLevel { get { return _level; } }

        private void Done()
        {
            if (Inner != null) Inner.Dispose();
            Inner = null;
            if (_connection.CurrentTransaction == this) _connection.CurrentTransaction = null;
        }

        public override void Commit() { Commit(CommitMode.Deferred); }

        /// <summary>Both modes write through to the file: SQLite flushes at every commit.</summary>
        public void Commit(CommitMode mode)
        {
            if (Inner == null) throw new InvalidOperationException("This SqlCeTransaction has completed; it is no longer usable.");
            try { Inner.Commit(); } catch (Exception e) { throw SqlCeException.Wrap(e); }
            Done();
        }

        public override void Rollback()
        {
            if (Inner == null) throw new InvalidOperationException("This SqlCeTransaction has completed; it is no longer usable.");
            try { Inner.Rollback(); } catch (Exception e) { throw SqlCeException.Wrap(e); }
            Done();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && Inner != null) { try { Inner.Rollback(); } catch { } Done(); }
            base.Dispose(disposing);
        }
    }

    public sealed class SqlCeParameter : DbParameter, ICloneable
    {
        private SqlDbType _sqlDbType = SqlDbType.NVarChar;
        private bool _typeSet;
        private string _name = "";
        private string _sourceColumn = "";

        public SqlCeParameter() { }
        public SqlCeParameter(string name, object value) { ParameterName = name; Value = value; }
        public SqlCeParameter(string name, SqlDbType dataType) { ParameterName = name; SqlDbType = dataType; }

        public SqlDbType SqlDbType { get { return _sqlDbType; } set { _sqlDbType = value; _typeSet = true; } }
        internal bool TypeSet { get { return _typeSet; } }

        public override DbType DbType
        {
            get
            {
                switch (_sqlDbType)
                {
                    case SqlDbType.UniqueIdentifier: return DbType.Guid;
                    case SqlDbType.Int: return DbType.Int32;
                    case SqlDbType.BigInt: return DbType.Int64;
                    case SqlDbType.SmallInt: return DbType.Int16;
                    case SqlDbType.TinyInt: return DbType.Byte;
                    case SqlDbType.Bit: return DbType.Boolean;
                    case SqlDbType.DateTime: return DbType.DateTime;
                    case SqlDbType.Float: return DbType.Double;
                    case SqlDbType.Real: return DbType.Single;
                    case SqlDbType.Decimal: case SqlDbType.Money: return DbType.Decimal;
                    case SqlDbType.Image: case SqlDbType.VarBinary: case SqlDbType.Binary: return DbType.Binary;
                    default: return DbType.String;
                }
            }
            set
            {
                switch (value)
                {
                    case DbType.Guid: SqlDbType = SqlDbType.UniqueIdentifier; break;
                    case DbType.Int32: SqlDbType = SqlDbType.Int; break;
                    case DbType.Int64: SqlDbType = SqlDbType.BigInt; break;
                    case DbType.Int16: SqlDbType = SqlDbType.SmallInt; break;
                    case DbType.Byte: SqlDbType = SqlDbType.TinyInt; break;
                    case DbType.Boolean: SqlDbType = SqlDbType.Bit; break;
                    case DbType.DateTime: case DbType.Date: SqlDbType = SqlDbType.DateTime; break;
                    case DbType.Double: SqlDbType = SqlDbType.Float; break;
                    case DbType.Single: SqlDbType = SqlDbType.Real; break;
                    case DbType.Decimal: case DbType.Currency: SqlDbType = SqlDbType.Decimal; break;
                    case DbType.Binary: SqlDbType = SqlDbType.VarBinary; break;
                    default: SqlDbType = SqlDbType.NVarChar; break;
                }
            }
        }
        public override void ResetDbType() { _sqlDbType = SqlDbType.NVarChar; _typeSet = false; }
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get { return _name; } set { _name = value ?? ""; } }
        public override int Size { get; set; }
        public override string SourceColumn { get { return _sourceColumn; } set { _sourceColumn = value ?? ""; } }
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }
        public object Clone() { return MemberwiseClone(); }

        /// <summary>The value as SQLite stores it: GUIDs as lowercase text.</summary>
        internal object SqliteValue()
        {
            object v = Value;
            if (v == null || v is DBNull) return DBNull.Value;
            if (v is Guid) return ((Guid)v).ToString();
            Guid g;
            if (_typeSet && _sqlDbType == SqlDbType.UniqueIdentifier && v is string && Guid.TryParse((string)v, out g)) return g.ToString();
            if (v is char) return v.ToString();
            return v;
        }
    }

    public sealed class SqlCeParameterCollection : DbParameterCollection
    {
        private readonly List<SqlCeParameter> _items = new List<SqlCeParameter>();

        private static string Bare(string name) { return (name ?? "").TrimStart('@', ':', '$'); }

        public SqlCeParameter Add(SqlCeParameter value) { _items.Add(value); return value; }
        public override int Add(object value) { _items.Add((SqlCeParameter)value); return _items.Count - 1; }
        public SqlCeParameter Add(string parameterName, SqlDbType type) { return Add(new SqlCeParameter(parameterName, type)); }
        public SqlCeParameter AddWithValue(string parameterName, object value) { return Add(new SqlCeParameter(parameterName, value)); }
        public override void AddRange(Array values) { foreach (object v in values) Add(v); }

        public new SqlCeParameter this[int index] { get { return _items[index]; } set { _items[index] = value; } }
        public new SqlCeParameter this[string parameterName] { get { return (SqlCeParameter)GetParameter(parameterName); } set { SetParameter(parameterName, value); } }

        public override int Count { get { return _items.Count; } }
        public override object SyncRoot { get { return ((ICollection)_items).SyncRoot; } }
        public override void Clear() { _items.Clear(); }
        public override bool Contains(object value) { return _items.Contains(value as SqlCeParameter); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)_items).CopyTo(array, index); }
        public override IEnumerator GetEnumerator() { return _items.GetEnumerator(); }
        public override int IndexOf(object value) { return _items.IndexOf(value as SqlCeParameter); }
        public override int IndexOf(string parameterName)
        {
            return _items.FindIndex(p => string.Equals(Bare(p.ParameterName), Bare(parameterName), StringComparison.OrdinalIgnoreCase));
        }
        public override void Insert(int index, object value) { _items.Insert(index, (SqlCeParameter)value); }
        public override void Remove(object value) { _items.Remove(value as SqlCeParameter); }
        public override void RemoveAt(int index) { _items.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { _items.RemoveAt(IndexOf(parameterName)); }
        protected override DbParameter GetParameter(int index) { return _items[index]; }
        protected override DbParameter GetParameter(string parameterName)
        {
            int i = IndexOf(parameterName);
            if (i < 0) throw new IndexOutOfRangeException("A SqlCeParameter with ParameterName '" + parameterName + "' is not contained by this SqlCeParameterCollection.");
            return _items[i];
        }
        protected override void SetParameter(int index, DbParameter value) { _items[index] = (SqlCeParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { _items[IndexOf(parameterName)] = (SqlCeParameter)value; }
    }

    public sealed class SqlCeCommand : DbCommand, ICloneable
    {
        private string _text = "";
        private SqlCeConnection _connection;
        private SqlCeTransaction _transaction;
        private readonly SqlCeParameterCollection _parameters = new SqlCeParameterCollection();

        public SqlCeCommand() { }
        public SqlCeCommand(string commandText) { CommandText = commandText; }
        public SqlCeCommand(string commandText, SqlCeConnection connection) : this(commandText) { _connection = connection; }
        public SqlCeCommand(string commandText, SqlCeConnection connection, SqlCeTransaction transaction) : this(commandText, connection) { _transaction = transaction; }

        public override string CommandText { get { return _text; } set { _text = value ?? ""; } }
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        public new SqlCeConnection Connection { get { return _connection; } set { _connection = value; } }
        protected override DbConnection DbConnection { get { return _connection; } set { _connection = (SqlCeConnection)value; } }
        public new SqlCeTransaction Transaction { get { return _transaction; } set { _transaction = value; } }
        protected override DbTransaction DbTransaction { get { return _transaction; } set { _transaction = (SqlCeTransaction)value; } }
        public new SqlCeParameterCollection Parameters { get { return _parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return _parameters; } }

        public override void Cancel() { }
        /// <summary>
        /// Prepare does nothing here, and each execution builds a new SQLite command from
        /// CommandText. SQL Server Compact, unlike this stub, compiles the command once for
        /// repeated runs. Results are the same either way, but repeated runs parse the text again
        /// each time.
        /// </summary>
        public override void Prepare() { }
        protected override DbParameter CreateDbParameter() { return new SqlCeParameter(); }
        public object Clone()
        {
            var c = new SqlCeCommand(_text, _connection, _transaction) { CommandType = CommandType, CommandTimeout = CommandTimeout, UpdatedRowSource = UpdatedRowSource };
            foreach (SqlCeParameter p in _parameters) c.Parameters.Add((SqlCeParameter)p.Clone());
            return c;
        }

        private SqliteCommand Build(string sql)
        {
            if (_connection == null) throw new InvalidOperationException("ExecuteReader: Connection property has not been initialized.");
            if (_connection.State != ConnectionState.Open) throw new InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is Closed.");
            var tx = _transaction ?? _connection.CurrentTransaction;
            var c = _connection.Inner.CreateCommand();
            c.CommandText = sql;
            if (tx != null && tx.Inner != null) c.Transaction = tx.Inner;
            foreach (SqlCeParameter p in _parameters)
            {
                string name = p.ParameterName.StartsWith("@") ? p.ParameterName : "@" + p.ParameterName;
                c.Parameters.Add(new SqliteParameter(name, p.SqliteValue()));
            }
            return c;
        }

        private string Sql()
        {
            if (CommandType == CommandType.StoredProcedure) throw new SqlCeException("SQL Server Compact does not support calls to server stored procedures.");
            return SqlCeTranslator.Translate(_text);
        }

        public override int ExecuteNonQuery()
        {
            try
            {
                if (SqlCeTranslator.TryAlterTable(this, _text)) return 0;
                using (var c = Build(Sql())) return c.ExecuteNonQuery();
            }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        public override object ExecuteScalar()
        {
            using (var r = ExecuteReader())
                return r.Read() ? r.GetValue(0) : null;
        }

        public new SqlCeDataReader ExecuteReader() { return ExecuteReader(CommandBehavior.Default); }
        public new SqlCeDataReader ExecuteReader(CommandBehavior behavior)
        {
            try
            {
                var c = Build(Sql());
                return new SqlCeDataReader(c.ExecuteReader(behavior & ~CommandBehavior.CloseConnection), c,
                    (behavior & CommandBehavior.CloseConnection) != 0 ? _connection : null) { _keyInfo = (behavior & CommandBehavior.KeyInfo) != 0 };
            }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { return ExecuteReader(behavior); }

        /// <summary>Runs SQL on this command's connection and transaction (used by the DDL translation).</summary>
        internal int Run(string sql, params object[] args)
        {
            using (var c = Build(sql))
            {
                c.Parameters.Clear();
                for (int i = 0; i < args.Length; i++) c.Parameters.Add(new SqliteParameter("@a" + i, args[i]));
                return c.ExecuteNonQuery();
            }
        }
        internal List<string> Strings(string sql, params object[] args)
        {
            var list = new List<string>();
            using (var c = Build(sql))
            {
                c.Parameters.Clear();
                for (int i = 0; i < args.Length; i++) c.Parameters.Add(new SqliteParameter("@a" + i, args[i]));
                using (var r = c.ExecuteReader()) while (r.Read()) list.Add(r.IsDBNull(0) ? null : r.GetString(0));
            }
            return list;
        }
    }

    public sealed class SqlCeDataReader : DbDataReader
    {
        private readonly SqliteDataReader _inner;
        private readonly SqliteCommand _command;
        private readonly SqlCeConnection _closeConnection;
        private Type[] _types;
        internal bool _keyInfo;

        internal SqlCeDataReader(SqliteDataReader inner, SqliteCommand command, SqlCeConnection closeConnection)
        { _inner = inner; _command = command; _closeConnection = closeConnection; }

        /// <summary>The .NET type SQL Server Compact gives a column of this declared type.</summary>
        internal static Type TypeOfDeclared(string declared)
        {
            string t = Regex.Replace((declared ?? "").ToLowerInvariant(), @"[\[\]]|\(.*$", "").Trim();
            switch (t)
            {
                case "uniqueidentifier": case "guid": return typeof(Guid);
                case "int": case "integer": return typeof(int);
                case "smallint": return typeof(short);
                case "tinyint": return typeof(byte);
                case "bigint": return typeof(long);
                case "bit": return typeof(bool);
                case "datetime": case "date": case "smalldatetime": return typeof(DateTime);
                case "float": case "double": return typeof(double);
                case "real": return typeof(float);
                case "numeric": case "decimal": case "money": return typeof(decimal);
                case "image": case "varbinary": case "binary": case "rowversion": case "blob": return typeof(byte[]);
                case "": return null;
                default: return typeof(string);
            }
        }

        private Type ColumnType(int i)
        {
            if (_types == null) _types = new Type[_inner.FieldCount];
            if (_types[i] == null)
            {
                Type t = TypeOfDeclared(_inner.GetDataTypeName(i));
                if (t == null)
                {
                    // An expression: Compact gives Int32 for COUNT(*) and sums of int columns.
                    t = _inner.GetFieldType(i);
                    if (t == typeof(long)) t = typeof(int);
                }
                _types[i] = t;
            }
            return _types[i];
        }

        public override object GetValue(int i)
        {
            try
            {
                if (_inner.IsDBNull(i)) return DBNull.Value;
                Type t = ColumnType(i);
                object raw;
                try { raw = _inner.GetValue(i); }
                catch (FormatException) { raw = _inner.GetString(i); }
                if (raw == null || raw is DBNull || t == raw.GetType()) return raw ?? DBNull.Value;
                if (t == typeof(Guid))
                    return raw is byte[] ? new Guid((byte[])raw) : new Guid(raw.ToString());
                if (t == typeof(DateTime))
                {
                    DateTime d;
                    string s = raw.ToString();
                    if (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) return d;
                    return DateTime.Parse(s, CultureInfo.InvariantCulture);
                }
                if (t == typeof(bool) && raw is string) return (string)raw == "1" || string.Equals((string)raw, "true", StringComparison.OrdinalIgnoreCase);
                if (t == typeof(int) && raw is long && ((long)raw > int.MaxValue || (long)raw < int.MinValue)) return raw;
                if (t == typeof(string)) return raw is byte[] ? Encoding.UTF8.GetString((byte[])raw) : Convert.ToString(raw, CultureInfo.InvariantCulture);
                if (t == typeof(byte[])) return raw is string ? Encoding.UTF8.GetBytes((string)raw) : raw;
                return Convert.ChangeType(raw, t, CultureInfo.InvariantCulture);
            }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        public override bool Read()
        {
            try { return _inner.Read(); } catch (Exception e) { throw SqlCeException.Wrap(e); }
        }
        public override bool NextResult()
        {
            _types = null;
            try { return _inner.NextResult(); } catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        public override DataTable GetSchemaTable()
        {
            DataTable schema = _inner.GetSchemaTable();
            if (schema == null) return null;
            bool ro = schema.Columns["DataType"].ReadOnly;
            schema.Columns["DataType"].ReadOnly = false;
            for (int i = 0; i < schema.Rows.Count && i < FieldCount; i++) schema.Rows[i]["DataType"] = ColumnType(i);
            schema.Columns["DataType"].ReadOnly = ro;
            // Keys and nullability are described only when asked for (KeyInfo): SQLite takes them
            // from the first SELECT's tables, which is wrong for a UNION or an outer join, so a
            // table loaded from a plain query gets no key or NOT NULL rule, as from Compact.
            if (!_keyInfo)
                foreach (var c in new[] { "IsKey", "IsUnique", "AllowDBNull" })
                    if (schema.Columns.Contains(c)) { schema.Columns[c].ReadOnly = false; foreach (DataRow row in schema.Rows) row[c] = c == "AllowDBNull"; }
            return schema;
        }

        public override void Close()
        {
            if (_inner.IsClosed) return;
            _inner.Close();
            _command.Dispose();
            if (_closeConnection != null) _closeConnection.Close();
        }
        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }

        public override int Depth { get { return 0; } }
        public override int FieldCount { get { return _inner.FieldCount; } }
        public override bool HasRows { get { return _inner.HasRows; } }
        public override bool IsClosed { get { return _inner.IsClosed; } }
        public override int RecordsAffected { get { return _inner.RecordsAffected; } }
        public override object this[int ordinal] { get { return GetValue(ordinal); } }
        public override object this[string name] { get { return GetValue(GetOrdinal(name)); } }
        public override string GetName(int ordinal) { return _inner.GetName(ordinal); }
        public override int GetOrdinal(string name) { return _inner.GetOrdinal(name); }
        public override string GetDataTypeName(int ordinal) { return _inner.GetDataTypeName(ordinal); }
        public override Type GetFieldType(int ordinal) { return ColumnType(ordinal); }
        public override bool IsDBNull(int ordinal) { return _inner.IsDBNull(ordinal); }
        public override IEnumerator GetEnumerator() { return new DbEnumerator(this); }
        public override bool GetBoolean(int ordinal) { return Convert.ToBoolean(GetValue(ordinal)); }
        public override byte GetByte(int ordinal) { return Convert.ToByte(GetValue(ordinal)); }
        public override char GetChar(int ordinal) { return Convert.ToChar(GetValue(ordinal)); }
        public override DateTime GetDateTime(int ordinal) { return Convert.ToDateTime(GetValue(ordinal)); }
        public override decimal GetDecimal(int ordinal) { return Convert.ToDecimal(GetValue(ordinal)); }
        public override double GetDouble(int ordinal) { return Convert.ToDouble(GetValue(ordinal)); }
        public override float GetFloat(int ordinal) { return Convert.ToSingle(GetValue(ordinal)); }
        public override Guid GetGuid(int ordinal) { object v = GetValue(ordinal); return v is Guid ? (Guid)v : new Guid(v.ToString()); }
        public override short GetInt16(int ordinal) { return Convert.ToInt16(GetValue(ordinal)); }
        public override int GetInt32(int ordinal) { return Convert.ToInt32(GetValue(ordinal)); }
        public override long GetInt64(int ordinal) { return Convert.ToInt64(GetValue(ordinal)); }
        public override string GetString(int ordinal) { return Convert.ToString(GetValue(ordinal), CultureInfo.InvariantCulture); }
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) { return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length); }
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) { return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length); }
    }

    public sealed class SqlCeDataAdapter : DbDataAdapter
    {
        public SqlCeDataAdapter() { }
        public SqlCeDataAdapter(string selectCommandText, SqlCeConnection selectConnection) { SelectCommand = new SqlCeCommand(selectCommandText, selectConnection); }

        public new SqlCeCommand SelectCommand { get { return (SqlCeCommand)base.SelectCommand; } set { base.SelectCommand = value; } }
        public new SqlCeCommand InsertCommand { get { return (SqlCeCommand)base.InsertCommand; } set { base.InsertCommand = value; } }
        public new SqlCeCommand UpdateCommand { get { return (SqlCeCommand)base.UpdateCommand; } set { base.UpdateCommand = value; } }
        public new SqlCeCommand DeleteCommand { get { return (SqlCeCommand)base.DeleteCommand; } set { base.DeleteCommand = value; } }

        public event EventHandler<RowUpdatingEventArgs> RowUpdating;
        protected override void OnRowUpdating(RowUpdatingEventArgs value) { var h = RowUpdating; if (h != null) h(this, value); }
    }

    public sealed class SqlCeCommandBuilder : DbCommandBuilder
    {
        public SqlCeCommandBuilder() { QuotePrefix = "["; QuoteSuffix = "]"; }

        public new SqlCeDataAdapter DataAdapter { get { return (SqlCeDataAdapter)base.DataAdapter; } set { base.DataAdapter = value; } }
        public new SqlCeCommand GetInsertCommand() { return (SqlCeCommand)base.GetInsertCommand(); }
        public new SqlCeCommand GetUpdateCommand() { return (SqlCeCommand)base.GetUpdateCommand(); }
        public new SqlCeCommand GetDeleteCommand() { return (SqlCeCommand)base.GetDeleteCommand(); }

        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause)
        {
            Type t = row["DataType"] as Type;
            if (t == typeof(Guid)) ((SqlCeParameter)parameter).SqlDbType = SqlDbType.UniqueIdentifier;
        }
        protected override string GetParameterName(int parameterOrdinal) { return "@p" + parameterOrdinal.ToString(CultureInfo.InvariantCulture); }
        protected override string GetParameterName(string parameterName) { return "@" + parameterName; }
        protected override string GetParameterPlaceholder(int parameterOrdinal) { return GetParameterName(parameterOrdinal); }
        protected override DataTable GetSchemaTable(DbCommand sourceCommand)
        {
            // Catalog and schema names would give "main".[table], which Compact never sends.
            // Compact describes a SELECT whose parameters have no values yet; SQLite binds every one,
            // so a copy of the command gets NULL for each parameter its text names and it lacks.
            var command = (SqlCeCommand)((SqlCeCommand)sourceCommand).Clone();
            foreach (Match m in Regex.Matches(Regex.Replace(command.CommandText, @"'(?:[^']|'')*'", ""), @"@\w+"))
                if (!command.Parameters.Contains(m.Value)) command.Parameters.Add(new SqlCeParameter(m.Value, DBNull.Value));
            DataTable schema;
            using (var r = command.ExecuteReader(CommandBehavior.SchemaOnly | CommandBehavior.KeyInfo))
                schema = r.GetSchemaTable();
            foreach (string c in new[] { "BaseCatalogName", "BaseSchemaName", "BaseServerName" })
                if (schema.Columns.Contains(c)) { schema.Columns[c].ReadOnly = false; foreach (DataRow row in schema.Rows) row[c] = DBNull.Value; }
            return schema;
        }

        private void Handler(object sender, RowUpdatingEventArgs e) { RowUpdatingHandler(e); }
        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var a = (SqlCeDataAdapter)adapter;
            if (adapter == base.DataAdapter) a.RowUpdating -= Handler; else a.RowUpdating += Handler;
        }
    }

    public sealed class SqlCeEngine : IDisposable
    {
        public SqlCeEngine(string connectionString) { LocalConnectionString = connectionString; }

        public string LocalConnectionString { get; set; }

        public void CreateDatabase()
        {
            string path = SqlCeConnection.FilePath(LocalConnectionString);
            if (File.Exists(path)) throw new SqlCeException("The database file already exists. [ File name = " + path + " ]");
            // Only the Data Source of LocalConnectionString decides the new file. A Password given
            // there sets no encryption, and the file created is a plain SQLite file. SQL Server
            // Compact, unlike this stub, creates the file encrypted under that password.
            try { using (SqliteConnection c = SqlCeConnection.OpenFile(path, true)) { } }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        /// <summary>Rewrites the file without free pages, in place or into the file the argument names.</summary>
        public void Compact(string destConnectionString)
        {
            string path = SqlCeConnection.FilePath(LocalConnectionString);
            string dest = string.IsNullOrEmpty(destConnectionString) ? path : SqlCeConnection.FilePath(destConnectionString);
            if (!File.Exists(path)) throw new SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " + path + " ]");
            try
            {
                using (SqliteConnection c = SqlCeConnection.OpenFile(path, false))
                using (SqliteCommand cmd = c.CreateCommand())
                {
                    bool same = Path.GetFullPath(dest) == Path.GetFullPath(path);
                    if (!same && File.Exists(dest)) throw new SqlCeException("The database file already exists. [ File name = " + dest + " ]");
                    cmd.CommandText = same ? "VACUUM" : "VACUUM INTO @dest";
                    if (!same) cmd.Parameters.Add(new SqliteParameter("@dest", dest));
                    cmd.ExecuteNonQuery();
                }
            }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        /// <summary>An SQLite file has a single format, so upgrading only checks that the file opens.</summary>
        public void Upgrade()
        {
            try { using (SqliteConnection c = SqlCeConnection.OpenFile(SqlCeConnection.FilePath(LocalConnectionString), false)) { } }
            catch (Exception e) { throw SqlCeException.Wrap(e); }
        }

        public void Dispose() { }
    }

    /// <summary>Turns the SQL Server Compact forms the program sends into SQLite.</summary>
    internal static class SqlCeTranslator
    {
        private const RegexOptions I = RegexOptions.IgnoreCase | RegexOptions.CultureInvariant;
        private const string Name = @"(?:\[[^\]]+\]|""[^""]+""|[\w$#@]+)";

        private const string TablesView =
            "(SELECT name COLLATE NOCASE AS TABLE_NAME FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%')";
        private const string ColumnsView =
            "(SELECT m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, " +
            "CASE WHEN instr(p.type, '(') > 0 AND p.type LIKE '%char%' THEN CAST(substr(p.type, instr(p.type, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH " +
            "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table')";

        private static readonly Regex TypeNames = new Regex(@"^\[(uniqueidentifier|nvarchar|nchar|ntext|varchar|char|text|int|integer|bigint|smallint|tinyint|bit|datetime|float|real|numeric|decimal|money|image|varbinary|binary|rowversion)\]$", I);
        private static readonly Regex TextTypes = new Regex(@"\b(uniqueidentifier|nvarchar|nchar|ntext|varchar|char|text)\b(\s*\(\s*(?:\d+|max)\s*\))?", I);

        public static string Translate(string sql)
        {
            if (string.IsNullOrEmpty(sql)) return sql;
            sql = Regex.Replace(sql, @"\bINFORMATION_SCHEMA\s*\.\s*TABLES\b", TablesView, I);
            sql = Regex.Replace(sql, @"\bINFORMATION_SCHEMA\s*\.\s*COLUMNS\b", ColumnsView, I);
            sql = Regex.Replace(sql, @"\bISNULL\s*\(", "IFNULL(", I);
            sql = TranslateConvert(sql);
            if (Regex.IsMatch(sql, @"^\s*(CREATE\s+TABLE|ALTER\s+TABLE\s+" + Name + @"\s+ADD\s)", I)) sql = TranslateDdl(sql);
            return sql;
        }

        /// <summary>CONVERT(type, expression[, style]) becomes CAST(expression AS type).</summary>
        private static string TranslateConvert(string sql)
        {
            var m = Regex.Match(sql, @"\bCONVERT\s*\(", I);
            while (m.Success)
            {
                List<string> args = Arguments(sql, m.Index + m.Length, out int end);
                if (args == null || args.Count < 2) break;
                string cast = "CAST(" + TranslateConvert(args[1].Trim()) + " AS " + args[0].Trim() + ")";
                sql = sql.Substring(0, m.Index) + cast + sql.Substring(end + 1);
                m = Regex.Match(sql, @"\bCONVERT\s*\(", I);
            }
            return sql;
        }

        /// <summary>The comma-separated parts from start up to the matching ')', whose index is returned in end.</summary>
        private static List<string> Arguments(string s, int start, out int end)
        {
            var parts = new List<string>();
            int depth = 0, from = start;
            char quote = '\0';
            for (int i = start; i < s.Length; i++)
            {
                char c = s[i];
                if (quote != '\0') { if (c == quote) quote = '\0'; continue; }
                if (c == '\'' || c == '"') quote = c;
                else if (c == '[') quote = ']';
                else if (c == '(') depth++;
                else if (c == ')')
                {
                    if (depth == 0) { parts.Add(s.Substring(from, i - from)); end = i; return parts; }
                    depth--;
                }
                else if (c == ',' && depth == 0) { parts.Add(s.Substring(from, i - from)); from = i + 1; }
            }
            end = -1;
            return null;
        }

        /// <summary>Column definitions: bare type names, text and GUID columns NOCASE, no ROWGUIDCOL, IDENTITY as AUTOINCREMENT.</summary>
        private static string TranslateDdl(string sql)
        {
            // Bracketed names and literals are kept as they are; a bracketed type name after a column name loses its brackets.
            var parts = Regex.Split(sql, @"(\[[^\]]*\]|'(?:[^']|'')*')");
            var sb = new StringBuilder();
            for (int i = 0; i < parts.Length; i++)
            {
                string p = parts[i];
                if (i % 2 == 1 && TypeNames.IsMatch(p))
                {
                    string before = parts[i - 1];
                    bool afterName = (before.Trim().Length == 0 && i >= 2 && parts[i - 2].StartsWith("["))
                        || (Regex.IsMatch(before, @"\w\s+$") && !Regex.IsMatch(before, @"\b(TABLE|ADD|COLUMN|ON|REFERENCES|KEY)\s+$", I));
                    if (afterName) p = p.Substring(1, p.Length - 2);
                }
                sb.Append(p);
            }
            parts = Regex.Split(sb.ToString(), @"(\[[^\]]*\]|'(?:[^']|'')*')");
            sb.Clear();
            for (int i = 0; i < parts.Length; i++)
            {
                string p = parts[i];
                if (i % 2 == 0)
                {
                    p = Regex.Replace(p, @"\bROWGUIDCOL\b", "", I);
                    p = Regex.Replace(p, @"\b(?:int|integer|bigint)\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT", I);
                    p = TextTypes.Replace(p, m => m.Value + " COLLATE NOCASE");
                }
                sb.Append(p);
            }
            sql = sb.ToString();
            // An AUTOINCREMENT column is the key already; a table key naming it again is dropped.
            var auto = Regex.Match(sql, "(" + Name + @")\s+INTEGER PRIMARY KEY AUTOINCREMENT", I);
            if (auto.Success)
            {
                string col = Regex.Escape(auto.Groups[1].Value.Trim('[', ']', '"'));
                sql = Regex.Replace(sql, @",\s*(?:CONSTRAINT\s+" + Name + @"\s+)?PRIMARY\s+KEY\s*\(\s*[\[""]?" + col + @"[\]""]?\s*\)", "", I);
            }
            return sql;
        }

        /// <summary>
        /// ALTER TABLE ... ADD CONSTRAINT ... and ALTER TABLE ... ALTER COLUMN ..., which SQLite does not
        /// take, rebuild the table with the new definition. Returns False for any other statement.
        /// </summary>
        public static bool TryAlterTable(SqlCeCommand command, string sql)
        {
            var add = Regex.Match(sql ?? "", @"^\s*ALTER\s+TABLE\s+(" + Name + @")\s+ADD\s+((?:CONSTRAINT\s+" + Name + @"\s+)?(?:PRIMARY\s+KEY|FOREIGN\s+KEY)\b.*?)\s*;?\s*$", I | RegexOptions.Singleline);
            var alter = Regex.Match(sql ?? "", @"^\s*ALTER\s+TABLE\s+(" + Name + @")\s+ALTER\s+COLUMN\s+(" + Name + @")\s+(.*?)\s*;?\s*$", I | RegexOptions.Singleline);
            if (!add.Success && !alter.Success) return false;
            string table = (add.Success ? add : alter).Groups[1].Value.Trim('[', ']', '"');
            List<string> defs = TableDefinitions(command, table);
            if (add.Success)
            {
                string constraint = add.Groups[2].Value;
                if (Regex.IsMatch(constraint, @"PRIMARY\s+KEY", I) && defs.Any(d => Regex.IsMatch(d, @"PRIMARY\s+KEY", I)))
                    throw new SqlCeException("The table already has a primary key. [ Table name = " + table + " ]");
                defs.Add(constraint);
            }
            else
            {
                string column = alter.Groups[2].Value.Trim('[', ']', '"');
                int i = defs.FindIndex(d => string.Equals(FirstName(d), column, StringComparison.OrdinalIgnoreCase));
                if (i < 0) throw new SqlCeException("The column name is not valid. [ Node name (if any) = ,Column name = " + column + " ]");
                defs[i] = TranslateDdl("CREATE TABLE x ([" + column + "] " + alter.Groups[3].Value + ")");
                defs[i] = defs[i].Substring(defs[i].IndexOf('(') + 1).TrimEnd().TrimEnd(')');
            }
            Rebuild(command, table, defs);
            return true;
        }

        private static string FirstName(string definition)
        {
            var m = Regex.Match(definition.Trim(), "^" + Name);
            return m.Success ? m.Value.Trim('[', ']', '"') : "";
        }

        private static List<string> TableDefinitions(SqlCeCommand command, string table)
        {
            var sql = command.Strings("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @a0 COLLATE NOCASE", table).FirstOrDefault();
            if (sql == null) throw new SqlCeException("The specified table does not exist. [ " + table + " ]");
            int open = sql.IndexOf('(');
            return Arguments(sql, open + 1, out int end);
        }

        private static void Rebuild(SqlCeCommand command, string table, List<string> defs)
        {
            string temp = table + "__sqlce_rebuild";
            var columns = string.Join(", ", defs.Select(FirstName).Where(n => n.Length > 0 && !Regex.IsMatch(n, "^(CONSTRAINT|PRIMARY|FOREIGN|UNIQUE|CHECK)$", I)).Select(n => "[" + n + "]"));
            var indexes = command.Strings("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = @a0 COLLATE NOCASE AND sql IS NOT NULL", table);
            command.Run("CREATE TABLE [" + temp + "] (" + string.Join(", ", defs) + ")");
            command.Run("INSERT INTO [" + temp + "] (" + columns + ") SELECT " + columns + " FROM [" + table + "]");
            command.Run("DROP TABLE [" + table + "]");
            command.Run("ALTER TABLE [" + temp + "] RENAME TO [" + table + "]");
            foreach (string index in indexes) command.Run(index);
        }
    }
}
