using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Xml;
using TELTATRA.PELSALIA.App.Security;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.Data;

namespace TELTATRA.PELSALIA.Base.IO
{
    /// <summary>
    /// Every member is static, so all callers in the process share one DataSet, one license, one
    /// configuration document and one record of the last loaded user; a load made for one caller
    /// changes what the next caller sees.
    /// </summary>
    public class SimplyShippingIO
    {
        /// <summary>
        /// Read from InstallFolderPath in Initialize; GetConfigurationValue then looks up
        /// appSettings "add" entries in it by key for the license, the owner IDs, print and
        /// quantity options.
        /// </summary>
        private const string SIMPLYSHIPPING_CONFIG_FILENAME = "SimplyShipping.exe.config";

        /// <summary>
        /// Relative folder appended to InstallFolderPath for shared tables, for example
        /// InstallFolderPath + "\files\default\ARTICLE_LIST" + FileHandler.DATAFILE_TYPE_EXTERNAL.
        /// </summary>
        private const string DEFAULT_FILES_DIRECTORYPATH = "\\files\\default";
        private const string USER_FILES_ROOT_DIRECTORYPATH = "\\users";

        /// <summary>
        /// Each table name is also the base name of its CSV file; per-user copies are keyed in the
        /// DataSet as LOGIN_TABLENAME through GetTableName, while file names stay unprefixed inside
        /// the user's folder.
        /// </summary>
        private const string USER_TABLENAME = "USER";
        private const string ADDRESS_TABLENAME = "ADRESS";
        private const string CONTACT_TABLENAME = "CONTACT";
        private const string ARTICLE_TABLENAME = "ARTICLE_LIST";
        private const string ARTICLE_PATTERN_TABLENAME = "ARTICLE_LIST_PATTERN";
        private const string ARTICLE_SET_TABLENAME = "ARTICLE_SET";
        private const string TRANSPORTATION_RULE_TABLENAME = "TRANSPORTATION_RULE";
        private const string SHIPPING_PAPER_TABLENAME = "SHIPPING_PAPER";
        private const string SHIPPING_PAPER_ITEM_TABLENAME = "SHIPPING_PAPER_ITEM";
        private const string TEMPLATE_TEXT_TABLENAME = "TEMPLATE_TEXT";
        /// <summary>
        /// Used by GetShippingPaperItem for single to all-packed-in-one items whose row has no UN
        /// code and whose packaging type is unset and not alternative; both the code and its
        /// package type's names are then filled in.
        /// </summary>
        private const string DEFAULT_PACKAGING_UNCODE = "4G";
        /// <summary>
        /// In a non-server edition ImportData loads the folder of the user with this login only;
        /// every other user's paper table must already be present or the import reads a missing
        /// table.
        /// </summary>
        private const string CLIENT_DEFAULT_USERNAME = "Admin";
        /// <summary>
        /// Sentinel for "no flashpoint": a stored flashpoint of zero is turned into this value on
        /// article reads, GetFlashpoint returns it for an empty cell, and an item counts as having
        /// no flashpoint when its value is at or below it.
        /// </summary>
        private const decimal NO_FLASHPOINT_VALUE = -274m;
        /// <summary>
        /// Joins the per-language variants of one text in a single CSV cell; reads split on it for
        /// SetFromArray or GetCurrentCultureFromArray, and writes rebuild the cell with
        /// GetString(LANGUAGE_STRING_DELIMITER).
        /// </summary>
        private const char LANGUAGE_STRING_DELIMITER = '|';
        /// <summary>
        /// Custom format for culture-independent decimal text with no trailing zeros and up to 15
        /// decimal places; for example 1.500m is written as "1.5" and 2m as "2", which the
        /// invariant parsing in GetArticle reads back unchanged.
        /// </summary>
        private static readonly string DecimalToStringFormat = "0.###############";

        /// <summary>
        /// Stays empty until Initialize loads it; before that DocumentElement is null, so
        /// GetConfigurationValue returns null for every key.
        /// </summary>
        private static XmlDocument simplyShippingConfigFile = new XmlDocument();
        /// <summary>
        /// Holds shared tables under their base names and user tables under LOGIN_ prefixed names;
        /// CleanAndAddTable replaces a table of the same name on each load.
        /// </summary>
        private static DataSet simplyShippingDataSet = new DataSet();
        /// <summary>
        /// Compared by login in CheckAndImportCsvDataIfRequired to skip reloading; null means only
        /// the shared tables were loaded last.
        /// </summary>
        private static User currentUserLoaded = null;
        /// <summary>
        /// Set from SP_CARRIER in GetShippingPaper and from the layout in SetShippingPaper;
        /// GetShippingPaperItem and ImportData read it afterwards, so item handling relies on the
        /// paper having been loaded or saved first.
        /// </summary>
        private static TransportMode transportMode = TransportMode.Road;
        /// <summary>
        /// Filled by ImportLicense during Initialize and handed to the License singleton only when
        /// ApplyLicense is called.
        /// </summary>
        private static License license = new License();

        /// <summary>
        /// Signature of the progress event: the 1-based index of the paper just saved and the
        /// overall percentage across all users.
        /// </summary>
        public delegate void ImportProgressStateChanged(int CurrentShippingPaper, decimal ProgressStateInPercent);
        /// <summary>
        /// Signature of the per-user event: the 1-based user index, that user's count of papers to
        /// import and the login.
        /// </summary>
        public delegate void ImportUserStateChanged(int CurrentUser, int CountOfShippingPapers, string CurrentUserName);

        /// <summary>
        /// Initialize overwrites this with its argument; shared tables are read from and exported
        /// to paths under it.
        /// </summary>
        public static string InstallFolderPath { get; set; } = AppDomain.CurrentDomain.BaseDirectory;

        /// <summary>
        /// Initialize does not touch this, so it keeps the application base directory unless a
        /// caller assigns it; user folders and the non-initial default shipping tables are resolved
        /// from it.
        /// </summary>
        public static string UserFolderPath { get; set; } = AppDomain.CurrentDomain.BaseDirectory;

        /// <summary>
        /// Set by Initialize; ImportData stores the owner address and contact on it, ImportUser
        /// takes its ID for new users, and GetShippingPaper copies its ID to each paper.
        /// </summary>
        public static Client.Client Client { get; set; } = null;

        /// <summary>
        /// While true, a shared load also reads the user, article, article set, transportation rule
        /// and contact files, and ImportUser may reuse user entity 1; when false, a shared load
        /// reads addresses plus the three shipping-paper files from UserFolderPath under unprefixed
        /// names.
        /// </summary>
        public static bool InitialImport { get; set; } = true;

        /// <summary>
        /// Set true only at the end of ImportLicense for non-demo licenses and false when
        /// Initialize fails; a demo license returns before it is set, so it keeps its previous
        /// value.
        /// </summary>
        public static bool IsValidLicense { get; private set; }

        /// <summary>
        /// In server editions the count of USER rows with USERROLE_ID_FK &gt; 2 that are not
        /// flagged deleted; otherwise always 1.
        /// </summary>
        public static int CountOfUsers { get; private set; }

        /// <summary>
        /// One slot per transport mode, indexed by (int)transportMode; ImportData fills a slot with
        /// the entity ID of the paper it saved for that mode when importing only the latest papers.
        /// </summary>
        public static int[] LastSelectedShippingPaper { get; private set; } = new int[4];

        public static event ImportUserStateChanged OnImportUserStateChanged;

        public static event ImportProgressStateChanged OnImportProgressStateChanged;

        /// <summary>
        /// Reloads when the requested login differs from the last loaded one, and always when User
        /// is null: with currentUserLoaded "u1", a call with null reloads the shared tables and
        /// sets currentUserLoaded to null, and a second call with null reloads again. A call with
        /// the same non-null login does nothing, so rows already in memory, including ones flagged
        /// deleted since, stay as they are.
        /// </summary>
        private static void CheckAndImportCsvDataIfRequired(User User)
        {
            if ((currentUserLoaded?.Login ?? string.Empty) != (User?.Login ?? string.Empty) || User == null)
            {
                // With non-persisted entities every table is dropped first, so only the shared
                // tables and the requested user's tables remain; with persisted entities other
                // users' tables stay and same-named tables are replaced by CleanAndAddTable.
                if (IsClientEntityTransient())
                    simplyShippingDataSet.Tables.Clear();

                // The shared tables are read from disk on every reload, which keeps memory in step
                // with the files because each setter exports its table right after changing it.
                ImportCsvData(DEFAULT_FILES_DIRECTORYPATH, string.Empty);
                if (User != null)
                    ImportCsvData(USER_FILES_ROOT_DIRECTORYPATH + "\\" + User.Login, User.Login);
                // Set only after both loads finished; if a load throws, the previous user stays
                // recorded and the next call tries again.
                currentUserLoaded = User;
            }
        }

        /// <summary>
        /// The order matters: the configuration must be loaded before ImportLicense reads keys from
        /// it, and the license before the user count, which depends on the edition. Shared tables
        /// are loaded directly here, so currentUserLoaded stays null and the first accessor call
        /// reloads them again.
        /// </summary>
        public static void Initialize(Client.Client Client, string InstallFolderPath)
        {
            SimplyShippingIO.Client = Client;
            SimplyShippingIO.InstallFolderPath = InstallFolderPath;

            try
            {
                // Path built by plain concatenation, so InstallFolderPath is expected without a
                // trailing backslash.
                simplyShippingConfigFile.Load(InstallFolderPath + "\\" + SIMPLYSHIPPING_CONFIG_FILENAME);

                ImportLicense();

                ImportCsvData(DEFAULT_FILES_DIRECTORYPATH, string.Empty);

                if (license.IsServerVersion())
                    CountOfUsers = simplyShippingDataSet.Tables[USER_TABLENAME].Select("USERROLE_ID_FK > 2 AND USER_DELETED = 'false'").Count();
                else
                    CountOfUsers = 1;
            }
            catch (Exception e)
            {
                // Any failure here, including a configuration that cannot be read or an unparsable
                // activation date, leaves the license marked invalid before the exception is
                // rethrown with the original message.
                IsValidLicense = false;
                throw new SimplyShippingImportException(e.Message);
            }
        }

        /// <summary>
        /// Reads the license type first because every later step depends on it; a demo type returns
        /// at once, leaving trial state, user limit, login requirement and dates as the License
        /// object had them.
        /// </summary>
        private static void ImportLicense()
        {
            license.LicenseType = GetConfigurationValue("LicenseType");

            if (license.IsLicenseTypeDemo())
                return;

            license.TrialEnabled = false;

            int licenseServerEditionMaxUser;
            // The user limit is applied only when the configured value parses and the type is a
            // server edition; otherwise MaximumCountOfUsers keeps its previous value.
            if (int.TryParse(GetConfigurationValue("LicenseServerEditionMaxUser"), out licenseServerEditionMaxUser) && license.IsServerVersion())
                license.MaximumCountOfUsers = licenseServerEditionMaxUser;

            bool noUserAccountNecessary;
            // The configuration states whether login can be skipped, so the stored flag is its
            // inverse: "true" gives ServerInstallationLogin = false, and an unparsable value
            // leaves the flag unchanged.
            if (bool.TryParse(GetConfigurationValue("ServerEditionWithoutLogin"), out noUserAccountNecessary))
                license.ServerInstallationLogin = !noUserAccountNecessary;

            DateTime licenseActivationDate;
            // The date is parsed with the current culture; a missing or unparsable value throws,
            // which Initialize turns into an invalid license.
            if (DateTime.TryParse(GetConfigurationValue("LicenseActivationDate"), out licenseActivationDate))
                license.ActivationDate = licenseActivationDate;
            else
                throw new SimplyShippingImportException("Could not parse license activation date!");

            // Ultimate licenses run for 12 months, every other non-demo type for 36.
            if (license.IsLicenseTypeUltimate())
                license.PeriodTimeInMonths = 12;
            else
                license.PeriodTimeInMonths = 36;

            IsValidLicense = true;
        }

        /// <summary>
        /// Loads one folder's tables into the DataSet. The address table is always read, from
        /// InstallFolderPath when Username is empty and from UserFolderPath otherwise. A shared
        /// load with InitialImport set also reads each optional shared file that exists; any other
        /// load reads the shipping paper, item and template text files from UserFolderPath, under
        /// the login prefix when Username is given.
        /// </summary>
        private static void ImportCsvData(string DirectoryPath, string Username)
        {
            CleanAndAddTable(FileHandler.LoadTableFromCsvFile(((string.IsNullOrEmpty(Username) ? InstallFolderPath : UserFolderPath)) + DirectoryPath + "\\" + ADDRESS_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(ADDRESS_TABLENAME, Username)), "ADRESS_ID");

            if (string.IsNullOrEmpty(Username) && InitialImport)
            {
                // The optional shared files are checked for existence first, so a missing file
                // leaves the table out of the DataSet (or keeps an earlier copy) instead of
                // failing the load.
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + USER_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + USER_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(USER_TABLENAME, Username)), "USER_ID");
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(ARTICLE_TABLENAME, Username)), "AL_ID");
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_PATTERN_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_PATTERN_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(ARTICLE_PATTERN_TABLENAME, Username)), "ARTICLE_ID");
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_SET_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + ARTICLE_SET_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(ARTICLE_SET_TABLENAME, Username)), "AL_ID");
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + TRANSPORTATION_RULE_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + TRANSPORTATION_RULE_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(TRANSPORTATION_RULE_TABLENAME, Username)), "TRANSPORTATION_RULE_ID");
                if (System.IO.File.Exists(InstallFolderPath + DirectoryPath + "\\" + CONTACT_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL))
                    CleanAndAddTable(FileHandler.LoadTableFromCsvFile(InstallFolderPath + DirectoryPath + "\\" + CONTACT_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(CONTACT_TABLENAME, Username)), "CONTACT_ID");
            }
            else
            {
                CleanAndAddTable(FileHandler.LoadTableFromCsvFile(UserFolderPath + DirectoryPath + "\\" + SHIPPING_PAPER_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(SHIPPING_PAPER_TABLENAME, Username)), "SP_ID");
                CleanAndAddTable(FileHandler.LoadTableFromCsvFile(UserFolderPath + DirectoryPath + "\\" + SHIPPING_PAPER_ITEM_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, Username)), "SPI_ID");
                CleanAndAddTable(FileHandler.LoadTableFromCsvFile(UserFolderPath + DirectoryPath + "\\" + TEMPLATE_TEXT_TABLENAME + FileHandler.DATAFILE_TYPE_EXTERNAL, GetTableName(TEMPLATE_TEXT_TABLENAME, Username)), "TEMPLATE_TEXT_ID");
            }
        }

        /// <summary>
        /// Gives the loaded table its primary key so Rows.Find works by ID, then drops soft-deleted
        /// rows when the last column is a _DELETED flag, and finally puts the table into the
        /// DataSet. Every table is expected to keep its ID in the first column and its deleted flag
        /// in the last, which AddNewRow also relies on. A null table is ignored.
        /// </summary>
        private static void CleanAndAddTable(DataTable DataTable, string PrimaryKeyColumnName)
        {
            if (DataTable == null)
                return;

            DataTable.PrimaryKey = new DataColumn[] { DataTable.Columns[PrimaryKeyColumnName] };
            // A table without rows or without a trailing _DELETED column is added as loaded.
            if (DataTable.Columns[DataTable.Columns.Count - 1].ColumnName.EndsWith("_DELETED") && DataTable.Rows.Count > 0)
            {
                var tableName = DataTable.TableName;
                // An empty flag counts as false; other text must be "true" or "false" in any case,
                // or bool.Parse throws. For flags "True", "" and "false" the second and third rows
                // are kept.
                var rowCollection = DataTable.AsEnumerable().Where(item => !bool.Parse(!string.IsNullOrEmpty(item[DataTable.Columns.Count - 1].ToString()) ? item[DataTable.Columns.Count - 1].ToString() : "false"));
                // CopyToDataTable throws on an empty sequence, so a table with every row deleted
                // is cleared instead, keeping its columns.
                if (rowCollection.Count() > 0)
                    DataTable = rowCollection.CopyToDataTable();
                else
                    DataTable.Clear();
                // CopyToDataTable returns a new table without name or key, so both are set again;
                // since exports write this filtered table, flagged rows are left out of the file
                // the next time the table is saved.
                DataTable.TableName = tableName;
                DataTable.PrimaryKey = new DataColumn[] { DataTable.Columns[PrimaryKeyColumnName] };
            }
            // A table kept from an earlier load (client entities persisted) gives way to the new one.
            if (simplyShippingDataSet.Tables.Contains(DataTable.TableName))
                simplyShippingDataSet.Tables.Remove(DataTable.TableName);
            simplyShippingDataSet.Tables.Add(DataTable);
        }

        /// <summary>
        /// UserId is a 1-based row position, not a USER_ID value; the row is removed from memory
        /// only, and a position outside 1..row count is ignored.
        /// </summary>
        public static void RemoveUserForImport(int UserId)
        {
            if (UserId > 0 && UserId <= simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Count)
                simplyShippingDataSet.Tables[USER_TABLENAME].Rows.RemoveAt(UserId - 1);
        }

        /// <summary>
        /// Must follow Initialize, because it hands over the license that ImportLicense filled;
        /// activation happens only while the days left are zero or more, so a license on its last
        /// day is still activated.
        /// </summary>
        public static void ApplyLicense()
        {
            License.SetLicense(license);
            if (license.DaysLeftToLicenseRenewal() >= 0d)
                License.GetInstance().ActivateLicense();
        }

        /// <summary>
        /// Copies the CSV data into the entity store. Owner address and contact come from the
        /// shared tables by IDs in the configuration, users are written by ImportUser, and then
        /// each non-admin user's live shipping papers that have at least one live item are built
        /// with GetShippingPaper and saved one by one. With OnlyImportLastShippingPaper set, only
        /// the newest paper per carrier is taken.
        /// </summary>
        public static void ImportData(bool OnlyImportLastShippingPaper)
        {
            var isServer = license.IsServerVersion();
            // The ID overload without a user name reads the shared ADRESS table; int.Parse throws
            // when the configuration value is missing or not a number.
            Client.OwnerAdress = GetAddress(int.Parse(GetConfigurationValue("OwnerAdressId")));
            // This call resolves to the private overload with an empty user name, so the contact
            // comes from the shared CONTACT table.
            Client.ContactPerson = GetPerson(int.Parse(GetConfigurationValue("OwnerContactId")));

            ImportUser();

            // The list comes from the entity store after ImportUser, so it holds the users just
            // imported plus any already there.
            var users = EntityObject<User>.GetList().Where(user => !user.IsAdmin).ToList();
            var userNumber = 0;
            foreach (var user in users)
            {
                // Server editions load every user's folder; otherwise only the folder of the
                // default login is loaded here, and other users rely on a paper table already
                // present in memory.
                if ((isServer || (!isServer && user.Login == CLIENT_DEFAULT_USERNAME)))
                    ImportCsvData(USER_FILES_ROOT_DIRECTORYPATH + "\\" + user.Login, user.Login);

                var dataView = new DataView(simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, user.Login)]);
                // The filter is a text comparison, case-insensitive for a DataView by default, so
                // rows whose flag is empty are left out here although CleanAndAddTable treats
                // empty as false.
                dataView.RowFilter = "SP_DELETED = 'false'";

                DataRowCollection shippingPaperDataRows;
                if (OnlyImportLastShippingPaper)
                {
                    var rowFilter = dataView.RowFilter;
                    var sqlWhereCondition = string.Empty;
                    // Rows are sorted newest first, so the first row left by each carrier filter
                    // is the latest paper for that carrier. Each latest SP_ID is added to an OR
                    // list. For example, Road 12 and Sea 40 give "SP_ID = 12 OR SP_ID = 40", and
                    // that list then replaces the whole filter. An empty list keeps no row.
                    dataView.Sort = "SP_SHIPPING_DATE DESC";
                    foreach (RegulationType regulationType in Enum.GetValues(typeof(RegulationType)))
                    {
                        // The saved base filter is reused each round, so carrier conditions
                        // replace each other instead of piling up.
                        dataView.RowFilter = rowFilter + " AND SP_CARRIER = '" + regulationType.ToString("F") + "'";
                        if (!string.IsNullOrEmpty(sqlWhereCondition) && dataView.Count > 0)
                            sqlWhereCondition += " OR ";
                        if (dataView.ToTable().Rows.Count > 0)
                            sqlWhereCondition += "SP_ID = " + dataView.ToTable().Rows[0]["SP_ID"].ToString();
                    }
                    dataView.RowFilter = string.IsNullOrEmpty(sqlWhereCondition) ? "false" : sqlWhereCondition;
                }
                // ToTable copies the rows, so they survive the table reloads that
                // GetShippingPaper's CheckAndImportCsvDataIfRequired call can trigger while they
                // are processed.
                shippingPaperDataRows = dataView.ToTable().Rows;

                // Raised once per user before that user's papers, with the count of candidate
                // papers including those skipped for having no items.
                OnImportUserStateChanged?.Invoke(userNumber + 1, shippingPaperDataRows.Count, user.Login);

                for (var i = 0; i < shippingPaperDataRows.Count; ++i)
                {
                    // Papers without live items are skipped and raise no progress event, so the
                    // next event's percentage jumps past them.
                    if (GetFilteredShippingPaperItemTable(int.Parse(shippingPaperDataRows[i]["SP_ID"].ToString()), user).Rows.Count > 0)
                    {
                        try
                        {
                            // Each paper is saved in its own context, so papers saved before a
                            // failing one stay in the store.
                            using (var dataContext = new ClientDataContext())
                            {
                                var shippingPaper = GetShippingPaper(shippingPaperDataRows[i], user);
                                // Dispatch on the concrete paper type; anything that is not road,
                                // rail or sea goes to the air set.
                                if (shippingPaper is ShippingPaperRoad)
                                    dataContext.ShippingPapersRoad.Add(shippingPaper as ShippingPaperRoad);
                                else if (shippingPaper is ShippingPaperRail)
                                    dataContext.ShippingPapersRail.Add(shippingPaper as ShippingPaperRail);
                                else if (shippingPaper is ShippingPaperSea)
                                    dataContext.ShippingPapersSea.Add(shippingPaper as ShippingPaperSea);
                                else
                                    dataContext.ShippingPapersAir.Add(shippingPaper as ShippingPaperAir);

                                dataContext.SaveChanges();

                                // GetShippingPaper set transportMode from this paper's carrier, so
                                // the slot matches it; the ID is read after SaveChanges, once the
                                // store has assigned it.
                                if (OnlyImportLastShippingPaper)
                                    LastSelectedShippingPaper[(int)transportMode] = shippingPaper.ID;
                            }

                            // Each user gets an equal share of 100 percent, and the share is split
                            // over that user's papers. With 4 users, the second user (userNumber
                            // 1) and paper 3 of 5: 100/4*1 + 100/4*(3/5) = 25 + 15 = 40 percent.
                            OnImportProgressStateChanged?.Invoke(i + 1, (decimal)100 / ((decimal)users.Count) * ((decimal)userNumber) + (((decimal)100 / ((decimal)users.Count)) * (((decimal)i + 1) / ((decimal)shippingPaperDataRows.Count))));
                        }
                        catch(Exception e)
                        {
                            // The context is disposed before this runs; the message names the CSV
                            // SP_ID, not the entity ID.
                            throw new SimplyShippingImportException(string.Format("Import ShippingPaper ID {0}: {1}", shippingPaperDataRows[i]["SP_ID"], e.Message));
                        }
                    }
                }

                ++userNumber;
            }
        }

        /// <summary>
        /// Prunes the in-memory USER table by edition, then writes each remaining row to the entity
        /// store as a user of the current client. Server editions drop rows flagged deleted; other
        /// editions keep only the first row. Nothing is exported here, so the files keep all rows.
        /// </summary>
        private static void ImportUser()
        {
            if (license.IsServerVersion())
            {
                // Walks from the last position down to 1 because RemoveUserForImport removes by
                // position; removing from the end leaves the positions still to be visited
                // unchanged.
                for (var i = simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Count; i >= 1; --i)
                    if (bool.Parse(simplyShippingDataSet.Tables[USER_TABLENAME].Rows[i-1]["USER_DELETED"]?.ToString() ?? "true"))
                        RemoveUserForImport(i);
            }
            else
            {
                // The loop stops at 2, so the first row stays as the single user; with 3 rows,
                // positions 3 and 2 are removed.
                for (var i = simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Count; i > 1; --i)
                    RemoveUserForImport(i);
            }

            foreach (DataRow userDataRow in simplyShippingDataSet.Tables[USER_TABLENAME].Rows)
            {
                User user;
                // On the first import, when the store holds exactly one user whose login is still
                // empty and this row is an admin, that existing user 1 is filled instead of adding
                // a second admin.
                if (InitialImport && ClientDataContext.GetInstance().Users.Count() == 1 && bool.Parse(userDataRow["USER_IS_ADMIN"]?.ToString() ?? "false") && string.IsNullOrEmpty(EntityObject<User>.Get(1).Login))
                    user = EntityObject<User>.Get(1);
                else
                    user = EntityObject<User>.GetNew();

                user.ClientId = Client.ID;
                user.Login = userDataRow["USER_LOGIN"].ToString();
                user.Password = userDataRow["USER_PASSWORD"].ToString();
                user.IsAdmin = bool.Parse(userDataRow["USER_IS_ADMIN"]?.ToString() ?? "false");
                user.Save();
            }
        }

        private static void ExportCsvData(string Tablename, string Username)
        {
            if (string.IsNullOrEmpty(Username))
                FileHandler.SaveTableToCsvFile(InstallFolderPath + DEFAULT_FILES_DIRECTORYPATH + "\\" + Tablename + FileHandler.DATAFILE_TYPE_EXTERNAL, simplyShippingDataSet.Tables[Tablename]);
            else
                FileHandler.SaveTableToCsvFile(UserFolderPath + USER_FILES_ROOT_DIRECTORYPATH + "\\" + Username + "\\" + Tablename + FileHandler.DATAFILE_TYPE_EXTERNAL, simplyShippingDataSet.Tables[GetTableName(Tablename, Username)]);
        }

        /// <summary>
        /// Builds the list entry from GetUser, so the same row rules apply; Forename, Name and
        /// CompanyName are left empty, and the filter text is the lower-cased login plus any person
        /// names on the user.
        /// </summary>
        public static UserListEntry GetUserListEntry(int UserId)
        {
            CheckAndImportCsvDataIfRequired(null);

            var user = GetUser(UserId);
            return new UserListEntry()
            {
                ID = user.ID,
                Filter = (user.Login + (user.Person?.Name ?? string.Empty) + (user.Person?.Forename ?? string.Empty)).ToLower(),
                Login = user.Login,
                IsAdmin = user.IsAdmin,
                Forename = string.Empty,
                Name = string.Empty,
                CompanyName = string.Empty
            };
        }

        /// <summary>
        /// Projects USER rows straight into list entries without building entities; an empty
        /// USER_DELETED counts as not deleted, and the filter text is only the lower-cased login.
        /// </summary>
        public static List<UserListEntry> GetUserListEntries()
        {
            CheckAndImportCsvDataIfRequired(null);

            return (from userDataRow in simplyShippingDataSet.Tables[USER_TABLENAME].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(userDataRow["USER_DELETED"].ToString()) ? userDataRow["USER_DELETED"]?.ToString() : "false")
                    select new UserListEntry()
                    {
                        ID = int.Parse(userDataRow["USER_ID"].ToString()),
                        Filter = string.Format("{0}", userDataRow["USER_LOGIN"]).ToLower(),
                        IsAdmin = bool.Parse(userDataRow["USER_IS_ADMIN"]?.ToString() ?? "false"),
                        Login = userDataRow["USER_LOGIN"].ToString(),
                        Forename = string.Empty,
                        Name = string.Empty,
                        CompanyName = string.Empty
                    }).ToList();
        }

        /// <summary>
        /// Matching ignores case and takes the first row; no match returns null, otherwise the ID
        /// overload builds the user. Login must not be null.
        /// </summary>
        public static User GetUser(string Login)
        {
            CheckAndImportCsvDataIfRequired(null);

            var userDataRow = simplyShippingDataSet.Tables[USER_TABLENAME].AsEnumerable().FirstOrDefault(_userDataRow => _userDataRow["USER_LOGIN"].ToString().ToLower() == Login.ToLower());
            if (userDataRow == null)
                return null;

            return GetUser(int.Parse(userDataRow["USER_ID"].ToString()));
        }

        /// <summary>
        /// A non-positive ID gives a fresh user entity. Otherwise the row is found by primary key,
        /// and its ID is copied only when entities are not persisted, so with persisted data the
        /// returned user keeps the ID GetNew gave it.
        /// </summary>
        public static User GetUser(int UserId)
        {
            CheckAndImportCsvDataIfRequired(null);

            var user = EntityObject<User>.GetNew();
            if (UserId > 0)
            {
                var userDataRow = simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Find(UserId);
                if (IsClientEntityTransient())
                    user.ID = UserId;
                user.IsAdmin = bool.Parse(userDataRow["USER_IS_ADMIN"]?.ToString() ?? "false");
                user.Login = userDataRow["USER_LOGIN"].ToString();
                user.Password = userDataRow["USER_PASSWORD"].ToString();
                user.SavePassword = bool.Parse(userDataRow["USER_SAVE_PASSWORD"]?.ToString() ?? "false");
            }
            return user;
        }

        /// <summary>
        /// Unlike GetUser, the ID is always taken from the row, whatever the persistence mode;
        /// empty save-password or admin flags become false.
        /// </summary>
        public static List<User> GetUsers()
        {
            CheckAndImportCsvDataIfRequired(null);

            return (from userDataRow in simplyShippingDataSet.Tables[USER_TABLENAME].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(userDataRow["USER_DELETED"].ToString()) ? userDataRow["USER_DELETED"]?.ToString() : "false")
                    select new User()
                    {
                        ID = int.Parse(userDataRow["USER_ID"].ToString()),
                        IsAdmin = bool.Parse(userDataRow["USER_IS_ADMIN"]?.ToString() ?? "false"),
                        Login = userDataRow["USER_LOGIN"].ToString(),
                        Password = userDataRow["USER_PASSWORD"].ToString(),
                        SavePassword = bool.Parse(userDataRow["USER_SAVE_PASSWORD"]?.ToString() ?? "false")
                    }).ToList();
        }

        /// <summary>
        /// A user with ID 0 gets a new row whose ID AddNewRow derives, and that ID is written back
        /// to the entity; otherwise the row is found by ID. Flags are stored as "True"/"False"
        /// text, and the whole USER table is exported to the shared folder.
        /// </summary>
        public static void SetUser(User User)
        {
            if (User != null)
            {
                CheckAndImportCsvDataIfRequired(null);

                DataRow userDataRow;
                if (User.ID == 0)
                {
                    userDataRow = AddNewRow(USER_TABLENAME, string.Empty);
                    User.ID = int.Parse(userDataRow[0].ToString());
                }
                else
                    userDataRow = simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Find(User.ID.ToString());

                userDataRow["USER_IS_ADMIN"] = User.IsAdmin.ToString();
                userDataRow["USER_LOGIN"] = User.Login;
                userDataRow["USER_PASSWORD"] = User.Password;
                userDataRow["USER_SAVE_PASSWORD"] = User.SavePassword.ToString();

                ExportCsvData(USER_TABLENAME, string.Empty);
            }
        }

        /// <summary>
        /// Soft delete: the flag becomes "True" and the table is exported, so the row stays in
        /// memory until the next reload and is dropped by CleanAndAddTable then. A missing row is
        /// ignored.
        /// </summary>
        public static void RemoveUser(int UserId)
        {
            if (UserId > 0)
            {
                CheckAndImportCsvDataIfRequired(null);

                var userDataRow = simplyShippingDataSet.Tables[USER_TABLENAME].Rows.Find(UserId.ToString());
                if (userDataRow != null)
                {
                    userDataRow["USER_DELETED"] = true.ToString();
                    ExportCsvData(USER_TABLENAME, string.Empty);
                }
            }
        }

        /// <summary>
        /// The article table is a shared table read only when InitialImport is set; set children
        /// count here too, unlike in GetArticleListEntries.
        /// </summary>
        public static bool HasArticles(User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return simplyShippingDataSet.Tables[ARTICLE_TABLENAME].AsEnumerable().Where(entry => !bool.Parse(!string.IsNullOrEmpty(entry["AL_DELETED"].ToString()) ? entry["AL_DELETED"].ToString() : "false")).Count() > 0;
        }

        /// <summary>
        /// Built from GetArticle, so the filter uses only the current-culture texts, lower-cased
        /// and joined with the article number.
        /// </summary>
        public static ArticleItemListEntry GetArticleListEntry(int ArticleItemId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var articleItem = GetArticle(ArticleItemId, User);
            return new ArticleItemListEntry()
            {
                ID = articleItem.ID,
                Filter = (articleItem.ArticleNumber + articleItem.Name.CurrentCulture + articleItem.Description1.CurrentCulture + articleItem.Description2.CurrentCulture).ToLower(),
                ArticleNumber = articleItem.ArticleNumber,
                Name = articleItem.Name.CurrentCulture,
                Description1 = articleItem.Description1.CurrentCulture,
                Description2 = articleItem.Description2.CurrentCulture
            };
        }

        /// <summary>
        /// Lists live articles that are not a set child. The filter is built from the raw cells, so
        /// it holds every language variant with the delimiters, while the displayed name and
        /// descriptions are the current-culture variant picked from the split cell.
        /// </summary>
        public static List<ArticleItemListEntry> GetArticleListEntries(User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return (from articleItemDataRow in simplyShippingDataSet.Tables[ARTICLE_TABLENAME].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(articleItemDataRow["AL_DELETED"].ToString()) ? articleItemDataRow["AL_DELETED"].ToString() : "false")
                    // A set's children are its own copies, not articles of the list.
                    where !simplyShippingDataSet.Tables[ARTICLE_SET_TABLENAME].AsEnumerable().Any(articleItemSetDataRow => articleItemSetDataRow["SET_CHILD_ARTICLE_ID"].ToString() == articleItemDataRow["AL_ID"].ToString())
                    select new ArticleItemListEntry()
                    {
                        ID = int.Parse(articleItemDataRow["AL_ID"].ToString()),
                        Filter = string.Format("{0}{1}{2}{3}", articleItemDataRow["AL_ARTICLE_NUMBER"], articleItemDataRow["AL_NAME"], articleItemDataRow["AL_DESCRIPTION_1"], articleItemDataRow["AL_DESCRIPTION_2"]).ToLower(),
                        ArticleNumber = articleItemDataRow["AL_ARTICLE_NUMBER"].ToString(),
                        Name = LanguageStringClient4.GetCurrentCultureFromArray(articleItemDataRow["AL_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER)),
                        Description1 = LanguageStringClient4.GetCurrentCultureFromArray(articleItemDataRow["AL_DESCRIPTION_1"].ToString().Split(LANGUAGE_STRING_DELIMITER)),
                        Description2 = LanguageStringClient4.GetCurrentCultureFromArray(articleItemDataRow["AL_DESCRIPTION_2"].ToString().Split(LANGUAGE_STRING_DELIMITER))
                    }).ToList();
        }

        /// <summary>
        /// First row whose article number matches ignoring case; no match returns null, otherwise
        /// the ID overload builds the article with the same composite choice.
        /// </summary>
        public static ArticleItem GetArticle(string ArticleNumber, User User, bool UseCompositePacking = false)
        {
            CheckAndImportCsvDataIfRequired(User);

            var articleItemDataRow = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].AsEnumerable().FirstOrDefault(_articleItemDataRow => (_articleItemDataRow["AL_ARTICLE_NUMBER"]?.ToString().ToLower() ?? string.Empty) == ArticleNumber.ToLower());
            if (articleItemDataRow == null)
                return null;

            return GetArticle(int.Parse(articleItemDataRow["AL_ID"].ToString()), User, UseCompositePacking);
        }

        /// <summary>
        /// Returns every row with the number, in table order; the first column is taken as the ID,
        /// the same layout AddNewRow writes. An unmatched number gives an empty list.
        /// </summary>
        public static List<ArticleItem> GetArticles(string ArticleNumber, User User, bool UseCompositePacking = false)
        {
            CheckAndImportCsvDataIfRequired(User);

            var articleItemDataRows = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].AsEnumerable().Where(articleItemDataRow => (articleItemDataRow["AL_ARTICLE_NUMBER"]?.ToString().ToLower() ?? string.Empty) == ArticleNumber.ToLower());
            if (articleItemDataRows == null)
                return new List<ArticleItem>();

            var returnArticleItems = new List<ArticleItem>();
            foreach (var articleItemDataRow in articleItemDataRows.ToList())
                returnArticleItems.Add(GetArticle(int.Parse(articleItemDataRow[0].ToString()), User, UseCompositePacking));
            return returnArticleItems;
        }

        /// <summary>
        /// Builds an article from its ARTICLE_LIST row: rule flags, texts, packaging, transport
        /// properties, quantities and substance data, then set children. With UseCompositePacking
        /// and the limited quantity rule on, an inner package is added and all substance data go to
        /// it instead of to the outer article. A non-positive ID gives a fresh article.
        /// </summary>
        public static ArticleItem GetArticle(int ArticleItemId, User User, bool UseCompositePacking = false)
        {
            CheckAndImportCsvDataIfRequired(User);

            var articleItem = ArticleItem.GetNew();
            if (ArticleItemId > 0)
            {
                var articleItemDataRow = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].Rows.Find(ArticleItemId);
                // The ID is copied only for non-persisted entities; AddChildArticles looks up set
                // rows by this ID, so with persisted data they are found only if GetNew already
                // gave the matching ID.
                if (IsClientEntityTransient())
                    articleItem.ID = ArticleItemId;

                // Empty rule cells mean the rule is off; any other text must be "true" or "false".
                articleItem.SetUseQuantityRule(QuantityRule.ExceptedQuantities, !string.IsNullOrEmpty(articleItemDataRow["AL_USE_EQ"].ToString()) ? bool.Parse(articleItemDataRow["AL_USE_EQ"].ToString()) : false);
                articleItem.SetUseQuantityRule(QuantityRule.LimitedQuantities, !string.IsNullOrEmpty(articleItemDataRow["AL_USE_LQ"].ToString()) ? bool.Parse(articleItemDataRow["AL_USE_LQ"].ToString()) : false);
                articleItem.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, !string.IsNullOrEmpty(articleItemDataRow["AL_USE_PAX"].ToString()) ? bool.Parse(articleItemDataRow["AL_USE_PAX"].ToString()) : false);

                articleItem.ArticleNumber = articleItemDataRow["AL_ARTICLE_NUMBER"].ToString();
                articleItem.Name.SetFromArray(articleItemDataRow["AL_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                articleItem.Description1.SetFromArray(articleItemDataRow["AL_DESCRIPTION_1"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                articleItem.Description2.SetFromArray(articleItemDataRow["AL_DESCRIPTION_2"].ToString().Split(LANGUAGE_STRING_DELIMITER));

                articleItem.Packaging.IsEmpty = !string.IsNullOrEmpty(articleItemDataRow["AL_IS_EMPTY"].ToString()) && bool.Parse(articleItemDataRow["AL_IS_EMPTY"].ToString());
                articleItem.Packaging.UseAlternativeType = !string.IsNullOrEmpty(articleItemDataRow["AL_USE_ALTERNATIVE_PACKAGING_TYPE"].ToString()) && bool.Parse(articleItemDataRow["AL_USE_ALTERNATIVE_PACKAGING_TYPE"].ToString());
                articleItem.Packaging.Type.SetFromArray(articleItemDataRow["AL_PACKAGING_TYPE"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                articleItem.Packaging.UnCode = articleItemDataRow["AL_PACKAGING_UN_CODE"].ToString();

                var articleItemForComposition = articleItem;
                // UseQuantityRules[1] is the limited quantity flag, so composite packing applies
                // only to articles stored with that rule on.
                if (UseCompositePacking && articleItem.UseQuantityRules[1])
                {
                    articleItem.SetUseQuantityRule(QuantityRule.ExceptedQuantities, UseCompositePacking && articleItem.UseQuantityRules[0]);
                    articleItem.SetUseQuantityRule(QuantityRule.LimitedQuantities, UseCompositePacking && articleItem.UseQuantityRules[1]);

                    // The inner package takes the limited quantity rule without excepted
                    // quantities and becomes the target of everything read from here on.
                    var innerPackage = ArticleItem.GetNew();
                    innerPackage.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
                    innerPackage.SetUseQuantityRule(QuantityRule.LimitedQuantities, true);
                    articleItem.AddArticleItem(innerPackage);

                    articleItemForComposition = innerPackage;
                }

                SetTransportionPropertiesFromArticle(ref articleItemForComposition, articleItemDataRow);

                // Only a value with a unit separator is taken; a bare number leaves the quantity
                // unset. Commas become dots, so "2,5" with a unit is stored as "2.5".
                if (articleItemDataRow["AL_NET_WEIGHT"].ToString().Split(Quantity.ValueUnitSeparator).Length > 1)
                    articleItemForComposition.HazardSubstance.Quantities.NetWeightText = articleItemDataRow["AL_NET_WEIGHT"].ToString().Replace(',', '.');

                if (articleItemDataRow["AL_NET_VOLUME"].ToString().Split(Quantity.ValueUnitSeparator).Length > 1)
                    articleItemForComposition.HazardSubstance.Quantities.NetVolumeText = articleItemDataRow["AL_NET_VOLUME"].ToString().Replace(',', '.');

                if (articleItemDataRow["AL_GROSS_WEIGHT"].ToString().Split(Quantity.ValueUnitSeparator).Length > 1)
                    articleItemForComposition.HazardSubstance.Quantities.GrossWeightText = articleItemDataRow["AL_GROSS_WEIGHT"].ToString().Replace(',', '.');

                if (articleItemDataRow["AL_NET_EXPLOSIVE_MASS"].ToString().Split(Quantity.ValueUnitSeparator).Length > 1)
                    articleItemForComposition.HazardSubstance.Quantities.NetExplosiveMassText = articleItemDataRow["AL_NET_EXPLOSIVE_MASS"].ToString().Replace(',', '.');

                AggregationState aggregationState;
                // An unknown or empty state leaves the aggregation state as GetNew set it.
                if (Enum.TryParse(articleItemDataRow["AL_AGGREGATION_STATE"].ToString(), out aggregationState))
                    articleItemForComposition.HazardSubstance.AggregationState = aggregationState;

                decimal relativeDensity;
                // Parsed as invariant text, so "1.2" is read while "1,2" fails and changes
                // nothing; a stored 0 becomes 1.
                if (decimal.TryParse(articleItemDataRow["AL_RELATIVE_DENSITY"].ToString() ?? string.Empty, NumberStyles.Float, CultureInfo.InvariantCulture, out relativeDensity))
                    articleItemForComposition.HazardSubstance.RelativeDensity = relativeDensity == decimal.Zero ? decimal.One : relativeDensity;

                decimal phValue;
                if (decimal.TryParse(articleItemDataRow["AL_PH_VALUE"].ToString() ?? string.Empty, NumberStyles.Float, CultureInfo.InvariantCulture, out phValue))
                    articleItemForComposition.HazardSubstance.PhValue = phValue;

                decimal lowerFlashpoint;
                // A stored 0 means "no flashpoint" and becomes the sentinel; "23.5" stays 23.5,
                // and an empty or comma-formatted value leaves the flashpoint unchanged.
                if (decimal.TryParse(articleItemDataRow["AL_FLASHPOINT"].ToString() ?? string.Empty, NumberStyles.Float, CultureInfo.InvariantCulture, out lowerFlashpoint))
                    articleItemForComposition.HazardSubstance.LowerFlashpoint = lowerFlashpoint == decimal.Zero ? NO_FLASHPOINT_VALUE : lowerFlashpoint;

                // Set children are attached only afterwards, so here child articles come from the
                // inner package. The outer gross weight is filled only while still zero: the inner
                // gross weight, else its net weight, else net volume times relative density.
                if (UseCompositePacking && (articleItem.HasChildArticles && articleItem.HazardSubstance.Quantities.GrossWeight.Number == decimal.Zero))
                {
                    if (articleItemForComposition.HazardSubstance.Quantities.GrossWeight.Number > decimal.Zero)
                        articleItem.HazardSubstance.Quantities.GrossWeight = articleItemForComposition.HazardSubstance.Quantities.GrossWeight.Copy();
                    else if (articleItemForComposition.HazardSubstance.Quantities.NetWeight.Number > decimal.Zero)
                        articleItem.HazardSubstance.Quantities.GrossWeight = articleItemForComposition.HazardSubstance.Quantities.NetWeight.Copy();
                    else
                        articleItem.HazardSubstance.Quantities.GrossWeight.Number = articleItemForComposition.HazardSubstance.Quantities.NetVolume.Number * articleItemForComposition.HazardSubstance.RelativeDensity;
                }

                // Runs last, so set children are attached after the composite gross weight was
                // derived.
                AddChildArticles(articleItem, User);
            }
            return articleItem;
        }

        /// <summary>
        /// Copies transport data from an article row onto the item: dangerous goods per mode when
        /// the stored ID is positive, segregation group and technical name when not empty, and the
        /// alternative proper shipping name, whose use is switched on by a non-empty cell. Boolean
        /// cells that do not parse leave the item's earlier values unchanged.
        /// </summary>
        private static void SetTransportionPropertiesFromArticle(ref ArticleItem ArticleItem, DataRow ArticleItemDataRow)
        {
            int dangerousGoodRoadID;
            if (int.TryParse(ArticleItemDataRow["AL_DANGEROUS_GOOD_ROAD_ID"].ToString(), out dangerousGoodRoadID) && dangerousGoodRoadID > 0)
                ArticleItem.TransportationProperty.DangerousGoodRoad = DangerousGoodRoad.Get(dangerousGoodRoadID);

            int dangerousGoodRailID;
            if (int.TryParse(ArticleItemDataRow["AL_DANGEROUS_GOOD_RAIL_ID"].ToString(), out dangerousGoodRailID) && dangerousGoodRailID > 0)
                ArticleItem.TransportationProperty.DangerousGoodRail = DangerousGoodRail.Get(dangerousGoodRailID);

            int dangerousGoodSeaID;
            if (int.TryParse(ArticleItemDataRow["AL_DANGEROUS_GOOD_SEA_ID"].ToString(), out dangerousGoodSeaID) && dangerousGoodSeaID > 0)
                ArticleItem.TransportationProperty.DangerousGoodSea = DangerousGoodSea.Get(dangerousGoodSeaID);

            int dangerousGoodAirID;
            if (int.TryParse(ArticleItemDataRow["AL_DANGEROUS_GOOD_AIR_ID"].ToString(), out dangerousGoodAirID) && dangerousGoodAirID > 0)
                ArticleItem.TransportationProperty.DangerousGoodAir = DangerousGoodAir.Get(dangerousGoodAirID);

            // An empty group keeps any group already on the item.
            if (!string.IsNullOrEmpty(ArticleItemDataRow["AL_SEGREGATION_GROUP"]?.ToString() ?? string.Empty))
                ArticleItem.TransportationProperty.SegregationGroup = ArticleItemDataRow["AL_SEGREGATION_GROUP"]?.ToString();

            // The flag is set on every call, so an empty cell also switches off an alternative
            // name that was on before.
            ArticleItem.TransportationProperty.UseAlternativeProperShippingName = !string.IsNullOrEmpty(ArticleItemDataRow["AL_ALTERNATIVE_PROPER_SHIPPING_NAME"]?.ToString() ?? string.Empty);
            if (ArticleItem.TransportationProperty.UseAlternativeProperShippingName)
                ArticleItem.TransportationProperty.AlternativeProperShippingName.SetFromArray(ArticleItemDataRow["AL_ALTERNATIVE_PROPER_SHIPPING_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));

            if (!string.IsNullOrEmpty(ArticleItemDataRow["AL_TECHNICAL_NAME"]?.ToString() ?? string.Empty))
                ArticleItem.TransportationProperty.TechnicalName.SetFromArray(ArticleItemDataRow["AL_TECHNICAL_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));
            bool transportationPropertyIsEnvironmentallyHazardous;
            if (bool.TryParse(ArticleItemDataRow["AL_IS_EHS"].ToString() ?? "false", out transportationPropertyIsEnvironmentallyHazardous))
                ArticleItem.TransportationProperty.IsEnvironmentallyHazardous = transportationPropertyIsEnvironmentallyHazardous;

            bool articleItemIsWaist;
            if (bool.TryParse(ArticleItemDataRow["AL_IS_WAIST"].ToString() ?? "false", out articleItemIsWaist))
                ArticleItem.IsWaist = articleItemIsWaist;

            bool isLithiumBatteryShipmentModeIB;
            if (bool.TryParse(ArticleItemDataRow["AL_SECTION_IB"]?.ToString() ?? string.Empty, out isLithiumBatteryShipmentModeIB))
                ArticleItem.TransportationProperty.IsLithiumBatteryShipmentModeIB = isLithiumBatteryShipmentModeIB;
        }

        /// <summary>
        /// Builds an article from a pattern row for numbers of the form base + "." + four
        /// characters. For "AB12.050j" the text after removing five characters from the dot is
        /// "ab12", the first pattern row containing "ab12" is used, and the suffix "050j" gives the
        /// net weight. No pattern row returns null.
        /// </summary>
        public static ArticleItem GetArticleFromPattern(string ArticleNumber, bool UseLimitedQuantityRule)
        {
            CheckAndImportCsvDataIfRequired(null);

            // Remove throws when fewer than four characters follow the last dot, or when there is
            // no dot.
            string articleNumberPattern = ArticleNumber.ToLower().Remove(ArticleNumber.LastIndexOf('.'), 5);
            var articlePatternDataRow = simplyShippingDataSet.Tables[ARTICLE_PATTERN_TABLENAME].AsEnumerable().FirstOrDefault(_articlePatternDataRow => _articlePatternDataRow["ARTICLE_PATTERN"].ToString().ToLower().Contains(articleNumberPattern));
            if (articlePatternDataRow != null)
            {
                var articleItem = ArticleItem.GetNew();
                decimal netWeight;
                netWeight = 0m;
                var articleNumber = ArticleNumber.ToLower().Substring(ArticleNumber.LastIndexOf('.') + 1, 4);

                // A suffix ending in 'j' gives 0.2 and one ending in 'e' gives 0.5; otherwise the
                // first run of up to four digits is the weight, so "1000" gives 1000 and "005x"
                // gives 5. A suffix without digits makes decimal.Parse throw.
                if (articleNumber.Last() == 'j')
                    netWeight = 0.2m;
                else if (articleNumber.Last() == 'e')
                    netWeight = 0.5m;
                else
                    netWeight = decimal.Parse(new System.Text.RegularExpressions.Regex(@"[0-9]{1,4}").Match(articleNumber).Value);

                articleItem.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
                articleItem.SetUseQuantityRule(QuantityRule.LimitedQuantities, UseLimitedQuantityRule);

                var unNumber = articlePatternDataRow["ARTICLE_UN_NUMBER"].ToString();
                var packingGroup = articlePatternDataRow["ARTICLE_PACKING_GROUP"].ToString();
                // Candidates come from the road regulations only and are later applied to every
                // transport mode.
                var regulations = CoreDataContext.GetInstance().DangerousGoodsRoad.Where(item => item.UnNumber == unNumber && item.PackingGroup == packingGroup).ToList();
                // With several candidates, a German technical name and a first entry that needs no
                // technical name, only entries whose German proper shipping name equals that text
                // remain.
                if (regulations.Count > 1 && !string.IsNullOrEmpty(articlePatternDataRow["ARTICLE_TECHNICAL_NAME_DE"].ToString()) && !regulations[0].IsTechnicalNameRequired)
                    regulations = regulations.Where(item => item.ProperShippingNameGerman == articlePatternDataRow["ARTICLE_TECHNICAL_NAME_DE"].ToString()).ToList();
                // With no road entry left the pattern gives no article, as a number without a
                // pattern row does.
                if (regulations.Count == 0)
                    return null;

                var articleItemForComposition = articleItem;
                // An inner package is used when the weight fits the first entry's limited quantity
                // per inner packaging; above it the data stay on the outer article.
                if (regulations.Count >= 1 && netWeight <= regulations[0].GetLimitedQuantityOfInnerPackaging().Number)
                {
                    var innerPackage = ArticleItem.GetNew();
                    innerPackage.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
                    innerPackage.SetUseQuantityRule(QuantityRule.LimitedQuantities, UseLimitedQuantityRule);
                    articleItem.AddArticleItem(innerPackage);
                    articleItemForComposition = innerPackage;
                }

                articleItemForComposition.ArticleNumber = ArticleNumber.ToUpper();
                articleItemForComposition.SetDangerousGoodAllTransportModes(regulations[0]);
                articleItemForComposition.TransportationProperty.TechnicalName.German = articlePatternDataRow["ARTICLE_TECHNICAL_NAME_DE"].ToString();
                articleItemForComposition.TransportationProperty.TechnicalName.English = articlePatternDataRow["ARTICLE_TECHNICAL_NAME_EN"].ToString();
                articleItemForComposition.TransportationProperty.IsEnvironmentallyHazardous = bool.Parse(articlePatternDataRow["ARTICLE_ENVIRONMENTALLY_HAZRDOUS"].ToString());
                articleItemForComposition.TransportationProperty.SegregationGroup = articlePatternDataRow["ARTICLE_SEGREGATION_GROUP"].ToString();
                // The weight goes into the quantity slot that the road rules call for, by index
                // into Quantities; only the number is set, not the unit.
                articleItemForComposition.HazardSubstance.Quantities.Quantities[(int)articleItemForComposition.GetApplicableDangerousGoodQuantityType(TransportMode.Road)].Number = netWeight;

                decimal lowerFlashpoint;
                if (decimal.TryParse(articlePatternDataRow["ARTICLE_FLASHPOINT"].ToString(), NumberStyles.Float, CultureInfo.InvariantCulture, out lowerFlashpoint))
                    articleItemForComposition.HazardSubstance.LowerFlashpoint = lowerFlashpoint == decimal.Zero ? NO_FLASHPOINT_VALUE : lowerFlashpoint;

                decimal relativeDensity;
                if (decimal.TryParse(articlePatternDataRow["ARTICLE_DENSITY"].ToString(), NumberStyles.Float, CultureInfo.InvariantCulture, out relativeDensity))
                    articleItemForComposition.HazardSubstance.RelativeDensity = relativeDensity == decimal.Zero ? decimal.One : relativeDensity;

                return articleItem;
            }
            return null;
        }

        private static void AddChildArticles(ArticleItem ParentArticleItem, User User)
        {
            // For each link the child is added first and its count is then set on it (AddArticleItem
            // sorts the children, so the last child need not be the one added).
            var articleItemSetDataRows = GetArticleItemSetDataRows(ParentArticleItem.ID);
            if (articleItemSetDataRows != null)
                foreach (var articleItemSetDataRow in articleItemSetDataRows)
                {
                    // Each child goes through GetArticle without composite packing and loads its
                    // own set children in turn, so set links must not lead an article back to
                    // itself.
                    var childArticleItem = GetArticle(int.Parse(articleItemSetDataRow["SET_CHILD_ARTICLE_ID"].ToString()), User);
                    ParentArticleItem.AddArticleItem(childArticleItem);
                    childArticleItem.CountOfArticles = int.Parse(articleItemSetDataRow["SET_COUNT_OF_CHILD_ARTICLE"].ToString());
                }
        }

        /// <summary>
        /// Saves an article and its set links. New children get their rows first, the row is found
        /// or added, each field is written as text with invariant decimals and delimiter-joined
        /// languages, links are updated, and the shared article file is exported.
        /// </summary>
        public static void SetArticle(ArticleItem ArticleItem, User User)
        {
            if (ArticleItem != null)
            {
                // New children (copies) get their rows first, so that the set links them by their IDs.
                ArticleItem.ChildArticleItems.Where(childArticleItem => childArticleItem.ID == 0).ToList().ForEach(childArticleItem => SetArticle(childArticleItem, User));
                CheckAndImportCsvDataIfRequired(User);

                DataRow articleItemDataRow;
                if (ArticleItem.ID == 0)
                {
                    articleItemDataRow = AddNewRow(ARTICLE_TABLENAME, string.Empty);
                    // AddNewRow derives the next ID from the last row, and the entity takes it so
                    // that set links and later saves find this row.
                    ArticleItem.ID = int.Parse(articleItemDataRow[0].ToString());
                }
                else
                    articleItemDataRow = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].Rows.Find(ArticleItem.ID.ToString());

                articleItemDataRow["AL_ARTICLE_NUMBER"] = ArticleItem.ArticleNumber;
                articleItemDataRow["AL_NAME"] = ArticleItem.Name.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["AL_DESCRIPTION_1"] = ArticleItem.Description1.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["AL_DESCRIPTION_2"] = ArticleItem.Description2.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["AL_AGGREGATION_STATE"] = ArticleItem.HazardSubstance.AggregationState.ToString();
                // Written with invariant culture so the invariant parsing in GetArticle reads the
                // same value back.
                articleItemDataRow["AL_RELATIVE_DENSITY"] = ArticleItem.HazardSubstance.RelativeDensity.ToString(DecimalToStringFormat, CultureInfo.InvariantCulture);
                articleItemDataRow["AL_PH_VALUE"] = ArticleItem.HazardSubstance.PhValue.ToString(DecimalToStringFormat, CultureInfo.InvariantCulture);
                articleItemDataRow["AL_FLASHPOINT"] = ArticleItem.HazardSubstance.LowerFlashpoint.ToString(DecimalToStringFormat, CultureInfo.InvariantCulture);
                articleItemDataRow["AL_DANGEROUS_GOOD_ROAD_ID"] = ArticleItem.TransportationProperty.DangerousGoodRoadID.ToString();
                articleItemDataRow["AL_DANGEROUS_GOOD_RAIL_ID"] = ArticleItem.TransportationProperty.DangerousGoodRailID.ToString();
                articleItemDataRow["AL_DANGEROUS_GOOD_SEA_ID"] = ArticleItem.TransportationProperty.DangerousGoodSeaID.ToString();
                articleItemDataRow["AL_DANGEROUS_GOOD_AIR_ID"] = ArticleItem.TransportationProperty.DangerousGoodAirID.ToString();
                // An empty segregation group falls back to the one of the sea dangerous good, and
                // to empty text when there is none.
                articleItemDataRow["AL_SEGREGATION_GROUP"] = !string.IsNullOrEmpty(ArticleItem.TransportationProperty.SegregationGroup) ? ArticleItem.TransportationProperty.SegregationGroup : (ArticleItem.TransportationProperty.DangerousGoodSea?.GetSegregationGroup(false) ?? string.Empty);
                articleItemDataRow["AL_ALTERNATIVE_PROPER_SHIPPING_NAME"] = ArticleItem.TransportationProperty.UseAlternativeProperShippingName ? ArticleItem.TransportationProperty.AlternativeProperShippingName.GetString(LANGUAGE_STRING_DELIMITER) : string.Empty;
                articleItemDataRow["AL_TECHNICAL_NAME"] = ArticleItem.TransportationProperty.TechnicalName.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["AL_IS_EHS"] = ArticleItem.TransportationProperty.IsEnvironmentallyHazardous.ToString();
                articleItemDataRow["AL_IS_WAIST"] = ArticleItem.IsWaist.ToString();
                // Index 0 of UseQuantityRules is written as excepted quantities, 1 as limited
                // quantities and 2 as passenger and cargo aircraft, the order GetArticle reads
                // back.
                articleItemDataRow["AL_USE_EQ"] = ArticleItem.UseQuantityRules[0].ToString();
                articleItemDataRow["AL_USE_LQ"] = ArticleItem.UseQuantityRules[1].ToString();
                articleItemDataRow["AL_SECTION_IB"] = ArticleItem.TransportationProperty.IsLithiumBatteryShipmentModeIB.ToString();
                articleItemDataRow["AL_USE_PAX"] = ArticleItem.UseQuantityRules[2].ToString();
                articleItemDataRow["AL_IS_EMPTY"] = ArticleItem.Packaging.IsEmpty.ToString();
                articleItemDataRow["AL_USE_ALTERNATIVE_PACKAGING_TYPE"] = ArticleItem.Packaging.UseAlternativeType.ToString();
                articleItemDataRow["AL_PACKAGING_TYPE"] = ArticleItem.Packaging.Type.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["AL_PACKAGING_UN_CODE"] = ArticleItem.Packaging.UnCode;
                // Quantities are written through Quantity.ToString; GetArticle takes them back
                // only when the text has the unit separator.
                articleItemDataRow["AL_NET_WEIGHT"] = ArticleItem.HazardSubstance.Quantities.NetWeight.ToString();
                articleItemDataRow["AL_NET_VOLUME"] = ArticleItem.HazardSubstance.Quantities.NetVolume.ToString();
                articleItemDataRow["AL_GROSS_WEIGHT"] = ArticleItem.HazardSubstance.Quantities.GrossWeight.ToString();
                articleItemDataRow["AL_NET_EXPLOSIVE_MASS"] = ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.ToString();

                // Links are written before the article file, so by the time the article is
                // exported its children's rows and links exist.
                SetChildArticles(ArticleItem, User);

                ExportCsvData(ARTICLE_TABLENAME, string.Empty);
            }
        }

        /// <summary>
        /// Brings the article's set links in line with its current children: links to children no
        /// longer present are flagged deleted, and each child without a live link gets a new row
        /// with parent, child and count. For stored links to 5, 7 and 9 and children 7, 9 and 12,
        /// the link to 5 is flagged and one for 12 is added.
        /// </summary>
        private static void SetChildArticles(ArticleItem ParentArticleItem, User User)
        {
            if (ParentArticleItem.HasChildArticles)
            {
                var childArticleItemIds = ParentArticleItem.ChildArticleItems.Select(item => item.ID).ToList();

                var articleItemSetDataRows = GetArticleItemSetDataRows(ParentArticleItem.ID);
                // IDs are compared as integers; Except also collapses duplicate child IDs.
                var articleItemIdsToRemove = articleItemSetDataRows.Select(articleItemSetDataRow => int.Parse(articleItemSetDataRow["SET_CHILD_ARTICLE_ID"].ToString())).ToList().Except(childArticleItemIds);
                if (articleItemIdsToRemove.Count() > 0)
                {
                    foreach (var childArticleItemIdToRemove in articleItemIdsToRemove.ToList())
                        articleItemSetDataRows.First(item => item["SET_CHILD_ARTICLE_ID"].ToString() == childArticleItemIdToRemove.ToString())["SET_DELETED"] = true.ToString();
                    articleItemSetDataRows = GetArticleItemSetDataRows(ParentArticleItem.ID);
                }

                foreach (var childArticleItem in ParentArticleItem.ChildArticleItems)
                {
                    // A child that already has a live link keeps that row, so its stored count is
                    // not rewritten here.
                    var articleItemSetDataRow = articleItemSetDataRows.FirstOrDefault(item => item["SET_CHILD_ARTICLE_ID"].ToString() == childArticleItem.ID.ToString());
                    if (articleItemSetDataRow == null)
                    {
                        // The new link row's deleted cell is "False" from AddNewRow, which
                        // GetArticleItemSetDataRows needs for its bool.Parse.
                        articleItemSetDataRow = AddNewRow(ARTICLE_SET_TABLENAME, string.Empty);
                        articleItemSetDataRow["SET_PARENT_ARTICLE_ID"] = ParentArticleItem.ID.ToString();
                        articleItemSetDataRow["SET_CHILD_ARTICLE_ID"] = childArticleItem.ID.ToString();
                        articleItemSetDataRow["SET_COUNT_OF_CHILD_ARTICLE"] = childArticleItem.CountOfArticles.ToString();
                    }
                }

                ExportCsvData(ARTICLE_SET_TABLENAME, string.Empty);
            }
        }

        /// <summary>
        /// Flags the article row, exports when the row exists, and then removes its set links and
        /// children even when the row was not found.
        /// </summary>
        public static void RemoveArticle(int ArticleItemId, User User)
        {
            if (ArticleItemId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var articleItemDataRow = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].Rows.Find(ArticleItemId.ToString());
                if (articleItemDataRow != null)
                {
                    articleItemDataRow["AL_DELETED"] = true.ToString();
                    ExportCsvData(ARTICLE_TABLENAME, string.Empty);
                }

                RemoveChildArticles(ArticleItemId, User);
            }
        }

        /// <summary>
        /// Flags all live links of the parent and then removes each child article, recursing
        /// through nested sets. Child IDs are collected first because the query filters out deleted
        /// links: enumerated after flagging, it would yield no children.
        /// </summary>
        private static void RemoveChildArticles(int ParentArticleItemId, User User)
        {
            var articleItemSetDataRows = GetArticleItemSetDataRows(ParentArticleItemId);
            if (articleItemSetDataRows != null)
            {
                var childArticleItemIds = articleItemSetDataRows.Select(articleItemSetDataRow => int.Parse(articleItemSetDataRow["SET_CHILD_ARTICLE_ID"].ToString())).ToList();
                // ToList takes the rows before any flag changes, so flagging cannot alter the
                // sequence being walked.
                foreach (var articleItemSetDataRow in articleItemSetDataRows.ToList())
                    articleItemSetDataRow["SET_DELETED"] = true.ToString();

                ExportCsvData(ARTICLE_SET_TABLENAME, string.Empty);
                // The children go after the links are written: without a user each removal reloads the tables.
                childArticleItemIds.ForEach(childArticleItemId => RemoveArticle(childArticleItemId, User));
            }
        }

        /// <summary>
        /// Lazy query over the set table: it is run again on each enumeration and sees flag changes
        /// made since. IDs are compared as text, and bool.Parse throws on an empty SET_DELETED
        /// cell.
        /// </summary>
        private static EnumerableRowCollection<DataRow> GetArticleItemSetDataRows(int ParentArticleItemId)
        {
            return simplyShippingDataSet.Tables[ARTICLE_SET_TABLENAME].AsEnumerable().Where(item => item["SET_PARENT_ARTICLE_ID"].ToString() == ParentArticleItemId.ToString() && !bool.Parse(item["SET_DELETED"].ToString()));
        }

        /// <summary>
        /// Built from GetTransportationRule, so the ID follows the persistence rule there, while
        /// the filter is the lower-cased name or empty text.
        /// </summary>
        public static TransportationRuleListEntry GetTransportationRuleListEntry(int TransportationRuleItemId)
        {
            CheckAndImportCsvDataIfRequired(null);

            var transportationRule = GetTransportationRule(TransportationRuleItemId);
            return new TransportationRuleListEntry()
            {
                ID = transportationRule.ID,
                Filter = (transportationRule.Name ?? "").ToLower(),
                Name = transportationRule.Name
            };
        }

        /// <summary>
        /// A null user name gives the unprefixed table name, so rules are always read from the
        /// shared table.
        /// </summary>
        public static List<TransportationRuleListEntry> GetTransportationRuleListEntries()
        {
            CheckAndImportCsvDataIfRequired(null);

            return (from transportationRuleDataRow in simplyShippingDataSet.Tables[GetTableName(TRANSPORTATION_RULE_TABLENAME, null)].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(transportationRuleDataRow["TRANSPORTATION_RULE_DELETED"].ToString()) ? transportationRuleDataRow["TRANSPORTATION_RULE_DELETED"].ToString() : "false")
                    select new TransportationRuleListEntry()
                    {
                        ID = int.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_ID"].ToString()),
                        Filter = string.Format("{0}", transportationRuleDataRow["TRANSPORTATION_RULE_NAME"]).ToLower(),
                        Name = transportationRuleDataRow["TRANSPORTATION_RULE_NAME"].ToString()
                    }).ToList();
        }

        /// <summary>
        /// Exact, case-sensitive name match on the first row; no match returns null.
        /// </summary>
        public static TransportationRule GetTransportationRule(string Name)
        {
            CheckAndImportCsvDataIfRequired(null);

            var transportationRuleDataRow = simplyShippingDataSet.Tables[GetTableName(TRANSPORTATION_RULE_TABLENAME, null)].AsEnumerable().FirstOrDefault(_transportationRuleDataRow => _transportationRuleDataRow["TRANSPORTATION_RULE_NAME"].ToString() == Name);
            if (transportationRuleDataRow == null)
                return null;

            return GetTransportationRule(int.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_ID"].ToString()));
        }

        /// <summary>
        /// A non-positive ID gives a fresh rule. Each mode and rule cell is passed to bool.Parse
        /// without an empty check, so every column must hold "true" or "false";
        /// SetTransportationRule writes all of them.
        /// </summary>
        public static TransportationRule GetTransportationRule(int TransportationRuleId)
        {
            CheckAndImportCsvDataIfRequired(null);

            var transportationRule = EntityObject<TransportationRule>.GetNew();
            if (TransportationRuleId > 0)
            {
                var transportationRuleDataRow = simplyShippingDataSet.Tables[TRANSPORTATION_RULE_TABLENAME].Rows.Find(TransportationRuleId);
                if (IsClientEntityTransient())
                    transportationRule.ID = TransportationRuleId;
                transportationRule.Name = transportationRuleDataRow["TRANSPORTATION_RULE_NAME"].ToString();
                transportationRule.SetUseTransportMode(TransportMode.Road, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_ROAD"].ToString()));
                transportationRule.SetUseTransportMode(TransportMode.Rail, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_RAIL"].ToString()));
                transportationRule.SetUseTransportMode(TransportMode.Sea, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_SEA"].ToString()));
                transportationRule.SetUseTransportMode(TransportMode.Air, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_AIR"].ToString()));
                transportationRule.SetUseQuantityRule(QuantityRule.ExceptedQuantities, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_EXCEPTED_QUANTITIES"].ToString()));
                transportationRule.SetUseQuantityRule(QuantityRule.LimitedQuantities, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_LIMITED_QUANTITIES"].ToString()));
                transportationRule.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_PASSENGER_AND_CARGO_AIRCRAFT"].ToString()));
                transportationRule.IsLithiumBatteryShipmentModeIB = bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_LITHIUM_BATTERY_SHIPMENT_MODE_IB"].ToString());
                transportationRule.UseExemptionQuantityRule = bool.Parse(transportationRuleDataRow["TRANSPORTATION_RULE_EXEMPTION_QUANTITY"].ToString());
            }
            return transportationRule;
        }

        /// <summary>
        /// The first column is taken as the ID, as in every table here; each rule is rebuilt
        /// through the ID overload.
        /// </summary>
        public static List<TransportationRule> GetTransportationRules()
        {
            CheckAndImportCsvDataIfRequired(null);

            var transportationRuleDataRows = simplyShippingDataSet.Tables[GetTableName(TRANSPORTATION_RULE_TABLENAME, null)].AsEnumerable().Where(transportationRuleDataRow => !bool.Parse(!string.IsNullOrEmpty(transportationRuleDataRow["TRANSPORTATION_RULE_DELETED"].ToString()) ? transportationRuleDataRow["TRANSPORTATION_RULE_DELETED"].ToString() : "false"));
            if (transportationRuleDataRows == null)
                return new List<TransportationRule>();

            var returnTransportationRules = new List<TransportationRule>();
            foreach (var transportationRuleDataRow in transportationRuleDataRows.ToList())
                returnTransportationRules.Add(GetTransportationRule(int.Parse(transportationRuleDataRow[0].ToString())));
            return returnTransportationRules;
        }

        /// <summary>
        /// Same save pattern as users: ID 0 gets a new row and its ID, otherwise the row is found,
        /// each flag is written from the arrays by enum index, and the shared file is exported.
        /// </summary>
        public static void SetTransportationRule(TransportationRule TransportationRule)
        {
            if (TransportationRule != null)
            {
                CheckAndImportCsvDataIfRequired(null);

                DataRow transportationRuleDataRow;
                if (TransportationRule.ID == 0)
                {
                    transportationRuleDataRow = AddNewRow(TRANSPORTATION_RULE_TABLENAME, string.Empty);
                    TransportationRule.ID = int.Parse(transportationRuleDataRow[0].ToString());
                }
                else
                    transportationRuleDataRow = simplyShippingDataSet.Tables[TRANSPORTATION_RULE_TABLENAME].Rows.Find(TransportationRule.ID.ToString());

                transportationRuleDataRow["TRANSPORTATION_RULE_NAME"] = TransportationRule.Name;
                transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_ROAD"] = TransportationRule.UseTransportModes[(int)TransportMode.Road].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_RAIL"] = TransportationRule.UseTransportModes[(int)TransportMode.Rail].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_SEA"] = TransportationRule.UseTransportModes[(int)TransportMode.Sea].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_TRANSPORT_MODE_AIR"] = TransportationRule.UseTransportModes[(int)TransportMode.Air].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_EXCEPTED_QUANTITIES"] = TransportationRule.UseQuantityRules[(int)QuantityRule.ExceptedQuantities].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_LIMITED_QUANTITIES"] = TransportationRule.UseQuantityRules[(int)QuantityRule.LimitedQuantities].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_PASSENGER_AND_CARGO_AIRCRAFT"] = TransportationRule.UseQuantityRules[(int)QuantityRule.PassengerAndCargoAircraft].ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_LITHIUM_BATTERY_SHIPMENT_MODE_IB"] = TransportationRule.IsLithiumBatteryShipmentModeIB.ToString();
                transportationRuleDataRow["TRANSPORTATION_RULE_EXEMPTION_QUANTITY"] = TransportationRule.UseExemptionQuantityRule.ToString();

                ExportCsvData(TRANSPORTATION_RULE_TABLENAME, string.Empty);
            }
        }

        /// <summary>
        /// Soft delete with export; a missing row is ignored.
        /// </summary>
        public static void RemoveTransportationRule(int TransportationRuleId)
        {
            if (TransportationRuleId > 0)
            {
                CheckAndImportCsvDataIfRequired(null);

                var transportationRuleDataRow = simplyShippingDataSet.Tables[TRANSPORTATION_RULE_TABLENAME].Rows.Find(TransportationRuleId.ToString());
                if (transportationRuleDataRow != null)
                {
                    transportationRuleDataRow["TRANSPORTATION_RULE_DELETED"] = true.ToString();
                    ExportCsvData(TRANSPORTATION_RULE_TABLENAME, string.Empty);
                }
            }
        }

        /// <summary>
        /// Reads the user's prefixed paper table and keeps live rows whose carrier equals the enum
        /// name of the mode; the shipping date is passed on as the stored text. User must not be
        /// null.
        /// </summary>
        public static List<ShippingPaperListEntry> GetShippingPaperListEntries(TransportMode TransportMode, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return (from shippingPaperDataRow in simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, User.Login)].AsEnumerable()
                    where shippingPaperDataRow["SP_CARRIER"].ToString() == Enum.GetName(typeof(TransportMode), TransportMode) && !bool.Parse(!string.IsNullOrEmpty(shippingPaperDataRow["SP_DELETED"].ToString()) ? shippingPaperDataRow["SP_DELETED"].ToString() : "false")
                    select new ShippingPaperListEntry()
                    {
                        ID = int.Parse(shippingPaperDataRow["SP_ID"].ToString()),
                        Filter = string.Format("{0}{1}{2}{3}", shippingPaperDataRow["SP_NAME"], shippingPaperDataRow["SP_DESCRIPTION"], shippingPaperDataRow["SP_SHIPPING_DATE"], shippingPaperDataRow["SP_REFERENCE"]).ToLower(),
                        User = User.Login,
                        Name = shippingPaperDataRow["SP_NAME"].ToString(),
                        Description = shippingPaperDataRow["SP_DESCRIPTION"].ToString(),
                        ShippingDate = shippingPaperDataRow["SP_SHIPPING_DATE"].ToString(),
                        Reference = shippingPaperDataRow["SP_REFERENCE"].ToString()
                    }).ToList();
        }

        /// <summary>
        /// Collects the papers of every user for one mode. GetUsers reloads the shared tables, and
        /// each user's tables are then loaded in turn; with non-persisted entities each load drops
        /// the previous user's tables, so each user's entries are copied into the list before
        /// moving on. Users without a paper table are skipped.
        /// </summary>
        public static List<ShippingPaperListEntry> GetAllShippingPaperListEntries(TransportMode TransportMode)
        {
            var returnShippingPaperListEntries = new List<ShippingPaperListEntry>();
            foreach (var user in GetUsers())
            {
                CheckAndImportCsvDataIfRequired(user);

                if (simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, user.Login)] != null)
                    returnShippingPaperListEntries.AddRange((from shippingPaperDataRow in simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, user.Login)].AsEnumerable()
                                                                  where shippingPaperDataRow["SP_CARRIER"].ToString() == Enum.GetName(typeof(TransportMode), TransportMode) && !bool.Parse(!string.IsNullOrEmpty(shippingPaperDataRow["SP_DELETED"].ToString()) ? shippingPaperDataRow["SP_DELETED"].ToString() : "false")
                                                                  select new ShippingPaperListEntry()
                                                                  {
                                                                      ID = int.Parse(shippingPaperDataRow["SP_ID"].ToString()),
                                                                      Filter = string.Format("{0}{1}{2}{3}", shippingPaperDataRow["SP_NAME"], shippingPaperDataRow["SP_DESCRIPTION"], shippingPaperDataRow["SP_SHIPPING_DATE"], shippingPaperDataRow["SP_REFERENCE"]).ToLower(),
                                                                      User = user.Login,
                                                                      Name = shippingPaperDataRow["SP_NAME"].ToString(),
                                                                      Description = shippingPaperDataRow["SP_DESCRIPTION"].ToString(),
                                                                      ShippingDate = shippingPaperDataRow["SP_SHIPPING_DATE"].ToString(),
                                                                      Reference = shippingPaperDataRow["SP_REFERENCE"].ToString()
                                                                  }).ToList());
            }

            return returnShippingPaperListEntries;
        }

        /// <summary>
        /// Looks the row up by ID in the user's paper table; null when it is missing.
        /// </summary>
        public static IShippingPaper GetShippingPaper(int ShippingPaperId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var shippingPaperDataRow = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, User.Login)].Rows.Find(ShippingPaperId.ToString());
            if (shippingPaperDataRow != null)
                return GetShippingPaper(shippingPaperDataRow, User);

            return null;
        }

        /// <summary>
        /// Builds a paper entity from a row. It sets the shared transportMode from SP_CARRIER
        /// first, because item loading further down reads it. Texts are normalised, address IDs are
        /// resolved, mode-specific fields and the positional custom attributes are filled, and
        /// top-level items are attached with their children.
        /// </summary>
        public static IShippingPaper GetShippingPaper(DataRow ShippingPaperDataRow, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            // Enum.Parse throws when the carrier text names no transport mode.
            transportMode = (TransportMode)Enum.Parse(typeof(TransportMode), ShippingPaperDataRow["SP_CARRIER"].ToString());
            IShippingPaper shippingPaper = ShippingPapers.GetNew(transportMode);

            if (IsClientEntityTransient())
                shippingPaper.ID = int.Parse(string.IsNullOrEmpty(ShippingPaperDataRow["SP_ID"].ToString()) ? "0" : ShippingPaperDataRow["SP_ID"].ToString());

            shippingPaper.ClientId = Client?.ID;
            shippingPaper.UserId = User?.ID;

            // Shipper
            shippingPaper.ShipperText = ShippingPaperDataRow["SP_SHIPPER_TEXT"].ToString();
            // When the text holds no Environment.NewLine sequence, each lone \r or \n becomes one;
            // where NewLine is "\r\n", "Main St\nTown" becomes "Main St\r\nTown". Text that
            // already holds a full sequence is left alone.
            if (!new System.Text.RegularExpressions.Regex("(" + Environment.NewLine + ")").IsMatch(shippingPaper.ShipperText))
                shippingPaper.ShipperText = new System.Text.RegularExpressions.Regex("(\r|\n)").Replace(shippingPaper.ShipperText, Environment.NewLine);
            var shipperInt = 0;
            // A shipper text that is only a number is read as an address ID in the user's address
            // table and replaced by that address's full postal text.
            if (int.TryParse(shippingPaper.ShipperText, out shipperInt))
                shippingPaper.ShipperText = GetAddress(shipperInt, User.Login).FullPostAdress;

            // Consignee
            shippingPaper.ConsigneeText = ShippingPaperDataRow["SP_CONSIGNEE_TEXT"].ToString();
            if (!new System.Text.RegularExpressions.Regex("(" + Environment.NewLine + ")").IsMatch(shippingPaper.ConsigneeText))
                shippingPaper.ConsigneeText = new System.Text.RegularExpressions.Regex("(\r|\n)").Replace(shippingPaper.ConsigneeText, Environment.NewLine);
            var consigneeInt = 0;
            if (int.TryParse(shippingPaper.ConsigneeText, out consigneeInt))
                shippingPaper.ConsigneeText = GetAddress(consigneeInt, User.Login).FullPostAdress;

            var isRoadShippingPaper = shippingPaper as ShippingPaperRoad;
            if (isRoadShippingPaper != null && !string.IsNullOrEmpty(ShippingPaperDataRow["SP_DELIVERY_SALE"].ToString()))
                isRoadShippingPaper.DeliverySale = bool.Parse(ShippingPaperDataRow["SP_DELIVERY_SALE"].ToString());

            // Shipping Date
            shippingPaper.ShippingDate = ShippingPaperDataRow["SP_SHIPPING_DATE"].ToString();
            // The check is textual, against DateTime.MinValue formatted in the current culture, so
            // it matches only dates stored in that same format.
            if (shippingPaper.ShippingDate == DateTime.MinValue.ToString())
                shippingPaper.ShippingDate = DateTime.Now.ToShortDateString(); // Select Now instead of DateTime.MinValue

            var isAirShippingPaper = shippingPaper as ShippingPaperAir;
            if (isAirShippingPaper != null && !string.IsNullOrEmpty(ShippingPaperDataRow["SP_ORIGINAL_ELECTRONICALLY_RECEIVED"].ToString()))
                isAirShippingPaper.OriginalReceivedElectronically = bool.Parse(ShippingPaperDataRow["SP_ORIGINAL_ELECTRONICALLY_RECEIVED"].ToString());

            shippingPaper.Name.CurrentCulture = ShippingPaperDataRow["SP_NAME"].ToString();
            shippingPaper.Description.CurrentCulture = ShippingPaperDataRow["SP_DESCRIPTION"].ToString();
            shippingPaper.Reference = ShippingPaperDataRow["SP_REFERENCE"].ToString();
            shippingPaper.AdditionalHandlingInformation = ShippingPaperDataRow["SP_ADDITIONAL_HANDLING_INFORMATION"].ToString();

            if (isRoadShippingPaper != null && !string.IsNullOrEmpty(ShippingPaperDataRow["SP_ROAD_USE_EXQ"].ToString()))
                isRoadShippingPaper.UseExemptionQuantityRule = bool.Parse(ShippingPaperDataRow["SP_ROAD_USE_EXQ"].ToString());

            var layoutID = shippingPaper.Layout.ID;
            // A layout ID that does not parse keeps the layout the new paper started with; the
            // title then always comes from the layout's default title.
            if (int.TryParse(ShippingPaperDataRow["SP_LAYOUT_FID"].ToString(), out layoutID))
                shippingPaper.Layout = EntityObject<ShippingPaperLayout>.Get(layoutID);

            shippingPaper.Title.CurrentCulture = shippingPaper.Layout.DefaultTitle.CurrentCulture;

            if (shippingPaper is ShippingPaperSea)
            {
                var shippingPaperSea = shippingPaper as ShippingPaperSea;
                shippingPaperSea.ShippingPaperPackingCertificate.ContainerVehicleIdentification = ShippingPaperDataRow["PACKINGCERTIFICATE_VEHICLECONTAINERIDENTIFICATION"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.GrossMass = ShippingPaperDataRow["PACKINGCERTIFICATE_CONTAINERGROSSMASS"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.SealNumbers = ShippingPaperDataRow["PACKINGCERTIFICATE_SEALNUMBERS"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.SignatoryName = ShippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYNAME"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.SignatoryRole = ShippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYROLE"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.SignatoryCompanyName = ShippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYCOMPANYNAME"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.PackingPlace = ShippingPaperDataRow["PACKINGCERTIFICATE_PACKINGPLACE"].ToString();
                shippingPaperSea.ShippingPaperPackingCertificate.PackingDate = ShippingPaperDataRow["PACKINGCERTIFICATE_PACKINGDATE"].ToString();

                // An empty multimodal cell counts as false; any other text must be "true" or
                // "false".
                shippingPaperSea.IncludeRoadShipment = bool.Parse(string.IsNullOrEmpty(ShippingPaperDataRow["SP_IS_MULTIMODAL"].ToString()) ? "False" : ShippingPaperDataRow["SP_IS_MULTIMODAL"].ToString());
            }

            if (isAirShippingPaper != null)
                isAirShippingPaper.IncludeRoadShipment = bool.Parse(string.IsNullOrEmpty(ShippingPaperDataRow["SP_IS_MULTIMODAL"].ToString()) ? "False" : ShippingPaperDataRow["SP_IS_MULTIMODAL"].ToString());

            bool printArticleNumber;
            // Taken from the configuration for every paper, not from the row; an unparsable value
            // keeps the paper's default.
            if (bool.TryParse(GetConfigurationValue("PrintArticleNumber"), out printArticleNumber))
                shippingPaper.PrintArticleNumber = printArticleNumber;

            // SetShippingPaper joins the mode-specific fields with ';' in the order read below, so
            // the positions here must stay in that order; positions the list does not reach become
            // empty.
            shippingPaper.SpecificAttributes = ShippingPaperDataRow["SP_CUSTOM"].ToString();

            if (shippingPaper is ShippingPaperSea)
            {
                (shippingPaper as ShippingPaperSea).PortOfDeparture = shippingPaper.SpecificAttributeList.Count() >= 1 ? shippingPaper.SpecificAttributeList[0] : string.Empty;
                (shippingPaper as ShippingPaperSea).PortOfDestination = shippingPaper.SpecificAttributeList.Count() >= 2 ? shippingPaper.SpecificAttributeList[1] : string.Empty;
                (shippingPaper as ShippingPaperSea).SignatoryCompanyName = shippingPaper.SpecificAttributeList.Count() >= 3 ? shippingPaper.SpecificAttributeList[2] : string.Empty;
                (shippingPaper as ShippingPaperSea).EmergencyTelephoneNumber = shippingPaper.SpecificAttributeList.Count() >= 4 ? shippingPaper.SpecificAttributeList[3] : string.Empty;
                (shippingPaper as ShippingPaperSea).SignatoryName = shippingPaper.SpecificAttributeList.Count() >= 5 ? shippingPaper.SpecificAttributeList[4] : string.Empty;
                (shippingPaper as ShippingPaperSea).SignatoryTitle = shippingPaper.SpecificAttributeList.Count() >= 6 ? shippingPaper.SpecificAttributeList[5] : string.Empty;
                (shippingPaper as ShippingPaperSea).SignatoryPlace = shippingPaper.SpecificAttributeList.Count() >= 7 ? shippingPaper.SpecificAttributeList[6] : string.Empty;
            }
            else if (shippingPaper is ShippingPaperAir)
            {
                (shippingPaper as ShippingPaperAir).PortOfDeparture = shippingPaper.SpecificAttributeList.Count() >= 1 ? shippingPaper.SpecificAttributeList[0] : string.Empty;
                (shippingPaper as ShippingPaperAir).PortOfDestination = shippingPaper.SpecificAttributeList.Count() >= 2 ? shippingPaper.SpecificAttributeList[1] : string.Empty;
                (shippingPaper as ShippingPaperAir).AirWaybill = shippingPaper.SpecificAttributeList.Count() >= 3 ? shippingPaper.SpecificAttributeList[2] : string.Empty;
                (shippingPaper as ShippingPaperAir).EmergencyTelephoneNumber = shippingPaper.SpecificAttributeList.Count() >= 4 ? shippingPaper.SpecificAttributeList[3] : string.Empty;
                (shippingPaper as ShippingPaperAir).SignatoryName = shippingPaper.SpecificAttributeList.Count() >= 5 ? shippingPaper.SpecificAttributeList[4] : string.Empty;
            }

            // Only live items of this paper are used; the parent ID "0" marks top-level items.
            var dangerousGoodItems = GetFilteredShippingPaperItemTable(int.Parse(ShippingPaperDataRow["SP_ID"].ToString()), User);
            foreach (DataRow articleItemDataRow in dangerousGoodItems.Rows)
            {
                try
                {
                    // only top-level items are added here, their children are loaded recursively
                    if (articleItemDataRow["SPI_PARENT_SHIPPING_PAPER_ITEM_ID"].ToString() == "0")
                        shippingPaper.AddArticleItem(GetShippingPaperItem(dangerousGoodItems, int.Parse(articleItemDataRow["SPI_ID"].ToString())), false);
                }
                catch (Exception e)
                {
                    // The message keeps the item ID, the stack trace and the inner message, or "-"
                    // when there is none.
                    throw new SimplyShippingImportException(string.Format("Import ArticleItem ID {0}: {1}\r\n{2}\r\nInner: {3}", articleItemDataRow["SPI_ID"], e.Message, e.StackTrace, e.InnerException?.Message ?? "-"));
                }
            }

            return shippingPaper;
        }

        /// <summary>
        /// Saves a paper row and, unless ExceptArticleItems is set, its items. The carrier is taken
        /// from the layout and stored in the shared transportMode, which each item save uses to
        /// choose its package state and dangerous good. User must not be null.
        /// </summary>
        public static void SetShippingPaper(IShippingPaper ShippingPaper, User User, bool ExceptArticleItems = false)
        {
            if (ShippingPaper != null)
            {
                CheckAndImportCsvDataIfRequired(User);

                transportMode = ShippingPaper.Layout.TransportMode;

                DataRow shippingPaperDataRow;
                if (ShippingPaper.ID == 0)
                {
                    // New papers get the next ID of the user's table, and the entity takes it so
                    // its items can point to it.
                    shippingPaperDataRow = AddNewRow(SHIPPING_PAPER_TABLENAME, User.Login);
                    ShippingPaper.ID = int.Parse(shippingPaperDataRow[0].ToString());
                }
                else
                    shippingPaperDataRow = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, User.Login)].Rows.Find(ShippingPaper.ID.ToString());

                shippingPaperDataRow["SP_CARRIER"] = Enum.GetName(typeof(TransportMode), transportMode);
                // Double quotes are replaced before the text is stored, as in all free text
                // written here.
                shippingPaperDataRow["SP_SHIPPER_TEXT"] = ReplaceForbiddenTextParserChar(ShippingPaper.ShipperText);
                shippingPaperDataRow["SP_CONSIGNEE_TEXT"] = ReplaceForbiddenTextParserChar(ShippingPaper.ConsigneeText);

                if (ShippingPaper is ShippingPaperRoad)
                    shippingPaperDataRow["SP_DELIVERY_SALE"] = (ShippingPaper as ShippingPaperRoad).DeliverySale.ToString();

                shippingPaperDataRow["SP_REFERENCE"] = ShippingPaper.Reference;
                shippingPaperDataRow["SP_ADDITIONAL_HANDLING_INFORMATION"] = ReplaceForbiddenTextParserChar(ShippingPaper.AdditionalHandlingInformation);
                shippingPaperDataRow["SP_SHIPPING_DATE"] = ShippingPaper.ShippingDate;

                if (ShippingPaper is ShippingPaperAir)
                    shippingPaperDataRow["SP_ORIGINAL_ELECTRONICALLY_RECEIVED"] = (ShippingPaper as ShippingPaperAir).OriginalReceivedElectronically.ToString();

                shippingPaperDataRow["SP_NAME"] = ReplaceForbiddenTextParserChar(ShippingPaper.Name.CurrentCulture);
                shippingPaperDataRow["SP_DESCRIPTION"] = ReplaceForbiddenTextParserChar(ShippingPaper.Description.CurrentCulture);

                if (ShippingPaper is ShippingPaperRoad)
                    shippingPaperDataRow["SP_ROAD_USE_EXQ"] = (ShippingPaper as ShippingPaperRoad).UseExemptionQuantityRule.ToString();
                shippingPaperDataRow["SP_LAYOUT_FID"] = ShippingPaper.Layout.ID.ToString();

                if (ShippingPaper is ShippingPaperSea)
                {
                    var shippingPaperSea = ShippingPaper as ShippingPaperSea;
                    shippingPaperDataRow["PACKINGCERTIFICATE_VEHICLECONTAINERIDENTIFICATION"] = shippingPaperSea.ShippingPaperPackingCertificate.ContainerVehicleIdentification;
                    shippingPaperDataRow["PACKINGCERTIFICATE_CONTAINERGROSSMASS"] = shippingPaperSea.ShippingPaperPackingCertificate.GrossMass;
                    shippingPaperDataRow["PACKINGCERTIFICATE_SEALNUMBERS"] = shippingPaperSea.ShippingPaperPackingCertificate.SealNumbers;
                    shippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYNAME"] = shippingPaperSea.ShippingPaperPackingCertificate.SignatoryName;
                    shippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYROLE"] = shippingPaperSea.ShippingPaperPackingCertificate.SignatoryRole;
                    shippingPaperDataRow["PACKINGCERTIFICATE_SIGNATORYCOMPANYNAME"] = shippingPaperSea.ShippingPaperPackingCertificate.SignatoryCompanyName;
                    shippingPaperDataRow["PACKINGCERTIFICATE_PACKINGPLACE"] = shippingPaperSea.ShippingPaperPackingCertificate.PackingPlace;
                    shippingPaperDataRow["PACKINGCERTIFICATE_PACKINGDATE"] = shippingPaperSea.ShippingPaperPackingCertificate.PackingDate;

                    shippingPaperDataRow["SP_IS_MULTIMODAL"] = shippingPaperSea.IncludeRoadShipment.ToString();
                }

                if (ShippingPaper is ShippingPaperAir)
                    shippingPaperDataRow["SP_IS_MULTIMODAL"] = (ShippingPaper as ShippingPaperAir).IncludeRoadShipment.ToString();

                // Sea and air papers store their extra fields as one ';'-joined text in SP_CUSTOM,
                // in the order GetShippingPaper splits them back.
                if (transportMode == TransportMode.Sea)
                    ShippingPaper.SpecificAttributes = string.Join(";", (ShippingPaper as ShippingPaperSea).PortOfDeparture, (ShippingPaper as ShippingPaperSea).PortOfDestination, (ShippingPaper as ShippingPaperSea).SignatoryCompanyName, (ShippingPaper as ShippingPaperSea).EmergencyTelephoneNumber, (ShippingPaper as ShippingPaperSea).SignatoryName, (ShippingPaper as ShippingPaperSea).SignatoryTitle, (ShippingPaper as ShippingPaperSea).SignatoryPlace);
                else if (transportMode == TransportMode.Air)
                    ShippingPaper.SpecificAttributes = string.Join(";", (ShippingPaper as ShippingPaperAir).PortOfDeparture, (ShippingPaper as ShippingPaperAir).PortOfDestination, (ShippingPaper as ShippingPaperAir).AirWaybill, (ShippingPaper as ShippingPaperAir).EmergencyTelephoneNumber, (ShippingPaper as ShippingPaperAir).SignatoryName);

                shippingPaperDataRow["SP_CUSTOM"] = ShippingPaper.SpecificAttributes;

                // The paper file is exported before the items, so a failure while saving items
                // leaves the paper row saved.
                ExportCsvData(SHIPPING_PAPER_TABLENAME, User.Login);

                if (!ExceptArticleItems)
                    foreach (var articleItem in ShippingPaper.ArticleItems)
                        SetShippingPaperItem(ShippingPaper.ID, transportMode, articleItem, User, 0, false);

                // Runs even when items were skipped, so the item file always matches memory after
                // a save.
                ExportCsvData(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
            }
        }

        /// <summary>
        /// Only the paper row is flagged; its item rows stay as they are.
        /// </summary>
        public static void RemoveShippingPaper(int ShippingPaperId, User User)
        {
            if (ShippingPaperId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var shippingPaperDataRow = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_TABLENAME, User.Login)].Rows.Find(ShippingPaperId.ToString());
                if (shippingPaperDataRow != null)
                {
                    shippingPaperDataRow["SP_DELETED"] = true.ToString();
                    ExportCsvData(SHIPPING_PAPER_TABLENAME, User.Login);
                }
            }
        }

        /// <summary>
        /// Built from the user's address table; zip and place are joined with one space only when a
        /// zip exists, so "12345" and "Town" give "12345 Town" and an empty zip gives "Town". User
        /// must not be null.
        /// </summary>
        public static AddressListEntry GetAddressListEntry(int AddressId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var address = GetAddress(AddressId, User.Login);
            var listEntry = new AddressListEntry();
            listEntry.ID = address.ID;
            listEntry.Filter = (address.CustomerNumber + address.CompanyName + address.CompanyAddon + address.AddressLine1 + address.AddressLine2 + address.AddressLine3 + address.ZipCode + address.Place + address.Country).ToLower();
            listEntry.CustomerNumber = address.CustomerNumber;
            listEntry.CompanyName = address.CompanyName;
            listEntry.CompanyAddon = address.CompanyAddon;
            listEntry.AddressLine1 = address.AddressLine1;
            listEntry.AddressLine2 = address.AddressLine2;
            listEntry.AddressLine3 = address.AddressLine3;
            listEntry.ZipCodeAndPlace = address.ZipCode + (string.IsNullOrEmpty(address.ZipCode) ? address.Place : " " + address.Place);
            listEntry.Country = address.Country;
            return listEntry;
        }

        /// <summary>
        /// Projects live rows of the user's address table; the filter joins customer number, names,
        /// address lines, zip, place and country, lower-cased.
        /// </summary>
        public static List<AddressListEntry> GetAddressListEntries(User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return (from addressDataRow in simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, User.Login)].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(addressDataRow["ADRESS_DELETED"].ToString()) ? addressDataRow["ADRESS_DELETED"]?.ToString() : "false")
                    select new AddressListEntry()
                    {
                        ID = int.Parse(addressDataRow["ADRESS_ID"].ToString()),
                        Filter = string.Format("{0}{1}{2}{3}{4}{5}{6}{7}{8}", addressDataRow["ADRESS_CUSTOMER_NR"], addressDataRow["ADRESS_NAME_1"], addressDataRow["ADRESS_NAME_2"], addressDataRow["ADRESS_ADRESS_1"], addressDataRow["ADRESS_ADRESS_2"], addressDataRow["ADRESS_ADRESS_3"], addressDataRow["ADRESS_ZIP"], addressDataRow["ADRESS_PLACE"], addressDataRow["ADRESS_COUNTRY"]).ToLower(),
                        User = User.Login,
                        CustomerNumber = addressDataRow["ADRESS_CUSTOMER_NR"].ToString(),
                        CompanyName = addressDataRow["ADRESS_NAME_1"].ToString(),
                        CompanyAddon = addressDataRow["ADRESS_NAME_2"].ToString(),
                        AddressLine1 = addressDataRow["ADRESS_ADRESS_1"].ToString(),
                        AddressLine2 = addressDataRow["ADRESS_ADRESS_2"].ToString(),
                        AddressLine3 = addressDataRow["ADRESS_ADRESS_3"].ToString(),
                        ZipCodeAndPlace = string.Format("{0}{1}", addressDataRow["ADRESS_ZIP"], string.IsNullOrEmpty(addressDataRow["ADRESS_ZIP"].ToString()) ? addressDataRow["ADRESS_PLACE"] : " " + addressDataRow["ADRESS_PLACE"]?.ToString()),
                        Country = addressDataRow["ADRESS_COUNTRY"].ToString(),
                    }).ToList();
        }

        /// <summary>
        /// Same per-user loading as GetAllShippingPaperListEntries: shared reload, then each user's
        /// tables, entries copied before moving on, missing tables skipped.
        /// </summary>
        public static List<AddressListEntry> GetAllAddressListEntries()
        {
            var returnAddressListEntries = new List<AddressListEntry>();
            foreach (var user in GetUsers())
            {
                CheckAndImportCsvDataIfRequired(user);

                if (simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, user.Login)] != null)
                    returnAddressListEntries.AddRange((from addressDataRow in simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, user.Login)].AsEnumerable()
                                                       where !bool.Parse(!string.IsNullOrEmpty(addressDataRow["ADRESS_DELETED"].ToString()) ? addressDataRow["ADRESS_DELETED"]?.ToString() : "false")
                                                       select new AddressListEntry()
                                                       {
                                                           ID = int.Parse(addressDataRow["ADRESS_ID"].ToString()),
                                                           Filter = string.Format("{0}{1}{2}{3}{4}{5}{6}{7}{8}", addressDataRow["ADRESS_CUSTOMER_NR"], addressDataRow["ADRESS_NAME_1"], addressDataRow["ADRESS_NAME_2"], addressDataRow["ADRESS_ADRESS_1"], addressDataRow["ADRESS_ADRESS_2"], addressDataRow["ADRESS_ADRESS_3"], addressDataRow["ADRESS_ZIP"], addressDataRow["ADRESS_PLACE"], addressDataRow["ADRESS_COUNTRY"]).ToLower(),
                                                           User = user.Login,
                                                           CustomerNumber = addressDataRow["ADRESS_CUSTOMER_NR"].ToString(),
                                                           CompanyName = addressDataRow["ADRESS_NAME_1"].ToString(),
                                                           CompanyAddon = addressDataRow["ADRESS_NAME_2"].ToString(),
                                                           AddressLine1 = addressDataRow["ADRESS_ADRESS_1"].ToString(),
                                                           AddressLine2 = addressDataRow["ADRESS_ADRESS_2"].ToString(),
                                                           AddressLine3 = addressDataRow["ADRESS_ADRESS_3"].ToString(),
                                                           ZipCodeAndPlace = string.Format("{0}{1}", addressDataRow["ADRESS_ZIP"], string.IsNullOrEmpty(addressDataRow["ADRESS_ZIP"].ToString()) ? addressDataRow["ADRESS_PLACE"] : " " + addressDataRow["ADRESS_PLACE"]?.ToString()),
                                                           Country = addressDataRow["ADRESS_COUNTRY"].ToString(),
                                                       }).ToList());
            }

            return returnAddressListEntries;
        }

        /// <summary>
        /// A null user reads the shared address table, because the empty name gives the unprefixed
        /// table.
        /// </summary>
        public static Client.Address GetAddress(int AddressId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return GetAddress(AddressId, User?.Login ?? string.Empty);
        }

        /// <summary>
        /// A non-positive ID or a missing row gives a fresh address; the ID is copied only for
        /// non-persisted entities, and an empty US-notation cell leaves that flag unchanged.
        /// </summary>
        private static Client.Address GetAddress(int AddressId, string UserName = "")
        {
            var address = EntityObject<Client.Address>.GetNew();
            if (AddressId > 0)
            {
                var addressDataRow = simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, UserName)].Rows.Find(AddressId.ToString());
                if (addressDataRow != null)
                {
                    if (IsClientEntityTransient())
                        address.ID = int.Parse(addressDataRow["ADRESS_ID"]?.ToString() ?? "0");
                    address.Name = addressDataRow["ADRESS_NAME"].ToString();
                    address.Description = addressDataRow["ADRESS_DESCRIPTION"].ToString();
                    address.CustomerNumber = addressDataRow["ADRESS_CUSTOMER_NR"].ToString();
                    address.Title = addressDataRow["ADRESS_TITLE"].ToString();
                    address.CompanyName = addressDataRow["ADRESS_NAME_1"].ToString();
                    address.CompanyAddon = addressDataRow["ADRESS_NAME_2"].ToString();
                    address.AddressLine1 = addressDataRow["ADRESS_ADRESS_1"].ToString();
                    address.AddressLine2 = addressDataRow["ADRESS_ADRESS_2"].ToString();
                    address.AddressLine3 = addressDataRow["ADRESS_ADRESS_3"].ToString();
                    address.PoBox = addressDataRow["ADRESS_POBOX"].ToString();
                    address.ZipCode = addressDataRow["ADRESS_ZIP"].ToString();
                    address.Place = addressDataRow["ADRESS_PLACE"].ToString();
                    address.State = addressDataRow["ADRESS_STATE"].ToString();
                    if (!string.IsNullOrEmpty(addressDataRow["ADRESS_IS_NOTATION_USA"].ToString()))
                        address.IsNotationUsa = bool.Parse(addressDataRow["ADRESS_IS_NOTATION_USA"].ToString());
                    address.Country = addressDataRow["ADRESS_COUNTRY"].ToString();
                }
            }
            return address;
        }

        /// <summary>
        /// New addresses go into the user's prefixed table, or into the shared one when User is
        /// null. The table name is prefixed before AddNewRow, which is then given an empty user so
        /// the name is not prefixed twice.
        /// </summary>
        public static void SetAddress(Client.Address Address, User User)
        {
            if (Address != null)
            {
                CheckAndImportCsvDataIfRequired(User);

                DataRow addressDataRow;
                if (Address.ID == 0)
                {
                    addressDataRow = AddNewRow(GetTableName(ADDRESS_TABLENAME, User?.Login ?? string.Empty), string.Empty);
                    Address.ID = int.Parse(addressDataRow[0].ToString());
                }
                else
                    addressDataRow = simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, User?.Login ?? string.Empty)].Rows.Find(Address.ID.ToString());

                // A double quote becomes two apostrophes, so a stored text reads back as Say
                // ''Hi'' where Say "Hi" was entered.
                addressDataRow["ADRESS_NAME"] = ReplaceForbiddenTextParserChar(Address.Name);
                addressDataRow["ADRESS_DESCRIPTION"] = ReplaceForbiddenTextParserChar(Address.Description);
                addressDataRow["ADRESS_CUSTOMER_NR"] = ReplaceForbiddenTextParserChar(Address.CustomerNumber);
                addressDataRow["ADRESS_TITLE"] = ReplaceForbiddenTextParserChar(Address.Title);
                addressDataRow["ADRESS_NAME_1"] = ReplaceForbiddenTextParserChar(Address.CompanyName);
                addressDataRow["ADRESS_NAME_2"] = ReplaceForbiddenTextParserChar(Address.CompanyAddon);
                addressDataRow["ADRESS_ADRESS_1"] = ReplaceForbiddenTextParserChar(Address.AddressLine1);
                addressDataRow["ADRESS_ADRESS_2"] = ReplaceForbiddenTextParserChar(Address.AddressLine2);
                addressDataRow["ADRESS_ADRESS_3"] = ReplaceForbiddenTextParserChar(Address.AddressLine3);
                addressDataRow["ADRESS_POBOX"] = ReplaceForbiddenTextParserChar(Address.PoBox);
                addressDataRow["ADRESS_ZIP"] = ReplaceForbiddenTextParserChar(Address.ZipCode);
                addressDataRow["ADRESS_PLACE"] = ReplaceForbiddenTextParserChar(Address.Place);
                addressDataRow["ADRESS_STATE"] = ReplaceForbiddenTextParserChar(Address.State);
                addressDataRow["ADRESS_IS_NOTATION_USA"] = Address.IsNotationUsa.ToString();
                addressDataRow["ADRESS_COUNTRY"] = ReplaceForbiddenTextParserChar(Address.Country);

                ExportCsvData(ADDRESS_TABLENAME, User?.Login ?? string.Empty);
            }
        }

        /// <summary>
        /// The lookup uses User.Login and needs a user, while the export also accepts none.
        /// </summary>
        public static void RemoveAddress(int AddressId, User User)
        {
            if (AddressId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var addressDataRow = simplyShippingDataSet.Tables[GetTableName(ADDRESS_TABLENAME, User.Login)].Rows.Find(AddressId.ToString());
                if (addressDataRow != null)
                {
                    addressDataRow["ADRESS_DELETED"] = true.ToString();
                    ExportCsvData(ADDRESS_TABLENAME, User?.Login ?? string.Empty);
                }
            }
        }

        /// <summary>
        /// The user only decides which tables are loaded; the contact itself always comes from the
        /// shared CONTACT table, since the inner call passes no user name.
        /// </summary>
        public static Client.Person GetPerson(int PersonId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return GetPerson(PersonId);
        }

        private static Client.Person GetPerson(int PersonId, string UserName = "")
        {
            var person = TELTATRA.PELSALIA.Base.Client.Person.GetNew();
            if (PersonId > 0)
            {
                // A missing contact table or row gives a fresh person instead of failing.
                var personDataRow = simplyShippingDataSet.Tables[GetTableName(CONTACT_TABLENAME, UserName)]?.Rows.Find(PersonId.ToString());
                if (personDataRow != null)
                {
                    if (IsClientEntityTransient())
                        person.ID = int.Parse(personDataRow["CONTACT_ID"]?.ToString() ?? "0");
                    // An empty address link becomes 0; each found contact is marked as main
                    // contact.
                    person.AdressID = string.IsNullOrEmpty(personDataRow["ADRESS_FID"].ToString()) ? 0 : int.Parse(personDataRow["ADRESS_FID"].ToString());
                    person.Title = personDataRow["CONTACT_TITLE"].ToString();
                    person.Name = personDataRow["CONTACT_SURNAME"].ToString();
                    person.Forename = personDataRow["CONTACT_NAME"].ToString();
                    person.PhoneNumber = personDataRow["CONTACT_PHONE"].ToString();
                    person.EmailAddress = personDataRow["CONTACT_EMAIL"].ToString();
                    person.MobileNumber = personDataRow["CONTACT_MOBILE"].ToString();
                    person.IsMainContact = true;
                }
            }
            return person;
        }

        /// <summary>
        /// Contacts are always saved to the shared table and file; ADRESS_FID is not written here,
        /// so an existing row keeps its link and a new row has none.
        /// </summary>
        public static void SetPerson(Client.Person Person, User User)
        {
            if (Person != null)
            {
                CheckAndImportCsvDataIfRequired(User);

                DataRow personDataRow;
                if (Person.ID == 0)
                {
                    personDataRow = AddNewRow(CONTACT_TABLENAME, string.Empty);
                    Person.ID = int.Parse(personDataRow[0].ToString());
                }
                else
                    personDataRow = simplyShippingDataSet.Tables[CONTACT_TABLENAME].Rows.Find(Person.ID.ToString());

                personDataRow["CONTACT_TITLE"] = Person.Title;
                personDataRow["CONTACT_SURNAME"] = Person.Name;
                personDataRow["CONTACT_NAME"] = Person.Forename;
                personDataRow["CONTACT_PHONE"] = Person.PhoneNumber;
                personDataRow["CONTACT_EMAIL"] = Person.EmailAddress;
                personDataRow["CONTACT_MOBILE"] = Person.MobileNumber;

                ExportCsvData(CONTACT_TABLENAME, string.Empty);
            }
        }

        /// <summary>
        /// Reads from the whole user item table rather than one paper's live rows, so flagged
        /// children are included; a non-positive ID gives a fresh item.
        /// </summary>
        public static ArticleItem GetShippingPaperItem(int ArticleItemId, User User)
        {
            if (ArticleItemId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var dangerousGoodItems = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, User.Login)];
                return GetShippingPaperItem(dangerousGoodItems, ArticleItemId);
            }
            return ArticleItem.GetNew();
        }

        /// <summary>
        /// Builds an item and, for composite states, its children from a table of item rows. The
        /// package state decides which groups are read: below Overpack the rule flags, article
        /// data, dangerous good and quantities; up to SinglePacking the dangerous good;
        /// SinglePacking to AllPackedInOne the packaging code; Overpack only the marked
        /// identification.
        /// </summary>
        private static ArticleItem GetShippingPaperItem(DataTable DangerousGoodItems, int ArticleItemId)
        {
            var articleItem = ArticleItem.GetNew();
            var articleItemDataRow = DangerousGoodItems.Rows.Find(ArticleItemId.ToString());
            PackageState packageState;
            // An unknown state text leaves the enum at its default value.
            Enum.TryParse(articleItemDataRow["SPI_PACKAGE_STATE"].ToString(), out packageState);
            if (IsClientEntityTransient())
                articleItem.ID = int.Parse(articleItemDataRow["SPI_ID"]?.ToString() ?? "0");
            articleItem.Packaging.IsOverpack = packageState == PackageState.Overpack;
            // An empty count becomes 1; a non-empty text that does not parse becomes 0, because
            // TryParse writes 0 on failure.
            articleItem.CountOfArticles = ConvertTextToInteger(articleItemDataRow["SPI_COUNT_OF_ARTICLES"]?.ToString() ?? "1", 1);

            if (!string.IsNullOrEmpty(articleItemDataRow["SPI_PACKAGING_TYPE"]?.ToString() ?? string.Empty))
                articleItem.Packaging.Type.SetFromArray(articleItemDataRow["SPI_PACKAGING_TYPE"].ToString().Split(LANGUAGE_STRING_DELIMITER));

            // The packaging type counts as alternative whenever its text matches no known package
            // type.
            articleItem.Packaging.UseAlternativeType = PackageType.Get(articleItem.Packaging.Type).ID <= 0;

            if ((int)packageState < (int)PackageState.Overpack)
            {
                var articleListDataTable = simplyShippingDataSet.Tables[ARTICLE_TABLENAME];

                // An empty excepted-quantities cell means off, while an empty limited-quantities
                // or aircraft cell leaves the rule as the new item has it.
                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_USE_EQ"]?.ToString() ?? string.Empty))
                    articleItem.SetUseQuantityRule(QuantityRule.ExceptedQuantities, bool.Parse(articleItemDataRow["SPI_USE_EQ"]?.ToString() ?? "false"));
                else
                    articleItem.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_USE_LQ"]?.ToString() ?? string.Empty))
                    articleItem.SetUseQuantityRule(QuantityRule.LimitedQuantities, bool.Parse(articleItemDataRow["SPI_USE_LQ"]?.ToString() ?? "true") && bool.Parse(GetConfigurationValue("UseLimitedQuantityRule") ?? "true"));
                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_USE_PAX"]?.ToString() ?? string.Empty))
                    articleItem.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, bool.Parse(articleItemDataRow["SPI_USE_PAX"]?.ToString() ?? "true"));

                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_SECTION_IB"]?.ToString() ?? string.Empty))
                    articleItem.TransportationProperty.IsLithiumBatteryShipmentModeIB = bool.Parse(articleItemDataRow["SPI_SECTION_IB"]?.ToString() ?? "false");

                // An empty cell or a value at or below the sentinel marks the item as having no
                // flashpoint.
                articleItem.TransportationProperty.HasNoFlashpoint = string.IsNullOrEmpty(articleItemDataRow["SPI_FLASHPOINT"].ToString()) || GetFlashpoint(articleItemDataRow) <= NO_FLASHPOINT_VALUE;
                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_SEGREGATION_GROUP"]?.ToString() ?? string.Empty))
                    articleItem.TransportationProperty.SegregationGroup = articleItemDataRow["SPI_SEGREGATION_GROUP"]?.ToString();

                // SPI_ARTICLE_LIST_ID holds the article's AL_ID (see SetShippingPaperItem) and is
                // looked up by primary key: deleted articles are dropped at load, so a row
                // position would give another article.
                var articleListRowIndexNumber = ConvertTextToInteger(articleItemDataRow["SPI_ARTICLE_LIST_ID"]?.ToString() ?? "0");
                var articleListDataRow = articleListDataTable.Rows.Find(articleListRowIndexNumber.ToString());
                if (articleListDataRow != null)
                {
                    articleItem.ArticleNumber = articleListDataRow["AL_ARTICLE_NUMBER"].ToString();
                    articleItem.Name.SetFromArray(articleListDataRow["AL_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                    articleItem.Description1.SetFromArray(articleListDataRow["AL_DESCRIPTION_1"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                    articleItem.Description2.SetFromArray(articleListDataRow["AL_DESCRIPTION_2"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                }
                if (!string.IsNullOrEmpty(articleItemDataRow["SPI_USE_TOTAL_QUANTITIES"]?.ToString() ?? string.Empty))
                    articleItem.IsTotalQuantity = bool.Parse(articleItemDataRow["SPI_USE_TOTAL_QUANTITIES"].ToString());

                // Dangerous good data are read for single packings and the states ordered below
                // them.
                if ((int)packageState <= (int)PackageState.SinglePacking)
                {
                    // try to set dangerous good first from the article list if the item's article is found there
                    if (articleListDataRow != null)
                        SetTransportionPropertiesFromArticle(ref articleItem, articleListDataRow);
                    // otherwise set it via the dangerous good id
                    else if (ConvertTextToInteger(articleItemDataRow["SPI_DANGEROUS_GOOD_ID"]?.ToString() ?? "0") > 0)
                    {
                        // The shared transportMode from the paper being loaded decides which
                        // mode's dangerous good the stored ID refers to.
                        articleItem.SetDangerousGood(transportMode, ConvertTextToInteger(articleItemDataRow["SPI_DANGEROUS_GOOD_ID"]?.ToString() ?? "0"));
                        articleItem.TransportationProperty.AlternativeProperShippingName.SetFromArray(articleItemDataRow["SPI_ALTERNATIVE_PROPER_SHIPPING_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                        articleItem.TransportationProperty.UseAlternativeProperShippingName = !string.IsNullOrEmpty(articleItem.TransportationProperty.AlternativeProperShippingName.Get(transportMode));
                        articleItem.TransportationProperty.TechnicalName.SetFromArray(articleItemDataRow["SPI_TECHNICAL_NAME"].ToString().Split(LANGUAGE_STRING_DELIMITER));
                        articleItem.HazardSubstance.LowerFlashpoint = GetFlashpoint(articleItemDataRow);

                        if (!string.IsNullOrEmpty(articleItemDataRow["SPI_IS_EHS"]?.ToString() ?? string.Empty))
                            articleItem.TransportationProperty.IsEnvironmentallyHazardous = bool.Parse(articleItemDataRow["SPI_IS_EHS"].ToString());
                        if (!string.IsNullOrEmpty(articleItemDataRow["SPI_IS_WAIST"]?.ToString() ?? string.Empty))
                            articleItem.IsWaist = bool.Parse(articleItemDataRow["SPI_IS_WAIST"].ToString());
                    }
                }

                // Stored quantities fill either the item's totals or its substance quantities,
                // following SPI_USE_TOTAL_QUANTITIES; commas become dots before parsing.
                if (articleItem.IsTotalQuantity)
                {
                    articleItem.TotalQuantities.NetWeight.SetFromString(articleItemDataRow["SPI_NET_WEIGHT"].ToString().Replace(',', '.'));
                    articleItem.TotalQuantities.NetVolume.SetFromString(articleItemDataRow["SPI_NET_VOLUME"].ToString().Replace(',', '.'));
                    articleItem.TotalQuantities.GrossWeight.SetFromString(articleItemDataRow["SPI_GROSS_WEIGHT"].ToString().Replace(',', '.'));
                    articleItem.TotalQuantities.NetExplosiveMass.SetFromString(articleItemDataRow["SPI_NET_EXPLOSIVE_MASS"].ToString().Replace(',', '.'));
                }
                else
                {
                    articleItem.HazardSubstance.Quantities.NetWeight.SetFromString(articleItemDataRow["SPI_NET_WEIGHT"].ToString().Replace(',', '.'));
                    articleItem.HazardSubstance.Quantities.NetVolume.SetFromString(articleItemDataRow["SPI_NET_VOLUME"].ToString().Replace(',', '.'));
                    articleItem.HazardSubstance.Quantities.GrossWeight.SetFromString(articleItemDataRow["SPI_GROSS_WEIGHT"].ToString().Replace(',', '.'));
                    articleItem.HazardSubstance.Quantities.NetExplosiveMass.SetFromString(articleItemDataRow["SPI_NET_EXPLOSIVE_MASS"].ToString().Replace(',', '.'));
                }


                // Packaging codes are read for states from SinglePacking to AllPackedInOne; an
                // explicit code wins over the default.
                if ((int)packageState >= (int)PackageState.SinglePacking && (int)packageState <= (int)PackageState.AllPackedInOne)
                {
                    if (!string.IsNullOrEmpty(articleItemDataRow["SPI_PACKAGING_UN_CODE"]?.ToString() ?? string.Empty))
                        articleItem.Packaging.UnCode = articleItemDataRow["SPI_PACKAGING_UN_CODE"].ToString();
                    else if (articleItem.Packaging.Type.IsUnset() && !articleItem.Packaging.UseAlternativeType)
                    {
                        var packageCode = PackageCode.Get(DEFAULT_PACKAGING_UNCODE);
                        var packageType = packageCode.PackageType;
                        articleItem.Packaging.Type.CurrentCulture = packageType.NameSingular.CurrentCulture;
                        articleItem.Packaging.Type.English = packageType.NameSingular.English;
                        articleItem.Packaging.UnCode = DEFAULT_PACKAGING_UNCODE;
                    }
                    if (!string.IsNullOrEmpty(articleItemDataRow["SPI_IS_EMPTY_PACKAGING"]?.ToString() ?? string.Empty))
                        articleItem.Packaging.IsEmpty = bool.Parse(articleItemDataRow["SPI_IS_EMPTY_PACKAGING"].ToString());
                }
            }
            else
                articleItem.Packaging.MarkedIdentification = articleItemDataRow["SPI_PACKAGING_IDENTIFICATION"].ToString();

            // The filter is set on the table's shared DefaultView; ToTable copies the matching
            // children before recursing, because each recursive call sets the filter again.
            var dataView = DangerousGoodItems.DefaultView;
            dataView.RowFilter = string.Format("SPI_PARENT_SHIPPING_PAPER_ITEM_ID = {0}", ArticleItemId);

            // Children are loaded only for states from CompositePacking upward, each through this
            // same method, so nesting of any depth is rebuilt.
            if ((int)packageState >= (int)PackageState.CompositePacking)
            {
                foreach (DataRow articleItemChildDataRow in dataView.ToTable().Rows)
                    articleItem.AddArticleItem(GetShippingPaperItem(DangerousGoodItems, int.Parse(articleItemChildDataRow["SPI_ID"].ToString())));
            }
            return articleItem;
        }

        /// <summary>
        /// Writes one item row and then its children. The row's state, rule flags and fields follow
        /// the item's package state for TransportMode; the article list link is set by article
        /// number; children get this item's ID as parent. Each child call exports the item file,
        /// and a top-level call exports only when Export is set.
        /// </summary>
        public static void SetShippingPaperItem(int ShippingPaperId, TransportMode TransportMode, ArticleItem ArticleItem, User User, int ParentItemId = 0, bool Export = true)
        {
            CheckAndImportCsvDataIfRequired(User);

            DataRow articleItemDataRow;
            if (ArticleItem.ID == 0)
            {
                articleItemDataRow = AddNewRow(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
                // The item takes the new ID before its children are saved, since they store it as
                // their parent.
                ArticleItem.ID = int.Parse(articleItemDataRow[0].ToString());
            }
            else
                articleItemDataRow = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, User.Login)].Rows.Find(ArticleItem.ID.ToString());

            articleItemDataRow["SPI_SHIPPING_PAPER_ID"] = ShippingPaperId.ToString();

            if (!string.IsNullOrEmpty(ArticleItem.ArticleNumber))
            {
                // The first article whose number matches ignoring case is linked by AL_ID; with no
                // match the cell keeps its previous value.
                var articleItemDataRowInArticleList = simplyShippingDataSet.Tables[ARTICLE_TABLENAME].AsEnumerable().FirstOrDefault(_articleItemDataRow => (_articleItemDataRow["AL_ARTICLE_NUMBER"]?.ToString().ToLower() ?? string.Empty) == ArticleItem.ArticleNumber.ToLower());
                if (articleItemDataRowInArticleList != null)
                    articleItemDataRow["SPI_ARTICLE_LIST_ID"] = articleItemDataRowInArticleList["AL_ID"].ToString();
            }

            articleItemDataRow["SPI_PARENT_SHIPPING_PAPER_ITEM_ID"] = ParentItemId.ToString();
            // Package states are stored per mode, and only the one for this mode is written.
            articleItemDataRow["SPI_PACKAGE_STATE"] = ArticleItem.PackageStates[(int)TransportMode].ToString();
            articleItemDataRow["SPI_USE_EQ"] = ArticleItem.UseQuantityRules[0].ToString();
            articleItemDataRow["SPI_USE_LQ"] = ArticleItem.UseQuantityRules[1].ToString();
            articleItemDataRow["SPI_USE_PAX"] = ArticleItem.UseQuantityRules[2].ToString();
            articleItemDataRow["SPI_SECTION_IB"] = ArticleItem.TransportationProperty.IsLithiumBatteryShipmentModeIB.ToString();
            articleItemDataRow["SPI_SEGREGATION_GROUP"] = !string.IsNullOrEmpty(ArticleItem.TransportationProperty.SegregationGroup) ? ArticleItem.TransportationProperty.SegregationGroup : (ArticleItem.TransportationProperty.DangerousGoodSea?.GetSegregationGroup(false) ?? string.Empty);
            // An overpack row stores only packaging type, count and marked identification; the
            // other cells keep their previous values.
            if (ArticleItem.PackageStates[(int)TransportMode] == PackageState.Overpack)
            {
                articleItemDataRow["SPI_PACKAGING_TYPE"] = ArticleItem.Packaging.Type.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["SPI_COUNT_OF_ARTICLES"] = ArticleItem.CountOfArticles.ToString();
                articleItemDataRow["SPI_PACKAGING_IDENTIFICATION"] = ArticleItem.Packaging.MarkedIdentification;
            }
            else
            {
                if ((int)ArticleItem.PackageStates[(int)TransportMode] <= (int)PackageState.SinglePacking)
                {
                    // The dangerous good of this mode, or 0 when there is none, is stored as a
                    // number rather than text.
                    articleItemDataRow["SPI_DANGEROUS_GOOD_ID"] = ArticleItem.TransportationProperty.DangerousGoods[(int)TransportMode]?.ID ?? 0;
                    articleItemDataRow["SPI_ALTERNATIVE_PROPER_SHIPPING_NAME"] = ArticleItem.TransportationProperty.AlternativeProperShippingName.GetString(LANGUAGE_STRING_DELIMITER);
                    articleItemDataRow["SPI_TECHNICAL_NAME"] = ArticleItem.TransportationProperty.TechnicalName.GetString(LANGUAGE_STRING_DELIMITER);
                    // Written in the current culture; GetFlashpoint turns a comma into a dot
                    // before parsing, so "23,5" reads back as 23.5.
                    articleItemDataRow["SPI_FLASHPOINT"] = ArticleItem.TransportationProperty.HasNoFlashpoint ? string.Empty : ArticleItem.HazardSubstance.LowerFlashpoint.ToString();
                    articleItemDataRow["SPI_IS_EHS"] = ArticleItem.TransportationProperty.IsEnvironmentallyHazardous.ToString();
                    articleItemDataRow["SPI_IS_WAIST"] = ArticleItem.IsWaist.ToString();
                }

                articleItemDataRow["SPI_IS_EMPTY_PACKAGING"] = ArticleItem.Packaging.IsEmpty.ToString();
                articleItemDataRow["SPI_USE_TOTAL_QUANTITIES"] = ArticleItem.IsTotalQuantity.ToString();
                articleItemDataRow["SPI_PACKAGING_TYPE"] = ArticleItem.Packaging.Type.GetString(LANGUAGE_STRING_DELIMITER);
                articleItemDataRow["SPI_PACKAGING_UN_CODE"] = ArticleItem.Packaging.UnCode;
                articleItemDataRow["SPI_COUNT_OF_ARTICLES"] = ArticleItem.CountOfArticles.ToString();

                if (ArticleItem.IsTotalQuantity)
                {
                    // Totals or substance quantities are written following IsTotalQuantity,
                    // matching the read in GetShippingPaperItem.
                    articleItemDataRow["SPI_NET_WEIGHT"] = ArticleItem.TotalQuantities.NetWeight.ToString();
                    articleItemDataRow["SPI_NET_VOLUME"] = ArticleItem.TotalQuantities.NetVolume.ToString();
                    articleItemDataRow["SPI_GROSS_WEIGHT"] = ArticleItem.TotalQuantities.GrossWeight.ToString();
                    articleItemDataRow["SPI_NET_EXPLOSIVE_MASS"] = ArticleItem.TotalQuantities.NetExplosiveMass.ToString();
                }
                else
                {
                    articleItemDataRow["SPI_NET_WEIGHT"] = ArticleItem.HazardSubstance.Quantities.NetWeight.ToString();
                    articleItemDataRow["SPI_NET_VOLUME"] = ArticleItem.HazardSubstance.Quantities.NetVolume.ToString();
                    articleItemDataRow["SPI_GROSS_WEIGHT"] = ArticleItem.HazardSubstance.Quantities.GrossWeight.ToString();
                    articleItemDataRow["SPI_NET_EXPLOSIVE_MASS"] = ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.ToString();
                }
            }

            foreach (var articleItemChild in ArticleItem.ChildArticleItems)
                SetShippingPaperItem(ShippingPaperId, TransportMode, articleItemChild, User, ArticleItem.ID, true);

            if (Export)
                ExportCsvData(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
        }

        /// <summary>
        /// Flags the item and all its descendants, then exports the user's item file once.
        /// </summary>
        public static void RemoveShippingPaperItem(int ArticleItemId, User User)
        {
            if (ArticleItemId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                SetShippingPaperItemToDeleted(ArticleItemId.ToString(), User);
                ExportCsvData(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
            }
        }

        /// <summary>
        /// Flags the row and recurses into every row naming it as parent, whether or not that child
        /// was already flagged; a missing ID ends the branch.
        /// </summary>
        private static void SetShippingPaperItemToDeleted(string ID, User User)
        {
            var dgItemDataRow = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, User.Login)].Rows.Find(ID);
            if (dgItemDataRow != null)
            {
                dgItemDataRow["SPI_DELETED"] = true.ToString();
                var dgItemChildDataRows = simplyShippingDataSet.Tables[GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, User.Login)].AsEnumerable().Where(item => item["SPI_PARENT_SHIPPING_PAPER_ITEM_ID"].ToString() == dgItemDataRow["SPI_ID"].ToString());
                if (dgItemChildDataRows.Count() > 0)
                    foreach (var dgItemChildDataRow in dgItemChildDataRows)
                        SetShippingPaperItemToDeleted(dgItemChildDataRow["SPI_ID"].ToString(), User);
            }
        }

        /// <summary>
        /// The filtered table is a copy, so each of its rows is looked up by SPI_ID in the real
        /// user table to flag it there.
        /// </summary>
        public static void RemoveAllShippingPaperItems(int ShippingPaperId, User User)
        {
            if (ShippingPaperId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var dangerousGoodItems = GetFilteredShippingPaperItemTable(ShippingPaperId, User);

                foreach (DataRow articleItemDataRow in dangerousGoodItems.Rows)
                    simplyShippingDataSet.Tables[dangerousGoodItems.TableName].Rows.Find(articleItemDataRow["SPI_ID"].ToString())["SPI_DELETED"] = true.ToString();

                ExportCsvData(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
            }
        }

        /// <summary>
        /// Built from GetTemplateText, so the ID follows the persistence rule there; the filter
        /// joins name, content and language code, lower-cased.
        /// </summary>
        public static TemplateTextListEntry GetTemplateTextListEntry(int TemplateTextId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var templateText = GetTemplateText(TemplateTextId, User);
            return new TemplateTextListEntry()
            {
                ID = templateText.ID,
                Filter = (templateText.Name + templateText.Content + templateText.TwoLetterLanguageCode).ToLower(),
                Name = templateText.Name,
                Content = templateText.Content,
                TwoLetterLanguageCode = templateText.TwoLetterLanguageCode
            };
        }

        /// <summary>
        /// Template texts are per user, read from the prefixed table; User must not be null.
        /// </summary>
        public static List<TemplateTextListEntry> GetTemplateTextListEntries(User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            return (from templateTextDataRow in simplyShippingDataSet.Tables[GetTableName(TEMPLATE_TEXT_TABLENAME, User.Login)].AsEnumerable()
                    where !bool.Parse(!string.IsNullOrEmpty(templateTextDataRow["TEMPLATE_TEXT_DELETED"].ToString()) ? templateTextDataRow["TEMPLATE_TEXT_DELETED"].ToString() : "false")
                    select new TemplateTextListEntry()
                    {
                        ID = int.Parse(templateTextDataRow["TEMPLATE_TEXT_ID"].ToString()),
                        Filter = string.Format("{0}{1}{2}", templateTextDataRow["TEMPLATE_TEXT_NAME"], templateTextDataRow["TEMPLATE_TEXT_CONTENT"], templateTextDataRow["TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE"]).ToLower(),
                        Name = templateTextDataRow["TEMPLATE_TEXT_NAME"].ToString(),
                        Content = templateTextDataRow["TEMPLATE_TEXT_CONTENT"].ToString(),
                        TwoLetterLanguageCode = templateTextDataRow["TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE"].ToString()
                    }).ToList();
        }

        /// <summary>
        /// Exact, case-sensitive name match on the first row; no match returns null.
        /// </summary>
        public static TemplateText GetTemplateText(string Name, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var templateTextDataRow = simplyShippingDataSet.Tables[GetTableName(TEMPLATE_TEXT_TABLENAME, User.Login)].AsEnumerable().FirstOrDefault(_templateTextDataRow => _templateTextDataRow["TEMPLATE_TEXT_NAME"].ToString() == Name);
            if (templateTextDataRow == null)
                return null;

            return GetTemplateText(int.Parse(templateTextDataRow["TEMPLATE_TEXT_ID"].ToString()), User);
        }

        /// <summary>
        /// A non-positive ID gives a fresh template text; otherwise the row is found by ID and its
        /// ID is copied only for non-persisted entities.
        /// </summary>
        public static TemplateText GetTemplateText(int TemplateTextId, User User)
        {
            CheckAndImportCsvDataIfRequired(User);

            var templateText = EntityObject<TemplateText>.GetNew();
            if (TemplateTextId > 0)
            {
                var templateTextDataRow = simplyShippingDataSet.Tables[GetTableName(TEMPLATE_TEXT_TABLENAME, User.Login)].Rows.Find(TemplateTextId);

                if (IsClientEntityTransient())
                    templateText.ID = TemplateTextId;
                templateText.Name = templateTextDataRow["TEMPLATE_TEXT_NAME"].ToString();
                templateText.Content = templateTextDataRow["TEMPLATE_TEXT_CONTENT"].ToString();
                templateText.TwoLetterLanguageCode = templateTextDataRow["TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE"].ToString();
            }
            return templateText;
        }

        /// <summary>
        /// Same save pattern as papers: ID 0 gets the next ID of the user's table, otherwise the
        /// row is found, and the user's template file is exported.
        /// </summary>
        public static void SetTemplateText(TemplateText TemplateText, User User)
        {
            if (TemplateText != null)
            {
                CheckAndImportCsvDataIfRequired(User);

                DataRow templateTextDataRow;
                if (TemplateText.ID == 0)
                {
                    templateTextDataRow = AddNewRow(TEMPLATE_TEXT_TABLENAME, User.Login);
                    TemplateText.ID = int.Parse(templateTextDataRow[0].ToString());
                }
                else
                    templateTextDataRow = simplyShippingDataSet.Tables[GetTableName(TEMPLATE_TEXT_TABLENAME, User.Login)].Rows.Find(TemplateText.ID.ToString());

                templateTextDataRow["TEMPLATE_TEXT_NAME"] = TemplateText.Name;
                templateTextDataRow["TEMPLATE_TEXT_CONTENT"] = TemplateText.Content;
                templateTextDataRow["TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE"] = TemplateText.TwoLetterLanguageCode;

                ExportCsvData(TEMPLATE_TEXT_TABLENAME, User.Login);
            }
        }

        /// <summary>
        /// Soft delete in the user's table with export; a missing row is ignored.
        /// </summary>
        public static void RemoveTemplateText(int TemplateTextId, User User)
        {
            if (TemplateTextId > 0)
            {
                CheckAndImportCsvDataIfRequired(User);

                var templateTextDataRow = simplyShippingDataSet.Tables[GetTableName(TEMPLATE_TEXT_TABLENAME, User.Login)].Rows.Find(TemplateTextId.ToString());
                if (templateTextDataRow != null)
                {
                    templateTextDataRow["TEMPLATE_TEXT_DELETED"] = true.ToString();
                    ExportCsvData(TEMPLATE_TEXT_TABLENAME, User.Login);
                }
            }
        }

        #region Help Methods

        /// <summary>
        /// For login "u1" and SHIPPING_PAPER the result is "U1_SHIPPING_PAPER"; a null or empty
        /// name keeps the base name. Logins differing only in case share one table.
        /// </summary>
        private static string GetTableName(string BaseTableName, string UserName = "")
        {
            if (string.IsNullOrEmpty(UserName))
                return BaseTableName;
            return UserName.ToUpper() + "_" + BaseTableName;
        }

        /// <summary>
        /// The key is put into an XPath query over appSettings, and the first match's value
        /// attribute is returned, or empty text when it has none. Before a configuration is loaded
        /// the result is null.
        /// </summary>
        private static string GetConfigurationValue(string Key)
        {
            var values = simplyShippingConfigFile.DocumentElement?.SelectNodes("//appSettings//add[@key='" + Key + "']");
            if (values != null)
                return values[0].Attributes["value"]?.Value ?? string.Empty;
            else
                return null;
        }

        /// <summary>
        /// Returns a new table holding only the live rows of one paper, named like the user table
        /// and keyed by SPI_ID. The deleted flag is taken from the last column, as in
        /// CleanAndAddTable. When the user table is missing, has no rows or has no trailing flag
        /// column, an empty table without columns comes back.
        /// </summary>
        private static DataTable GetFilteredShippingPaperItemTable(int ShippingPaperId, User User)
        {
            var dgItemTableName = GetTableName(SHIPPING_PAPER_ITEM_TABLENAME, User.Login);
            var unfilteredDataTable = simplyShippingDataSet.Tables[dgItemTableName];
            if (unfilteredDataTable != null)
            {
                var filteredDataTable = new DataTable();

                if (unfilteredDataTable.Columns[unfilteredDataTable.Columns.Count - 1].ColumnName.EndsWith("_DELETED") && unfilteredDataTable.Rows.Count > 0)
                {
                    var rowCollection = unfilteredDataTable.AsEnumerable().Where(item => item["SPI_SHIPPING_PAPER_ID"].ToString() == ShippingPaperId.ToString() && !bool.Parse(!string.IsNullOrEmpty(item[unfilteredDataTable.Columns.Count - 1].ToString()) ? item[unfilteredDataTable.Columns.Count - 1].ToString() : "false"));
                    // CopyToDataTable throws on an empty sequence, so without matching rows the
                    // new empty table is kept.
                    if (rowCollection.Count() > 0)
                        filteredDataTable = rowCollection.CopyToDataTable();

                    filteredDataTable.TableName = dgItemTableName;
                    filteredDataTable.PrimaryKey = new DataColumn[] { filteredDataTable.Columns["SPI_ID"] };
                }
                return filteredDataTable;
            }
            else
                return new DataTable();
        }

        /// <summary>
        /// An empty cell gives the sentinel; otherwise commas become dots and the text is parsed as
        /// invariant, so "23,5" gives 23.5. A non-empty text that still fails to parse gives 0,
        /// because TryParse writes 0 on failure.
        /// </summary>
        private static decimal GetFlashpoint(DataRow Item)
        {
            decimal flashpoint = NO_FLASHPOINT_VALUE;
            if (!string.IsNullOrEmpty(Item["SPI_FLASHPOINT"].ToString()))
                decimal.TryParse(Item["SPI_FLASHPOINT"].ToString().Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out flashpoint);
            return flashpoint;
        }

        /// <summary>
        /// The default is kept only for null or empty text; "12" gives 12, while "abc" gives 0
        /// whatever the default, because TryParse writes 0 to its out argument on failure.
        /// </summary>
        private static int ConvertTextToInteger(string Text, int Value = 0)
        {
            if (!string.IsNullOrEmpty(Text))
                int.TryParse(Text, out Value);
            return Value;
        }

        /// <summary>
        /// Every double quote becomes two apostrophes; null stays null.
        /// </summary>
        private static string ReplaceForbiddenTextParserChar(string Input)
        {
            return Input?.Replace("\"", "''");
        }

        /// <summary>
        /// True when ClientDataContext does not persist data. Getters then copy row IDs into
        /// entities, and CheckAndImportCsvDataIfRequired drops all tables before each reload.
        /// </summary>
        private static bool IsClientEntityTransient()
        {
            return !ClientDataContext.PersistantData;
        }

        /// <summary>
        /// Adds a row whose ID is one more than the first-column value of the last row: a last ID
        /// of "41" gives 42, an empty table gives 1, and an unparsable last ID also gives 1. IDs
        /// stay unique only while the last row holds the highest ID, as rows appended here do. Only
        /// the ID and the deleted flag are set; the caller fills the rest and exports.
        /// </summary>
        private static DataRow AddNewRow(string Tablename, string Username)
        {
            var tablenameWithUser = GetTableName(Tablename, Username);
            var newId = 0;
            if (simplyShippingDataSet.Tables[tablenameWithUser].Rows.Count > 0)
                int.TryParse(simplyShippingDataSet.Tables[tablenameWithUser].Rows[simplyShippingDataSet.Tables[tablenameWithUser].Rows.Count - 1][0].ToString(), out newId);
            var newDataRow = simplyShippingDataSet.Tables[tablenameWithUser].Rows.Add(newId + 1);
            // The last column is the deleted flag by convention, so new rows start as "False" and
            // pass the bool.Parse checks in the readers.
            newDataRow[simplyShippingDataSet.Tables[tablenameWithUser].Columns.Count - 1] = false.ToString();
            return newDataRow;
        }

        #endregion
    }
}
