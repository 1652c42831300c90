/*
 * A contact person entity whose name and contact fields feed two composed texts, TitleAndName and
 * FullPersonData, both built by Address.JoinParts. Name setters go through NotifyNameChanged, and
 * the phone, mobile, fax and e-mail setters go through NotifyContactChanged, so each change also
 * raises the composed texts that include it. PersonType and PersonFunction are not mapped. Each
 * keeps a cached object next to its ID and fetches it again on read whenever the cache is null or
 * its ID no longer matches. LicenseOrder reads EmailAddress as the sender and FullPersonData as
 * the last block of the order text.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A contact person of the client data. Type and function are core records, kept here by their
    /// IDs and loaded on first read.
    /// </summary>
    public class Person : EntityObject<Person>, IPerson
    {
        #region Constructors
        public Person() { }
        #endregion
        #region Variables

        /// <summary>
        /// Plain key of the owning address; this class holds no navigation object for it.
        /// </summary>
        private int iAdressID = 0;
        private string sTitle = String.Empty;
        private string sForename = String.Empty;
        private string sName = String.Empty;
        /// <summary>
        /// The date an unset birthdate picker stores, 1 January 1900.
        /// </summary>
        private DateTime dBirthdate = new DateTime(1900, 1, 1);
        private string sEmailAddress = String.Empty;
        private string sPhoneNumber = String.Empty;
        private string sMobileNumber = String.Empty;
        private string sFaxNumber = String.Empty;
        private bool bIsMainContact = false;
        private int iWorkingTitleId = 0;
        private LanguageStringClient4 oWorkingTitle = null;
        /// <summary>
        /// The ID is the stored value; oPersonType is only a cache that the PersonType getter
        /// refreshes from it.
        /// </summary>
        private int iPersonTypeId = 0;
        private PersonType oPersonType = null;
        private int iPersonFunctionId = 0;
        private PersonFunction oPersonFunction = null;

        #endregion
        #region Properties

        /// <summary>
        /// Id of the address the person belongs to
        /// </summary>
        public int AdressID { get { return this.iAdressID; } set { if (this.iAdressID == value) return; this.iAdressID = value; NotifyPropertyChanged("AdressID"); } }

        /// <summary>
        /// E.g. Herr, Frau
        /// </summary>
        public string Title { get { return this.sTitle; } set { if (String.Equals(this.sTitle, value)) return; this.sTitle = value; NotifyNameChanged("Title"); } }

        public string Forename { get { return this.sForename; } set { if (String.Equals(this.sForename, value)) return; this.sForename = value; NotifyNameChanged("Forename"); } }

        /// <summary>
        /// Surname
        /// </summary>
        public string Name { get { return this.sName; } set { if (String.Equals(this.sName, value)) return; this.sName = value; NotifyNameChanged("Name"); } }

        /// <summary>
        /// DateTime == compares ticks only, so a value that differs only in Kind counts as equal
        /// and is not stored.
        /// </summary>
        public DateTime Birthdate { get { return this.dBirthdate; } set { if (this.dBirthdate == value) return; this.dBirthdate = value; NotifyPropertyChanged("Birthdate"); } }

        public string EmailAddress { get { return this.sEmailAddress; } set { if (String.Equals(this.sEmailAddress, value)) return; this.sEmailAddress = value; NotifyContactChanged("EmailAddress"); } }

        public string PhoneNumber { get { return this.sPhoneNumber; } set { if (String.Equals(this.sPhoneNumber, value)) return; this.sPhoneNumber = value; NotifyContactChanged("PhoneNumber"); } }

        /// <summary>
        /// MobileNumber is not declared on IPerson, yet it still appears in FullPersonData.
        /// </summary>
        public string MobileNumber { get { return this.sMobileNumber; } set { if (String.Equals(this.sMobileNumber, value)) return; this.sMobileNumber = value; NotifyContactChanged("MobileNumber"); } }

        public string FaxNumber { get { return this.sFaxNumber; } set { if (String.Equals(this.sFaxNumber, value)) return; this.sFaxNumber = value; NotifyContactChanged("FaxNumber"); } }

        public bool IsMainContact { get { return this.bIsMainContact; } set { if (this.bIsMainContact == value) return; this.bIsMainContact = value; NotifyPropertyChanged("IsMainContact"); } }

        public int WorkingTitleId { get { return this.iWorkingTitleId; } set { if (this.iWorkingTitleId == value) return; this.iWorkingTitleId = value; NotifyPropertyChanged("WorkingTitleId"); } }

        /// <summary>
        /// Working title in the four languages, e.g. Safety Adviser
        /// </summary>
        [ForeignKey("WorkingTitleId")]
        public virtual LanguageStringClient4 WorkingTitle { get { return this.oWorkingTitle; } set { if (Object.Equals(this.oWorkingTitle, value)) return; this.oWorkingTitle = value; NotifyPropertyChanged("WorkingTitle"); } }

        /// <summary>
        /// Setting a new ID leaves the old cached type in place; the getter notices the mismatch on
        /// the next read. Example: the cache holds ID 2, PersonTypeId becomes 5, and the next read
        /// of PersonType calls PersonType.Get(5).
        /// </summary>
        public int PersonTypeId { get { return this.iPersonTypeId; } set { if (this.iPersonTypeId == value) return; this.iPersonTypeId = value; NotifyPropertyChanged("PersonTypeId"); } }

        /// <summary>
        /// Loaded from the core data by PersonTypeId; ID 0 gives a new, empty type.
        /// </summary>
        [NotMapped]
        [DoNotCopy]
        public PersonType PersonType
        {
            get
            {
                if (this.oPersonType == null || this.oPersonType.ID != this.iPersonTypeId)
                    this.oPersonType = PersonType.Get(this.iPersonTypeId);
                return this.oPersonType;
            }
            set
            {
                if (Object.Equals(this.oPersonType, value)) return;
                this.oPersonType = value;
                // A null value stores ID 0 and leaves the cache null, so the next read calls
                // PersonType.Get(0). The ID is set before PersonType is announced, so the
                // PersonTypeId notification comes first.
                this.PersonTypeId = value?.ID ?? 0;
                NotifyPropertyChanged("PersonType");
            }
        }

        public int PersonFunctionId { get { return this.iPersonFunctionId; } set { if (this.iPersonFunctionId == value) return; this.iPersonFunctionId = value; NotifyPropertyChanged("PersonFunctionId"); } }

        /// <summary>
        /// Loaded from the core data by PersonFunctionId; ID 0 gives a new, empty function.
        /// </summary>
        [NotMapped]
        [DoNotCopy]
        public PersonFunction PersonFunction
        {
            get
            {
                // Same reload rule as PersonType: the function is fetched again when the cache is
                // empty or holds an ID other than iPersonFunctionId.
                if (this.oPersonFunction == null || this.oPersonFunction.ID != this.iPersonFunctionId)
                    this.oPersonFunction = PersonFunction.Get(this.iPersonFunctionId);
                return this.oPersonFunction;
            }
            set
            {
                if (Object.Equals(this.oPersonFunction, value)) return;
                this.oPersonFunction = value;
                // Null stores ID 0, so the next read fetches PersonFunction.Get(0) instead of
                // returning null.
                this.PersonFunctionId = value?.ID ?? 0;
                NotifyPropertyChanged("PersonFunction");
            }
        }

        /// <summary>
        /// "Herr Hans Muster"; empty parts are left out.
        /// </summary>
        [NotMapped]
        public string TitleAndName
        {
            // Example: Title "Herr", Forename " " and Name " Muster " give "Herr Muster", because
            // the blank forename is dropped and the other parts are trimmed.
            get { return Address.JoinParts(" ", Title, Forename, Name); }
        }

        [NotMapped]
        public string FullPersonData
        {
            // TitleAndName heads the block, and blank phone, mobile, fax or e-mail lines are
            // dropped, so a person with only a name yields one line.
            get { return Address.JoinParts(System.Environment.NewLine, TitleAndName, PhoneNumber, MobileNumber, FaxNumber, EmailAddress); }
        }

        #endregion
        #region Methods

        private void NotifyNameChanged(string PropertyName)
        {
            NotifyPropertyChanged(PropertyName);
            // Both composed texts contain the name parts, so both are raised after the property
            // itself.
            NotifyPropertyChanged("TitleAndName");
            NotifyPropertyChanged("FullPersonData");
        }

        private void NotifyContactChanged(string PropertyName)
        {
            NotifyPropertyChanged(PropertyName);
            // TitleAndName holds no contact field, so only FullPersonData is raised.
            NotifyPropertyChanged("FullPersonData");
        }

        #endregion
    }
}
