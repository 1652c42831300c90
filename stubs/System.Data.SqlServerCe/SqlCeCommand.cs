// Stands in for SQL Server Compact's SqlCeCommand: a command on a SqlCeConnection, handed on to a
// SQLiteCommand.
using System.Data.Common;
using System.Data.SQLite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeCommand : DbCommand
    {
        private SqlCeConnection connection;

        internal SQLiteCommand Inner { get; }

        public SqlCeCommand() : this(new SQLiteCommand()) { }

        internal SqlCeCommand(SQLiteCommand Inner)
        {
            this.Inner = Inner;
        }

        public new SqlCeConnection Connection
        {
            get { return connection; }
            set { connection = value; Inner.Connection = value?.Inner; }
        }

        protected override DbConnection DbConnection
        {
            get { return Connection; }
            set { Connection = (SqlCeConnection)value; }
        }

        public override string CommandText { get => Inner.CommandText; set => Inner.CommandText = value; }
        public override int CommandTimeout { get => Inner.CommandTimeout; set => Inner.CommandTimeout = value; }
        public override CommandType CommandType { get => Inner.CommandType; set => Inner.CommandType = value; }
        public override bool DesignTimeVisible { get => Inner.DesignTimeVisible; set => Inner.DesignTimeVisible = value; }
        public override UpdateRowSource UpdatedRowSource { get => Inner.UpdatedRowSource; set => Inner.UpdatedRowSource = value; }
        protected override DbParameterCollection DbParameterCollection => Inner.Parameters;
        /// <summary>
        /// Only a SQLiteTransaction is accepted, which is what SqlCeConnection.BeginTransaction
        /// returns here. SQL Server Compact uses a SqlCeTransaction instead.
        /// </summary>
        protected override DbTransaction DbTransaction { get => Inner.Transaction; set => Inner.Transaction = (SQLiteTransaction)value; }

        public override void Cancel() => Inner.Cancel();
        public override int ExecuteNonQuery() => Inner.ExecuteNonQuery();
        public override object ExecuteScalar() => Inner.ExecuteScalar();
        public override void Prepare() => Inner.Prepare();
        /// <summary>
        /// The parameters and CreateParameter are SQLite's, not the SqlCeParameter of SQL Server
        /// Compact, so casting them to SqlCe parameter types fails.
        /// </summary>
        protected override DbParameter CreateDbParameter() => Inner.CreateParameter();
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => Inner.ExecuteReader(behavior);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
