/*
 * Lets the user choose a data folder and how client data is stored, loading current values from
 * the AppConfiguration singleton and writing them back when the dialog closes with OK. The
 * constructor builds the controls and then copies the configuration into them. The radio-button
 * and integrated-security handlers enable or disable the dependent fields and set whether they are
 * mandatory. On an OK close the form validates, saves the path and a connection string, checks the
 * server and creates a missing database, and cancels the close with a message if any step fails.
 */
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Services.Config;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormDataStorage : Form
    {
        public FormDataStorage()
        {
            InitializeComponent();
            // Must follow InitializeComponent, since it writes into the controls created there.
            SetDataBinding();
        }

        #region Eventhandling

        private void SetDataBinding()
        {
            // A null or empty stored path is replaced by the application's default data directory.
            textIODataPath.Value = Configuration<AppConfiguration>.GetInstance().DataPath;
            if (String.IsNullOrEmpty(Configuration<AppConfiguration>.GetInstance().DataPath))
                textIODataPath.Value = Environment.APPLICATION_DEFAULT_DATA_DIRECTORY;
            // Runs before the connection string is read, so it applies the designer default
            // (compact option checked), leaving the server and database fields disabled and
            // optional.
            SetDataBindingOnClientDatabaseServerName();
            // An empty stored string yields empty DataSource, InitialCatalog, UserID and Password
            // values.
            var builder = new System.Data.SqlClient.SqlConnectionStringBuilder(Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString);
            textIOClientDatabaseServerName.Value = builder.DataSource;
            textIOClientDatabaseName.Value = builder.InitialCatalog;
            // With no stored connection string, integrated security defaults to on. Changing
            // Checked raises checkBoxIntegratedSecurity_CheckedChanged, which updates the user and
            // password fields.
            if (String.IsNullOrEmpty(Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString))
                checkBoxIntegratedSecurity.Checked = true;
            else
                checkBoxIntegratedSecurity.Checked = builder.IntegratedSecurity;
            textIOClientDatabaseUser.Value = builder.UserID;
            textIOClientDatabasePassword.Value = builder.Password;
        }

        /// <summary>
        /// Server name, database name and the integrated-security box are enabled only for a custom
        /// server, and the two text fields are mandatory only then.
        /// </summary>
        private void SetDataBindingOnClientDatabaseServerName()
        {
            textIOClientDatabaseServerName.Enabled = radioButtonUseCustomSqlServer.Checked;
            textIOClientDatabaseServerName.IsMandatoryField = radioButtonUseCustomSqlServer.Checked;
            textIOClientDatabaseName.Enabled = radioButtonUseCustomSqlServer.Checked;
            textIOClientDatabaseName.IsMandatoryField = radioButtonUseCustomSqlServer.Checked;
            checkBoxIntegratedSecurity.Enabled = radioButtonUseCustomSqlServer.Checked;
            // The |= can only turn the box on: choosing a custom server checks it, and switching
            // back leaves it unchanged.
            checkBoxIntegratedSecurity.Checked |= radioButtonUseCustomSqlServer.Checked;
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Only an OK result saves anything. Setting e.Cancel keeps the dialog open with the user's
        /// input intact.
        /// </summary>
        private void FormClientDatabaseConfiguration_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.OK)
            {
                if (ValidateChildren())
                {
                    // DataPath is stored before the server checks, so it persists even if the
                    // close is cancelled below; the same holds for the connection string.
                    Configuration<AppConfiguration>.GetInstance().DataPath = textIODataPath.Value;
                    var connectionStringBuilder = new System.Data.SqlClient.SqlConnectionStringBuilder();
                    // Without a custom server the builder stays empty, so an empty connection
                    // string is stored.
                    if (radioButtonUseCustomSqlServer.Checked)
                    {
                        connectionStringBuilder.DataSource = textIOClientDatabaseServerName.Value;
                        connectionStringBuilder.InitialCatalog = textIOClientDatabaseName.Value;
                        connectionStringBuilder.IntegratedSecurity = checkBoxIntegratedSecurity.Checked;
                        connectionStringBuilder.MultipleActiveResultSets = true;
                        // User ID and password are written only for SQL authentication; under
                        // integrated security they are left out.
                        if (!connectionStringBuilder.IntegratedSecurity)
                        {
                            connectionStringBuilder.UserID = textIOClientDatabaseUser.Value;
                            connectionStringBuilder.Password = textIOClientDatabasePassword.Value;
                        }
                    }

                    Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString = connectionStringBuilder.ConnectionString;
                    if(DataContextHandler.SqlServerIsUpAndRunning(connectionStringBuilder.ConnectionString))
                    {
                        if (!CreateClientDatabase(connectionStringBuilder.ConnectionString))
                        {
                            Base.App.Message.Show("CouldNotCreateDatabase");
                            e.Cancel = true;
                        }
                    }
                    else
                    {
                        Base.App.Message.Show("CouldNotAccessSqlServer");
                        e.Cancel = true;
                    }
                }
                else
                {
                    Base.App.Message.ShowMissingMandatoryInput();
                    e.Cancel = true;
                }
            }
        }
        #endregion

        #region Methods

        /// <summary>
        /// Returns true when the database already exists or CREATE DATABASE succeeds, and false if
        /// opening the connection or running the command throws.
        /// </summary>
        public bool CreateClientDatabase(string ConnectionString)
        {
            var returnValue = true;
            System.Data.SqlClient.SqlConnectionStringBuilder connectionStringBuilder = new System.Data.SqlClient.SqlConnectionStringBuilder(ConnectionString);
            if (!DataContextHandler.SqlDatabaseExists(connectionStringBuilder.ConnectionString))
            {
                // Appending database=master overrides the Initial Catalog already in the string,
                // because SqlClient keeps the last value, so the command runs in master.
                System.Data.SqlClient.SqlConnection connection = new System.Data.SqlClient.SqlConnection(connectionStringBuilder.ConnectionString + ";database=master");
                // The name is bracket-quoted with each ] doubled; for example, a]b becomes [a]]b].
                System.Data.SqlClient.SqlCommand command = new System.Data.SqlClient.SqlCommand("CREATE DATABASE [" + connectionStringBuilder.InitialCatalog.Replace("]", "]]") + "]", connection);

                try
                {
                    connection.Open();
                    command.ExecuteNonQuery();
                }
                catch (Exception)
                {
                    returnValue = false;
                }
                finally
                {
                    // Runs on success and on failure, so the connection is released either way.
                    DataContextHandler.DisposeSqlConnection(connection);
                }
            }
            return returnValue;
        }

        #endregion

        #region Eventhandling

        private void buttonDataPath_Click(object sender, EventArgs e)
        {
            // The browser opens at the current path, and the field changes only if the user
            // confirms with OK.
            folderBrowserDialog.SelectedPath = textIODataPath.Value;
            if (folderBrowserDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                textIODataPath.Value = folderBrowserDialog.SelectedPath;
        }

        /// <summary>
        /// Fires on both check and uncheck; the two radios share a container and are exclusive, so
        /// this covers switching in either direction.
        /// </summary>
        private void radioButtonClientDatabaseIsLocal_CheckedChanged(object sender, EventArgs e)
        {
            SetDataBindingOnClientDatabaseServerName();
        }

        /// <summary>
        /// Under integrated security the user, password and confirmation fields are all disabled
        /// and optional; otherwise they are all required.
        /// </summary>
        private void checkBoxIntegratedSecurity_CheckedChanged(object sender, EventArgs e)
        {
            textIOClientDatabaseUser.IsMandatoryField = !checkBoxIntegratedSecurity.Checked;
            textIOClientDatabaseUser.Enabled = !checkBoxIntegratedSecurity.Checked;
            textIOClientDatabasePassword.IsMandatoryField = !checkBoxIntegratedSecurity.Checked;
            textIOClientDatabasePassword.Enabled = !checkBoxIntegratedSecurity.Checked;
            textIOConfirmClientDatabasePassword.IsMandatoryField = !checkBoxIntegratedSecurity.Checked;
            textIOConfirmClientDatabasePassword.Enabled = !checkBoxIntegratedSecurity.Checked;
        }
        #endregion

    }
}
