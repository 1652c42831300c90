// Stands in for the Entity Framework 6 provider of SQL Server Compact, registered for the
// invariant name "System.Data.SqlServerCe.4.0" in entityFramework/providers. SQL is made by
// System.Data.SQLite.EF6; its commands run as SqlCeCommands on the SqlCeConnection. A database
// that doesn't exist yet is made as SQL Server Compact makes it: a new file with a table for each
// entity set of the model.
using System.Collections.Generic;
using System.Data.Common;
using System.Data.Entity.Core.Common;
using System.Data.Entity.Core.Common.CommandTrees;
using System.Data.Entity.Core.Metadata.Edm;
using System.Data.SQLite;
using System.IO;
using System.Linq;
using System.Reflection;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeProviderServices : DbProviderServices
    {
        public static readonly SqlCeProviderServices Instance = new SqlCeProviderServices();

        // The SQLite provider services class is internal; its factory class can't be used here.
        private static readonly DbProviderServices SQLite = (DbProviderServices)Type.GetType("System.Data.SQLite.EF6.SQLiteProviderServices, System.Data.SQLite.EF6", true)
            .GetField("Instance", BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic).GetValue(null);

        protected override DbCommandDefinition CreateDbCommandDefinition(DbProviderManifest providerManifest, DbCommandTree commandTree)
        {
            return new SqlCeCommandDefinition(SQLite.CreateCommandDefinition(providerManifest, commandTree));
        }

        protected override string GetDbProviderManifestToken(DbConnection connection)
        {
            return SQLite.GetProviderManifestToken(((SqlCeConnection)connection).Inner);
        }

        protected override DbProviderManifest GetDbProviderManifest(string manifestToken)
        {
            return SQLite.GetProviderManifest(manifestToken);
        }

        protected override bool DbDatabaseExists(DbConnection connection, int? commandTimeout, StoreItemCollection storeItemCollection)
        {
            return File.Exists(GetFileName(connection));
        }

        protected override void DbCreateDatabase(DbConnection connection, int? commandTimeout, StoreItemCollection storeItemCollection)
        {
            SQLiteConnection.CreateFile(GetFileName(connection));
            using (SQLiteConnection database = new SQLiteConnection(((SqlCeConnection)connection).Inner.ConnectionString))
            using (SQLiteCommand command = new SQLiteCommand(DbCreateDatabaseScript(null, storeItemCollection), database))
            {
                database.Open();
                command.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// One table per entity set with its columns in store types; a single integer key that the
        /// store generates is SQLite's row id. Relations are not declared (SQLite doesn't check them
        /// unless told to).
        /// </summary>
        protected override string DbCreateDatabaseScript(string providerManifestToken, StoreItemCollection storeItemCollection)
        {
            List<string> tables = new List<string>();
            foreach (EntitySet entitySet in storeItemCollection.GetItems<EntityContainer>().SelectMany(container => container.BaseEntitySets.OfType<EntitySet>()))
            {
                IList<EdmMember> keys = entitySet.ElementType.KeyMembers;
                List<string> columns = new List<string>();
                foreach (EdmProperty property in entitySet.ElementType.Properties)
                {
                    if (keys.Count == 1 && keys[0] == property && property.IsStoreGeneratedIdentity)
                        columns.Add("[" + property.Name + "] INTEGER PRIMARY KEY");
                    else
                        columns.Add("[" + property.Name + "] " + property.TypeName + (property.Nullable ? "" : " NOT NULL"));
                }
                if (keys.Count > 1 || !((EdmProperty)keys[0]).IsStoreGeneratedIdentity)
                    columns.Add("PRIMARY KEY (" + string.Join(", ", keys.Select(key => "[" + key.Name + "]")) + ")");
                tables.Add("CREATE TABLE [" + (entitySet.Table ?? entitySet.Name) + "] (" + string.Join(", ", columns) + ");");
            }
            return string.Join("\n", tables);
        }

        private static string GetFileName(DbConnection Connection)
        {
            return new SQLiteConnectionStringBuilder(((SqlCeConnection)Connection).Inner.ConnectionString).DataSource;
        }

        private sealed class SqlCeCommandDefinition : DbCommandDefinition
        {
            private readonly DbCommandDefinition inner;

            public SqlCeCommandDefinition(DbCommandDefinition Inner)
            {
                inner = Inner;
            }

            public override DbCommand CreateCommand()
            {
                return new SqlCeCommand((SQLiteCommand)inner.CreateCommand());
            }
        }
    }
}
