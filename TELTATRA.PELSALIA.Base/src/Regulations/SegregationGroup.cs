/*
 * Maps one row of OBDALIO_REG_IMDG_SEGREGATION_GROUP: a numeric group with German and English
 * names and a code. Each setter calls NotifyPropertyChanged only when the value differs, comparing
 * strings ordinally. Get finds a group by its number among the entities from GetList, and the two
 * text methods build display strings from Group, the English name and Code.
 */
using System;
using System.Linq;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_IMDG_SEGREGATION_GROUP")]
    public class SegregationGroup : EntityObject<SegregationGroup>, ICoreEntityObject, IPreloadEntities
    {
        #region Public properties

        [Key]
        [Column("SEGREGATION_ID")]
        public override int ID
        {
            get { return mID; }
            set
            {
                // Assigning the current ID again raises no notification.
                if (mID != value)
                {
                    mID = value;
                    NotifyPropertyChanged("ID");
                }
            }
        }

        private int mID;

        [Column("SEGREGATION_GROUP")]
        public int Group
        {
            get { return mGroup; }
            set
            {
                // Group is the number that Get searches by; it is separate from the ID key.
                if (mGroup != value)
                {
                    mGroup = value;
                    NotifyPropertyChanged("Group");
                }
            }
        }

        private int mGroup;

        [Column("SEGREGATION_GROUP_NAME_DE")]
        public string GroupNameGerman
        {
            get { return mGroupNameGerman; }
            set
            {
                // Ordinal comparison means a change in letter case alone still raises the
                // notification.
                if (!String.Equals(mGroupNameGerman, value, StringComparison.Ordinal))
                {
                    mGroupNameGerman = value;
                    NotifyPropertyChanged("GroupNameGerman");
                }
            }
        }
        private string mGroupNameGerman = string.Empty;

        [Column("SEGREGATION_GROUP_NAME_EN")]
        public string GroupNameEnglish
        {
            get { return mGroupNameEnglish; }
            set
            {
                if (!String.Equals(mGroupNameEnglish, value, StringComparison.Ordinal))
                {
                    mGroupNameEnglish = value;
                    NotifyPropertyChanged("GroupNameEnglish");
                }
            }
        }
        private string mGroupNameEnglish = string.Empty;

        [Column("SEGREGATION_GROUP_CODE")]
        public string Code
        {
            get { return mCode; }
            set
            {
                if (!String.Equals(mCode, value, StringComparison.Ordinal))
                {
                    mCode = value;
                    NotifyPropertyChanged("Code");
                }
            }
        }
        private string mCode = string.Empty;

        #endregion

        #region Constructors

        public SegregationGroup()
            : base()
        {
        }

        #endregion

        #region Static helper methods

        public static SegregationGroup Get(int Group)
        {
            // Linear search over GetList(). If several rows share the number the first one wins,
            // and an unknown number returns null, which callers must handle.
            return GetList().Where(item => item.Group == Group).FirstOrDefault();
        }

        #endregion

        public string GetShippingPaperText()
        {
            // Group 3 with English name "X" gives "IMDG Code segregation group 3 - X". The German
            // name is not used.
            return string.Format("IMDG Code segregation group {0} - {1}", Group, GroupNameEnglish);
        }

        public override string ToString()
        {
            // Group 3 with English name "X" and code "C" gives "3 (X, C)".
            return string.Format("{0} ({1}, {2})", Group, GroupNameEnglish, Code);
        }
    }
}
