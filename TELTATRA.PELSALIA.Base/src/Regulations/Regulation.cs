/*
 * Maps a row of OBDALIO_REGULATION to an entity with a transport mode, name, version and a
 * Mandatory date. Each setter calls NotifyPropertyChanged only when the stored value really
 * differs. Apart from ID, all setters are private, so the values are set only inside the class or
 * by the entity mapping.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REGULATION")]
    public class Regulation : EntityObject<Regulation>, ICoreEntityObject
    {
        #region Public properties

        [Key]
        [Column("REGULATION_ID")]
        public override int ID
        {
            get { return mID; }
            set
            {
                // Setting the same ID again raises no notification.
                if (mID != value)
                {
                    mID = value;
                    NotifyPropertyChanged("ID");
                }
            }
        }

        private int mID;

        [Column("REGULATION_TRANSPORT_MODE")]
        public TransportMode TransportMode
        {
            get { return mTransportMode; }
            private set
            {
                if (mTransportMode != value)
                {
                    mTransportMode = value;
                    NotifyPropertyChanged("TransportMode");
                }
            }
        }

        private TransportMode mTransportMode;

        [Column("REGULATION_NAME")]
        public string Name
        {
            get { return mName; }
            private set
            {
                // The comparison is ordinal, so a change in letter case alone counts as a change
                // and raises the notification.
                if (!String.Equals(mName, value, StringComparison.Ordinal))
                {
                    mName = value;
                    NotifyPropertyChanged("Name");
                }
            }
        }

        private string mName = string.Empty;

        [Column("REGULATION_VERSION")]
        public string Version
        {
            get { return mVersion; }
            private set
            {
                if (!String.Equals(mVersion, value, StringComparison.Ordinal))
                {
                    mVersion = value;
                    NotifyPropertyChanged("Version");
                }
            }
        }

        private string mVersion = string.Empty;

        [Column("REGULATION_MANDATORY")]
        public DateTime Mandatory
        {
            get { return mMandatory; }
            private set
            {
                // A Mandatory value equal to the current one is ignored.
                if (!DateTime.Equals(mMandatory, value))
                {
                    mMandatory = value;
                    NotifyPropertyChanged("Mandatory");
                }
            }
        }

        private DateTime mMandatory;

        #endregion

        #region Constructors

        public Regulation()
            : base()
        {
            // Defaults are road mode, empty name and version, and Mandatory set to
            // DateTime.MaxValue.
            ID = 0;
            TransportMode = TransportMode.Road;
            Name = "";
            Version = "";
            Mandatory = DateTime.MaxValue;
        }

        #endregion

        #region Other public methods

        public override string ToString()
        {
            // Name "A" with version "B" gives "A B". An empty version leaves a trailing space.
            return Name + " " + Version;
        }

        #endregion
    }
}
