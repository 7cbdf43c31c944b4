// Stand-in for the provider of the embedded database engine 5, which can't be had here.
// It offers only the members that MascotDataAccess calls (VistaDBConnection, VistaDBCommand,
// VistaDBDataAdapter) and hands every statement on to SQLite through Mono.Data.Sqlite.
// The engine speaks a T-SQL dialect: "select top N ..." is turned into SQLite's "limit N".
using System.Data;
using System.Data.Common;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace VistaDB.Provider
{
    /// <summary>
    /// Each wrapper forwards to a Mono.Data.Sqlite object: the connection keeps a SqliteConnection
    /// built on the file named by the "data source" key, a command's Connection setter reattaches
    /// its inner SqliteCommand, and the adapter selects through that inner command. CommandText
    /// does not read back as it was set: "select top 5 * from t" is stored and returned as "select
    /// * from t limit 5".
    /// </summary>
    public class VistaDBConnection : DbConnection
    {
        internal readonly SqliteConnection Inner;

        public VistaDBConnection(string connectionString)
        {
            // The engine's form is "data source='file'"; SQLite's parser takes no quotes.
            var parts = new DbConnectionStringBuilder { ConnectionString = connectionString };
            Inner = new SqliteConnection("Data Source=" + parts["data source"]);
        }

        public override string ConnectionString { get => Inner.ConnectionString; set => Inner.ConnectionString = value; }
        public override string Database => Inner.Database;
        public override string DataSource => Inner.DataSource;
        public override string ServerVersion => Inner.ServerVersion;
        public override ConnectionState State => Inner.State;
        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);
        public override void Close() => Inner.Close();
        public override void Open() => Inner.Open();
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => Inner.BeginTransaction(isolationLevel);
        protected override DbCommand CreateDbCommand() => new VistaDBCommand { Connection = this };
    }

    public class VistaDBCommand : DbCommand
    {
        static readonly Regex Top = new Regex(@"^\s*select\s+top\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        internal readonly SqliteCommand Inner = new SqliteCommand();
        VistaDBConnection connection;

        public VistaDBCommand() { }

        public VistaDBCommand(string commandText) { CommandText = commandText; }

        public override string CommandText
        {
            get => Inner.CommandText;
            set
            {
                var m = Top.Match(value ?? "");
                Inner.CommandText = m.Success ? "select " + m.Groups[2].Value + " limit " + m.Groups[1].Value : value;
            }
        }

        public new VistaDBConnection Connection
        {
            get => connection;
            set { connection = value; Inner.Connection = value?.Inner; }
        }

        protected override DbConnection DbConnection { get => Connection; set => Connection = (VistaDBConnection)value; }
        public override int CommandTimeout { get => Inner.CommandTimeout; set => Inner.CommandTimeout = value; }
        public override CommandType CommandType { get => Inner.CommandType; set => Inner.CommandType = value; }
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get => Inner.UpdatedRowSource; set => Inner.UpdatedRowSource = value; }
        protected override DbParameterCollection DbParameterCollection => Inner.Parameters;
        protected override DbTransaction DbTransaction { get => Inner.Transaction; set => Inner.Transaction = (SqliteTransaction)value; }
        public override void Cancel() => Inner.Cancel();
        public override int ExecuteNonQuery() => Inner.ExecuteNonQuery();
        public override object ExecuteScalar() => Inner.ExecuteScalar();
        public override void Prepare() => Inner.Prepare();
        protected override DbParameter CreateDbParameter() => Inner.CreateParameter();
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => Inner.ExecuteReader(behavior);
    }

    public class VistaDBDataAdapter : DbDataAdapter
    {
        public VistaDBDataAdapter(VistaDBCommand selectCommand)
        {
            SelectCommand = selectCommand.Inner;
        }
    }
}
