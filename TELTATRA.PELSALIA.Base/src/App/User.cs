/*
 * Holds an application user: links to a client and a person, a login, a stored password, a
 * remember-password flag and an admin flag, each setter raising PropertyChanged only on a change.
 * GetDefaultAdmin finds the admin account by login, or builds a new one that this method does not
 * save. A stored password is either one of two known default values in plain text or an encrypted
 * string, and GetPlaintextPassword uses IsDefaultPasswordSet to choose between the two.
 * GetViewableEntries turns every user into a flat UserListEntry and filters the entries by a
 * lowercase search text.
 */
using TELTATRA.PELSALIA.App.Security;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Services.Config;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.App
{
    public class User : EntityObject<User>
    {

        #region Constructors
        public User() { }
        #endregion
        #region Variables

        /// <summary>
        /// This login is used to find and to create the default admin. It is compared in lowercase,
        /// so a stored admin or ADMIN also matches.
        /// </summary>
        private const string ADMIN_LOGIN = "Admin";
        /// <summary>
        /// IsDefaultPasswordSet compares against these two defaults, and GetPlaintextPassword
        /// treats any other value as encrypted.
        /// </summary>
        private const string ADMIN_PASSWORD = "welcome";
        private const string USER_PASSWORD = "123456";

        private int? iClientId = null;
        private string sLogin = string.Empty;
        private string sPassword = string.Empty;
        private bool bSavePassword = false;
        private bool bIsAdmin = false;

        private int? iPersonId = null;
        private Person oPerson = null;

        /// <summary>
        /// Id of the client
        /// </summary>
        public int? ClientId { get { return this.iClientId; } set { if (this.iClientId == value) return; this.iClientId = value; NotifyPropertyChanged("ClientId"); } }

        /// <summary>
        /// Login of the user (unique)
        /// </summary>
        public string Login { get { return this.sLogin; } set { if (String.Equals(this.sLogin, value)) return; this.sLogin = value; NotifyPropertyChanged("Login"); } }

        /// <summary>
        /// Password of the user
        /// </summary>
        public string Password { get { return this.sPassword; } set { if (String.Equals(this.sPassword, value)) return; this.sPassword = value; NotifyPropertyChanged("Password"); } }

        /// <summary>
        /// Flag to remember the password
        /// </summary>
        public bool SavePassword { get { return this.bSavePassword; } set { if (this.bSavePassword == value) return; this.bSavePassword = value; NotifyPropertyChanged("SavePassword"); } }

        /// <summary>
        /// Flag indicates a admin user. The admin is able to create and remove users and local clients
        /// </summary>
        public bool IsAdmin { get { return this.bIsAdmin; } set { if (this.bIsAdmin == value) return; this.bIsAdmin = value; NotifyPropertyChanged("IsAdmin"); } }

        /// <summary>
        /// Id of the person in the company
        /// </summary>
        public int? PersonId { get { return this.iPersonId; } set { if (this.iPersonId == value) return; this.iPersonId = value; NotifyPropertyChanged("PersonId"); } }

        /// <summary>
        /// The coresponding person of this user
        /// </summary>
        public virtual Person Person { get { return this.oPerson; } set { if (Object.Equals(this.oPerson, value)) return; this.oPerson = value; NotifyPropertyChanged("Person"); } }


        #endregion

        #region Default Admin

        /// <summary>
        /// Gets the default admin. If an admin exists, it won't be changed
        /// </summary>
        public static User GetDefaultAdmin()
        {
            // Lowering both sides makes the match case-insensitive; when several rows match, the
            // first is used.
            User defaultAdmin = ClientDataContext.GetInstance().Users.Where(users => users.Login.ToLower() == ADMIN_LOGIN.ToLower()).FirstOrDefault();
            if (defaultAdmin == null)
            {
                defaultAdmin = new User();
                // The new admin belongs to the owner client from AppConfiguration and keeps the
                // default admin password in plain text, so IsDefaultPasswordSet is true for it.
                defaultAdmin.ClientId = Configuration<AppConfiguration>.GetInstance().OwnerClientId;
                defaultAdmin.Login = ADMIN_LOGIN;
                defaultAdmin.Password = ADMIN_PASSWORD;
                defaultAdmin.SavePassword = false;
                defaultAdmin.IsAdmin = true;
            }
            return defaultAdmin;
        }
        #endregion
        #region Password

        public string GetPlaintextPassword()
        {
            // A password equal to either default is returned unchanged, so any other stored
            // password must be in the form Crypto.Decrypt expects.
            if (this.IsDefaultPasswordSet())
            {
                return this.Password;
            }
            else
            {
                return Crypto.Decrypt(this.Password);
            }
        }

        public bool IsDefaultPasswordSet()
        {
            return (this.Password == ADMIN_PASSWORD || this.Password == USER_PASSWORD);
        }
        #endregion

        public static List<UserListEntry> GetViewableEntries(string Filter = "")
        {
            // GetList loads all users before the filter runs, so filtering happens in memory over
            // every row. Address.Get is called once per user, with 0 when there is no person.
            return User.GetList().Select(user => new UserListEntry()
            {
                ID = user.ID,
                Filter = (user.Login + (user.Person?.Name ?? String.Empty) + (user.Person?.Forename ?? String.Empty)).ToLower(),
                Login = user.Login,
                IsAdmin = user.IsAdmin,
                Name = user.Person?.Name ?? String.Empty,
                Forename = user.Person?.Forename ?? String.Empty,
                CompanyName = Address.Get(user.Person?.AdressID ?? 0).CompanyName
            }).ToList()
            .Where(user => user.Filter.Contains(Filter.ToLower())).ToList();
        }

        /// <summary>
        /// Returns the login as the display text of a user.
        /// </summary>
        public override string ToString()
        {
            return this.Login;
        }
    }
}
