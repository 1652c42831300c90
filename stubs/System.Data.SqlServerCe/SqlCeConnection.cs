// Stands in for SQL Server Compact's SqlCeConnection: a connection to a database file, handed on
// to a SQLiteConnection.
using System.Data.Common;
using System.Data.SQLite;
using System.IO;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : DbConnection
    {
        private string connectionString = string.Empty;

        internal SQLiteConnection Inner { get; } = new SQLiteConnection();

        public SqlCeConnection()
        {
            // EF watches the state of the connection it was given, not of the one inside.
            Inner.StateChange += (sender, e) => OnStateChange(e);
        }

        public SqlCeConnection(string ConnectionString) : this()
        {
            this.ConnectionString = ConnectionString;
        }

        /// <summary>
        /// "Data Source=&lt;file&gt;" (other keywords are left out) or a bare file name. Windows
        /// backslashes become '/' and |DataDirectory| the application's data directory, so that
        /// SQLite opens the file on this system.
        /// </summary>
        public override string ConnectionString
        {
            get { return connectionString; }
            set
            {
                value = value ?? string.Empty;
                if (value == connectionString) return;
                connectionString = value;
                FileName = GetFileName(value);
                Inner.ConnectionString = new SQLiteConnectionStringBuilder { DataSource = FileName, FailIfMissing = true }.ConnectionString;
            }
        }

        internal string FileName { get; private set; }

        private static string GetFileName(string ConnectionString)
        {
            string fileName = ConnectionString;
            if (ConnectionString.Contains("="))
            {
                DbConnectionStringBuilder builder = new DbConnectionStringBuilder { ConnectionString = ConnectionString };
                fileName = builder.TryGetValue("Data Source", out object dataSource) ? dataSource.ToString() : string.Empty;
            }
            if (fileName.StartsWith("|DataDirectory|", StringComparison.OrdinalIgnoreCase))
            {
                string dataDirectory = AppDomain.CurrentDomain.GetData("DataDirectory") as string ?? AppDomain.CurrentDomain.BaseDirectory;
                fileName = Path.Combine(dataDirectory, fileName.Substring("|DataDirectory|".Length).TrimStart('\\'));
            }
            return fileName.Trim().Replace('\\', '/');
        }

        public override string Database => Inner.Database;
        public override string DataSource => Inner.DataSource;
        public override string ServerVersion => Inner.ServerVersion;
        public override ConnectionState State => Inner.State;

        protected override DbProviderFactory DbProviderFactory => SqlCeProviderFactory.Instance;

        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);
        public override void Open() => Inner.Open();
        public override void Close() => Inner.Close();

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => Inner.BeginTransaction(isolationLevel);

        public new SqlCeCommand CreateCommand() => new SqlCeCommand { Connection = this };
        protected override DbCommand CreateDbCommand() => CreateCommand();

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
