// Stands in for the Code First Migrations SQL generator of SQL Server Compact's Entity Framework
// provider: the SQL that makes a database's tables, written for SQLite. The column types are the
// store types of System.Data.SQLite.EF6's provider manifest.
using System.Collections.Generic;
using System.Data.Common;
using System.Data.Entity.Core.Common.CommandTrees;
using System.Data.Entity.Migrations.Model;
using System.Data.Entity.Migrations.Sql;
using System.Globalization;
using System.Linq;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeMigrationSqlGenerator : MigrationSqlGenerator
    {
        public override IEnumerable<MigrationStatement> Generate(IEnumerable<MigrationOperation> migrationOperations, string providerManifestToken)
        {
            ProviderManifest = SqlCeProviderServices.Instance.GetProviderManifest(providerManifestToken);
            List<MigrationOperation> operations = migrationOperations.ToList();
            List<CreateTableOperation> tables = operations.OfType<CreateTableOperation>().ToList();
            List<MigrationStatement> statements = new List<MigrationStatement>();

            foreach (MigrationOperation operation in operations)
            {
                switch (operation)
                {
                    case CreateTableOperation table:
                        statements.Add(new MigrationStatement { Sql = CreateTable(table, operations.OfType<AddForeignKeyOperation>().Where(foreignKey => foreignKey.DependentTable == table.Name)) });
                        break;
                    // SQLite adds no constraint to a table that exists: a foreign key goes into the
                    // table made in the same migration.
                    case AddForeignKeyOperation foreignKey when tables.Any(table => table.Name == foreignKey.DependentTable):
                        break;
                    // SQLite's index names are unique in the database, SQL Server's in their table.
                    case CreateIndexOperation index:
                        statements.Add(new MigrationStatement { Sql = string.Format("CREATE {0}INDEX {1} ON {2} ({3})", index.IsUnique ? "UNIQUE " : "", Quote(TableName(index.Table) + "_" + index.Name), Quote(TableName(index.Table)), string.Join(", ", index.Columns.Select(Quote))) });
                        break;
                    case HistoryOperation history:
                        statements.AddRange(history.CommandTrees.Select(commandTree => new MigrationStatement { Sql = GetSql(commandTree) }));
                        break;
                    default:
                        throw new NotSupportedException(operation.GetType().Name + " is not made on SQLite.");
                }
            }
            return statements;
        }

        private string CreateTable(CreateTableOperation Table, IEnumerable<AddForeignKeyOperation> ForeignKeys)
        {
            // An identity key is SQLite's row id, which numbers the rows as they are inserted.
            bool isRowIdKey = Table.PrimaryKey.Columns.Count == 1 && Table.Columns.Single(column => column.Name == Table.PrimaryKey.Columns[0]).IsIdentity;
            List<string> definitions = Table.Columns.Select(column => isRowIdKey && column.Name == Table.PrimaryKey.Columns[0]
                ? Quote(column.Name) + " INTEGER PRIMARY KEY AUTOINCREMENT"
                : Quote(column.Name) + " " + (column.StoreType ?? ProviderManifest.GetStoreType(column.TypeUsage).EdmType.Name) + (column.IsNullable == false ? " NOT NULL" : "")).ToList();

            if (!isRowIdKey)
            {
                definitions.Add("PRIMARY KEY (" + string.Join(", ", Table.PrimaryKey.Columns.Select(Quote)) + ")");
            }
            foreach (AddForeignKeyOperation foreignKey in ForeignKeys)
            {
                definitions.Add(string.Format("FOREIGN KEY ({0}) REFERENCES {1} ({2}){3}", string.Join(", ", foreignKey.DependentColumns.Select(Quote)), Quote(TableName(foreignKey.PrincipalTable)), string.Join(", ", foreignKey.PrincipalColumns.Select(Quote)), foreignKey.CascadeDelete ? " ON DELETE CASCADE" : ""));
            }
            return "CREATE TABLE " + Quote(TableName(Table.Name)) + " (" + string.Join(", ", definitions) + ")";
        }

        /// <summary>
        /// The SQL of a history row, with its values written in.
        /// </summary>
        private string GetSql(DbModificationCommandTree CommandTree)
        {
            using (DbCommand command = SqlCeProviderServices.Instance.CreateCommandDefinition(ProviderManifest, CommandTree).CreateCommand())
            {
                string sql = command.CommandText;
                // The longest names first, so that @p1 does not replace the start of @p10.
                foreach (DbParameter parameter in command.Parameters.Cast<DbParameter>().OrderByDescending(parameter => parameter.ParameterName.Length))
                {
                    sql = sql.Replace(parameter.ParameterName.StartsWith("@") ? parameter.ParameterName : "@" + parameter.ParameterName, Literal(parameter.Value));
                }
                return sql;
            }
        }

        private static string Literal(object Value)
        {
            switch (Value)
            {
                case null:
                case DBNull _:
                    return "NULL";
                case string text:
                    return "'" + text.Replace("'", "''") + "'";
                case byte[] bytes:
                    return "X'" + string.Concat(bytes.Select(value => value.ToString("X2"))) + "'";
                case bool flag:
                    return flag ? "1" : "0";
                default:
                    return Convert.ToString(Value, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>
        /// SQLite has no schemas: "dbo.Users" is the table Users.
        /// </summary>
        private static string TableName(string Name)
        {
            return Name.Substring(Name.LastIndexOf('.') + 1);
        }

        private static string Quote(string Name)
        {
            return "[" + Name + "]";
        }
    }
}
