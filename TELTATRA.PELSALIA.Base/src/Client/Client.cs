/*
 * An entity that ties the client company to its records through ID and object pairs: name,
 * description, owner address and contact person. Each setter returns early on an equal value;
 * otherwise it stores the value and calls NotifyPropertyChanged with its own name. No setter
 * updates the other half of its pair. LicenseOrder reads OwnerAdress and ContactPerson through
 * null-conditional access, so a client with either one left null still yields an order mail, just
 * without those lines.
 */
using System;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// The company the program's data belongs to, with its owner address and contact person.
    /// ClientDataContext maps the four links as required keys.
    /// </summary>
    public class Client : EntityObject<Client>
    {
        #region Constructors
        public Client() { }
        #endregion
        #region Variables

        /// <summary>
        /// Each ID starts at 0 and its object at null until it is set or loaded.
        /// </summary>
        private int iNameId = 0;
        private LanguageStringClient4 oName = null;
        private int iDescriptionId = 0;
        private LanguageStringClient4 oDescription = null;
        private int iOwnerAdressId = 0;
        private Address oOwnerAdress = null;
        private int iContactPersonId = 0;
        private Person oContactPerson = null;

        #endregion
        #region Properties

        public int NameId { get { return this.iNameId; } set { if (this.iNameId == value) return; this.iNameId = value; NotifyPropertyChanged("NameId"); } }

        public virtual LanguageStringClient4 Name { get { return this.oName; } set { if (Object.Equals(this.oName, value)) return; this.oName = value; NotifyPropertyChanged("Name"); } }

        public int DescriptionId { get { return this.iDescriptionId; } set { if (this.iDescriptionId == value) return; this.iDescriptionId = value; NotifyPropertyChanged("DescriptionId"); } }

        public virtual LanguageStringClient4 Description { get { return this.oDescription; } set { if (Object.Equals(this.oDescription, value)) return; this.oDescription = value; NotifyPropertyChanged("Description"); } }

        /// <summary>
        /// Changing the ID leaves oOwnerAdress as it is; the object is replaced only through its
        /// own setter.
        /// </summary>
        public int OwnerAdressId { get { return this.iOwnerAdressId; } set { if (this.iOwnerAdressId == value) return; this.iOwnerAdressId = value; NotifyPropertyChanged("OwnerAdressId"); } }

        /// <summary>
        /// Address of the company, printed as shipper by default
        /// </summary>
        public virtual Address OwnerAdress { get { return this.oOwnerAdress; } set { if (Object.Equals(this.oOwnerAdress, value)) return; this.oOwnerAdress = value; NotifyPropertyChanged("OwnerAdress"); } }

        public int ContactPersonId { get { return this.iContactPersonId; } set { if (this.iContactPersonId == value) return; this.iContactPersonId = value; NotifyPropertyChanged("ContactPersonId"); } }

        /// <summary>
        /// Object.Equals treats two nulls as equal, so clearing an already empty contact raises
        /// nothing.
        /// </summary>
        public virtual Person ContactPerson { get { return this.oContactPerson; } set { if (Object.Equals(this.oContactPerson, value)) return; this.oContactPerson = value; NotifyPropertyChanged("ContactPerson"); } }

        #endregion
    }
}
