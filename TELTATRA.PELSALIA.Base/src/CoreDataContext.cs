/*
 * Sets up an Entity Framework 6 context for the core reference data and a set of static helpers
 * that read its tables as ADO.NET DataTables. The connection string and the provider are both
 * chosen from static fields: the SQL Server string, then the SQL Server Compact string, then the
 * application configuration. CoreDataContext can hand out one shared instance, and its Dispose
 * does nothing, so the using blocks in DataContextHandler leave that instance open.
 * DataContextHandler reads tables, views and view maps with raw "select *" queries, picking a
 * SqlClient or SqlServerCe data adapter by the type of the live connection. It also probes a SQL
 * Server instance and database, and EntityInfo resolves an entity's table name.
 */
#pragma warning disable 1591

using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data;
using System.Data.Entity;
using System.Data.Entity.Infrastructure;
using System.Data.SqlClient;
using System.Linq;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Services.Config;

namespace TELTATRA.PELSALIA.Base
{
    /// <summary>
    /// Makes EF6 use the nested CoreContextConfig for this context, so the default connection
    /// factory follows the static connection-string fields.
    /// </summary>
    [DbConfigurationType(typeof(CoreContextConfig))]
    public class CoreDataContext : DbContext
    {
        public const string DEFAULT_DATABASE_NAME = "OBDALIO_CORE.sdf";
        public const string DEFAULT_DATABASE_FOLDERNAME = "Source";

        public DbSet<Distributor> Distributors { get; set; }
        public DbSet<InstallationType> InstallationTypes { get; set; }
        public DbSet<LicenseProduct> LicenseProducts { get; set; }
        public DbSet<LicenseProductString> LicenseProductStrings { get; set; }
        public DbSet<LicenseType> LicenseTypes { get; set; }
        public DbSet<Message> Messages { get; set; }
        public DbSet<MessageString> MessageStrings { get; set; }
        public DbSet<SoftwareProduct> SoftwareProducts { get; set; }
        public DbSet<Country> Countries { get; set; }
        public DbSet<PersonFunctionString> PersonFunctionStrings { get; set; }
        public DbSet<PersonFunction> PersonFunctions { get; set; }
        public DbSet<PersonTypeString> PersonTypeStrings { get; set; }
        public DbSet<PersonType> PersonTypes { get; set; }
        public DbSet<ShippingPaperLayoutString> ShippingPaperLayoutStrings { get; set; }
        public DbSet<ShippingPaperLayout> ShippingPaperLayouts { get; set; }
        public DbSet<TitleString> TitleStrings { get; set; }
        public DbSet<Title> Titles { get; set; }
        public DbSet<Airport> Airports { get; set; }
        public DbSet<City> Cities { get; set; }
        public DbSet<CustomField> CustomFields { get; set; }
        public DbSet<CustomFieldString> CustomFieldStrings { get; set; }
        public DbSet<Language> Languages { get; set; }
        public DbSet<Seaport> Seaports { get; set; }
        public DbSet<TimePeriodUnitString> TimePeriodUnitStrings { get; set; }
        public DbSet<Unit> Units { get; set; }
        public DbSet<UnitString> UnitStrings { get; set; }
        public DbSet<Airline> Airlines { get; set; }
        public DbSet<Class> Classes { get; set; }
        public DbSet<DangerousGoodLabel> DangerousGoodLabels { get; set; }
        public DbSet<DangerousGoodRoad> DangerousGoodsRoad { get; set; }
        public DbSet<DangerousGoodRail> DangerousGoodsRail { get; set; }
        public DbSet<DangerousGoodSea> DangerousGoodsSea { get; set; }
        public DbSet<DangerousGoodAir> DangerousGoodsAir { get; set; }
        public DbSet<ExceptedQuantity> ExceptedQuantities { get; set; }
        public DbSet<Regulations.GhsPictogram> GhsPictograms { get; set; }
        public DbSet<GlossaryItem> GlossaryItems { get; set; }
        public DbSet<Regulations.HazardPhrase> HazardPhrases { get; set; }
        public DbSet<InstructionInWritingRoad> InstructionInWritingsRoad { get; set; }
        public DbSet<PackingInstructionAir> PackingInstructionsAir { get; set; }
        public DbSet<PackageCode> PackageCodes { get; set; }
        public DbSet<PackageCodeString> PackageCodeStrings { get; set; }
        public DbSet<PackageType> PackageTypes { get; set; }
        public DbSet<PackageTypeString> PackageTypeStrings { get; set; }
        public DbSet<Regulations.PrecautionaryPhrase> PrecautionaryPhrases { get; set; }
        public DbSet<HazardSubstance> HazardSubstances { get; set; }
        public DbSet<HazardSubstanceString> HazardSubstanceStrings { get; set; }
        public DbSet<Regulation> Regulations { get; set; }
        public DbSet<SignalWord> SignalWords { get; set; }
        public DbSet<SegregationGroup> SegregationGroups { get; set; }

        /// <summary>
        /// Custom connection strings used ahead of the configured one. A non-null
        /// CustomSqlConnectionString also switches the connection factory to SqlClient in
        /// CoreContextConfig.
        /// </summary>
        public static string CustomSqlConnectionString;
        public static string CustomSqlCeConnectionString;

        /// <summary>
        /// When true, GetInstance caches one context and returns it on every call. When false,
        /// every call builds a new context.
        /// </summary>
        public static bool KeepContextAlive = false;
        public static bool SaveChangesEnabled;
        private static CoreDataContext instance;

        /// <summary>
        /// Connection string precedence is CustomSqlConnectionString, then
        /// CustomSqlCeConnectionString, then the configured CoreDataConnectionString, so setting
        /// the SQL one makes any SqlCe value irrelevant.
        /// </summary>
        public CoreDataContext()
            : base(CustomSqlConnectionString ?? CustomSqlCeConnectionString ?? Configuration<AppConfiguration>.GetInstance().CoreDataConnectionString)
        {
        }

        /// <summary>
        /// Returns the shared cached context only while KeepContextAlive is true. Callers must not
        /// assume two calls return the same object otherwise.
        /// </summary>
        public static CoreDataContext GetInstance()
        {
            if (KeepContextAlive)
            {
                // Lazy creation of the shared context on first request. There is no locking, so
                // concurrent first calls can each build a context.
                if(instance == null)
                {
                    instance = new CoreDataContext();
                }
                return instance;
            }

            // Non-shared path: the caller gets a new context each time.
            return new CoreDataContext();
        }

        /// <summary>
        /// Empty override, so calling Dispose or leaving a using block leaves the context and its
        /// connection usable. Refresh is the one place in this code that disposes the underlying
        /// ObjectContext.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
        }

        /// <summary>
        /// Swaps out the static shared instance, not necessarily the object Refresh is called on.
        /// The cached reference is cleared before disposal, so GetInstance cannot return the
        /// disposed context. A replacement is cached only when KeepContextAlive is true; otherwise
        /// the context built at the end is simply dropped.
        /// </summary>
        public void Refresh()
        {
            var current = instance;
            instance = null;
            (current as IObjectContextAdapter)?.ObjectContext.Dispose();

            // Forces a full collection and waits for finalizers after disposing the old context,
            // before the new one is created.
            GC.Collect();
            GC.WaitForPendingFinalizers();

            GetInstance();
        }

        /// <summary>
        /// Each mapping declares a required reference to a string entity through an explicit
        /// foreign-key property, with no inverse collection. Cascade delete is switched off, so
        /// deleting a referenced row is refused while owners still point at it, rather than
        /// removing the owners.
        /// </summary>
        protected override void OnModelCreating(DbModelBuilder modelBuilder)
        {
            modelBuilder.Entity<Message>().HasRequired(e => e.Caption).WithMany().HasForeignKey(e => e.CaptionId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Message>().HasRequired(e => e.Text).WithMany().HasForeignKey(e => e.TextId).WillCascadeOnDelete(false);
            modelBuilder.Entity<ShippingPaperLayout>().HasRequired(e => e.Name).WithMany().HasForeignKey(e => e.NameStringId).WillCascadeOnDelete(false);
            modelBuilder.Entity<ShippingPaperLayout>().HasRequired(e => e.Description).WithMany().HasForeignKey(e => e.DescriptionStringId).WillCascadeOnDelete(false);
            modelBuilder.Entity<ShippingPaperLayout>().HasRequired(e => e.DefaultTitle).WithMany().HasForeignKey(e => e.DefaultTitleStringId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Title>().HasRequired(e => e.Name).WithMany().HasForeignKey(e => e.NameId).WillCascadeOnDelete(false);
            modelBuilder.Entity<Title>().HasRequired(e => e.Letter).WithMany().HasForeignKey(e => e.LetterId).WillCascadeOnDelete(false);
            modelBuilder.Entity<PackageCode>().HasRequired(e => e.Material).WithMany().HasForeignKey(e => e.MaterialId).WillCascadeOnDelete(false);
            modelBuilder.Entity<PackageCode>().HasRequired(e => e.Category).WithMany().HasForeignKey(e => e.CategoryId).WillCascadeOnDelete(false);
            modelBuilder.Entity<PackageType>().HasRequired(e => e.NameSingular).WithMany().HasForeignKey(e => e.NameSingularId).WillCascadeOnDelete(false);
            modelBuilder.Entity<PackageType>().HasRequired(e => e.NamePlural).WithMany().HasForeignKey(e => e.NamePluralId).WillCascadeOnDelete(false);
            modelBuilder.Entity<PackageType>().HasRequired(e => e.EmptyExpression).WithMany().HasForeignKey(e => e.EmptyExpressionId).WillCascadeOnDelete(false);
        }

        /// <summary>
        /// EF6 builds this configuration once per application domain. CustomSqlConnectionString
        /// must therefore be set before the context type is first used for the SqlClient factory to
        /// be chosen; otherwise the SQL Server Compact 4.0 factory is set.
        /// </summary>
        public class CoreContextConfig : DbConfiguration
        {
            public CoreContextConfig()
            {
                if (CustomSqlConnectionString != null)
                {
                    SetDefaultConnectionFactory(new SqlConnectionFactory("System.Data.SqlClient"));
                }
                else
                {
                    SetDefaultConnectionFactory(new SqlCeConnectionFactory("System.Data.SqlServerCe.4.0"));
                }
            }
        }
    }

    public class DataContextHandler
    {
        public static string GetClientDatabaseName()
        {
            return ClientDataContext.DATABASE_NAME;
        }

        public static string GetCoreDataContextName()
        {
            return (typeof(CoreDataContext)).Name;
        }

        public static string GetClientDataContextName()
        {
            return (typeof(ClientDataContext)).Name;
        }

        public static void InitializeCoreData()
        {
            var db = CoreDataContext.GetInstance();
        }

        public static void InitializeClientData()
        {
            var db = ClientDataContext.GetInstance();
        }

        /// <summary>
        /// Builds a filtered copy in two reads. The first read supplies a table with the right
        /// schema, which is then emptied. The second, separate read is searched with the
        /// DataTable.Select expression, and the matching rows are imported into the emptied table.
        /// </summary>
        public DataTable GetFilteredCoreDataTable(string TableName, string Filter)
        {
            DataTable Table = GetCoreDataTable(TableName);

            Table.Clear();

            DataRow[] Selected = GetCoreDataTable(TableName).Select(Filter);

            foreach (var Selection in Selected)
            {
                Table.ImportRow(Selection);
            }

            return Table;
        }

        /// <summary>
        /// Brackets each dot-separated part and doubles any closing bracket inside it. For example,
        /// "dbo.Country" becomes "[dbo].[Country]" and "a]b" becomes "[a]]b]".
        /// </summary>
        private static string QuoteTableName(string TableName)
        {
            return string.Join(".", TableName.Split('.').Select(Part => "[" + Part.Replace("]", "]]") + "]"));
        }

        /// <summary>
        /// Reads a whole table into a new DataSet through the provider that matches the context's
        /// connection type. If the connection is neither SqlConnection nor SqlCeConnection, nothing
        /// is filled and reading Tables[0] throws.
        /// </summary>
        public static DataTable GetCoreDataTable(string TableName)
        {
            DataSet dataSet = new DataSet();
            // Disposing here does nothing because of the empty Dispose override, so a shared
            // instance stays usable after this block.
            using (CoreDataContext dataContext = CoreDataContext.GetInstance())
            {
                if (dataContext.Database.Connection is SqlConnection)
                {
                    SqlDataAdapter Adapter = new SqlDataAdapter((dataContext.Database.Connection as SqlConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName);
            
                    // Fill opens the connection if it is closed and restores the previous state
                    // afterwards, so no explicit Open is needed.
                    Adapter.Fill(dataSet);
                }
                else if (dataContext.Database.Connection is System.Data.SqlServerCe.SqlCeConnection)
                {
                    System.Data.SqlServerCe.SqlCeDataAdapter Adapter = new System.Data.SqlServerCe.SqlCeDataAdapter((dataContext.Database.Connection as System.Data.SqlServerCe.SqlCeConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName);
                    Adapter.SelectCommand.Connection.ConnectionString = dataContext.Database.Connection.ConnectionString;

                    Adapter.Fill(dataSet);
                }
            }
            return dataSet.Tables[0];
        }

        /// <summary>
        /// Same read as GetCoreDataTable, but "_VIEW" is appended before quoting. For example,
        /// "dbo.Country" queries "[dbo].[Country_VIEW]". The result is wrapped in a DataView over
        /// the filled table.
        /// </summary>
        public static DataView GetCoreDataTableView(string TableName)
        {
            DataSet dataSet = new DataSet();
            using (CoreDataContext dataContext = CoreDataContext.GetInstance())
            {
                if (dataContext.Database.Connection is SqlConnection)
                {
                    SqlDataAdapter Adapter = new SqlDataAdapter((dataContext.Database.Connection as SqlConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName + "_VIEW");

                    Adapter.Fill(dataSet);
                }
                else if (dataContext.Database.Connection is System.Data.SqlServerCe.SqlCeConnection)
                {
                    System.Data.SqlServerCe.SqlCeDataAdapter Adapter = new System.Data.SqlServerCe.SqlCeDataAdapter((dataContext.Database.Connection as System.Data.SqlServerCe.SqlCeConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName + "_VIEW");
                    Adapter.SelectCommand.Connection.ConnectionString = dataContext.Database.Connection.ConnectionString;

                    Adapter.Fill(dataSet);
                }
            }
            return new DataView(dataSet.Tables[0]);
        }

        /// <summary>
        /// Same read again with the suffix "_VIEW_MAP", so "Country" queries "[Country_VIEW_MAP]".
        /// It returns the raw DataTable, not a view.
        /// </summary>
        public static DataTable GetCoreDataTableViewMap(string TableName)
        {
            DataSet dataSet = new DataSet();
            using (CoreDataContext dataContext = CoreDataContext.GetInstance())
            {
                if (dataContext.Database.Connection is SqlConnection)
                {
                    SqlDataAdapter Adapter = new SqlDataAdapter((dataContext.Database.Connection as SqlConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName + "_VIEW_MAP");

                    Adapter.Fill(dataSet);
                }
                else if (dataContext.Database.Connection is System.Data.SqlServerCe.SqlCeConnection)
                {
                    System.Data.SqlServerCe.SqlCeDataAdapter Adapter = new System.Data.SqlServerCe.SqlCeDataAdapter((dataContext.Database.Connection as System.Data.SqlServerCe.SqlCeConnection).CreateCommand());
                    Adapter.SelectCommand.CommandText = "select * from " + QuoteTableName(TableName + "_VIEW_MAP");
                    Adapter.SelectCommand.Connection.ConnectionString = dataContext.Database.Connection.ConnectionString;

                    Adapter.Fill(dataSet);
                }
            }
            return dataSet.Tables[0];
        }

        /// <summary>
        /// Returns true only if Open succeeds and leaves the connection in the Open state. Only
        /// SqlException is caught, so other failures, including a malformed string rejected by the
        /// SqlConnection constructor outside the try, propagate to the caller.
        /// </summary>
        public static bool SqlServerIsUpAndRunning(string SqlConnectionString)
        {
            bool IsUpAndRunning = true;

            SqlConnection Connection = new SqlConnection(SqlConnectionString);

            try
            {
                Connection.Open();
                IsUpAndRunning = Connection.State == ConnectionState.Open;
            }
            catch (SqlException)
            {
                IsUpAndRunning = false;
            }
            finally
            {
                // Runs on both success and failure, so the probe connection is always closed and
                // disposed.
                DisposeSqlConnection(Connection);
            }

            return IsUpAndRunning;
        }

        /// <summary>
        /// Looks up the connection string's Initial Catalog in sys.databases over a connection
        /// built from that same string.
        /// </summary>
        public static bool SqlDatabaseExists(string SqlConnectionString)
        {
            bool exists = false;

            // attempt to connect to the database
            SqlConnectionStringBuilder connectionStringBuilder = new SqlConnectionStringBuilder(SqlConnectionString);

            SqlConnection connection = new SqlConnection(SqlConnectionString);
            SqlCommand command =
                new SqlCommand(@"SELECT database_id FROM sys.databases WHERE Name = @name", connection);
            // The database name is passed as a parameter rather than spliced into the SQL text.
            command.Parameters.AddWithValue("@name", connectionStringBuilder.InitialCatalog);

            try
            {
                connection.Open();
                // When no row matches, ExecuteScalar returns null and the int cast throws. That
                // exception, like a failed Open, is caught below and yields false.
                int res = (int)command.ExecuteScalar();
                DisposeSqlConnection(connection);

                // Database ids in sys.databases are positive, so any returned id counts as
                // existing.
                exists = res > 0;
            }
            catch (Exception)
            {
                exists = false;
            }

            return exists;
        }

        /// <summary>
        /// Accepts null. It closes an open connection before disposing it and disposes connections
        /// in any other state directly.
        /// </summary>
        public static void DisposeSqlConnection(SqlConnection SqlConnection)
        {
            if (SqlConnection != null)
            {
                if (SqlConnection.State == ConnectionState.Open)
                {
                    SqlConnection.Close();
                }

                SqlConnection.Dispose();
            }
        }
    }

    public class EntityInfo
    {
        /// <summary>
        /// Uses the name given in a [Table] attribute when the type has one, and the CLR type name
        /// otherwise. For example, a type marked [Table("COUNTRIES")] gives "COUNTRIES", and an
        /// unmarked Country gives "Country".
        /// </summary>
        public static string GetDataTableName(Type EntityType)
        {
            Attribute TableAttribute = Attribute.GetCustomAttribute(EntityType,
                    typeof(TableAttribute));

            if (TableAttribute != null)
            {
                return (TableAttribute as TableAttribute).Name;
            }
            else
                return EntityType.Name;
        }
    }
}

#pragma warning restore 1591
