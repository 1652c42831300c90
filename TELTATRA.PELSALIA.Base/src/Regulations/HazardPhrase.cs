/*
 * Maps GHS hazard phrases: a phrase number plus its English, French and German texts, each in its
 * own column. Every property raises change notification only when its value really changes. The
 * text properties compare ordinally, so a change in case alone still counts. The text fields start
 * as empty strings rather than null, so a new phrase reads "" until loaded or assigned.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_GHS_HAZARD_PHRASE")]
    public class HazardPhrase : EntityObject<HazardPhrase>, ICoreEntityObject
    {
        private int id;

        /// <summary>
        /// The key column of the phrase row. The setter skips notification when the same number is
        /// assigned again.
        /// </summary>
        [Key]
        [Column("PHRASE_ID")]
        public override int ID
        {
            get
            {
                return id;
            }
            set
            {
                if (id == value)
                {
                    return;
                }
                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// Kept as text, so the phrase number is stored and compared exactly as written, never
        /// parsed.
        /// </summary>
        private String number = String.Empty;

        [Column("PHRASE_NUMBER")]
        public String Number
        {
            get
            {
                return number;
            }
            set
            {
                if (String.Equals(number, value, StringComparison.Ordinal))
                {
                    return;
                }
                number = value;
                NotifyPropertyChanged("Number");
            }
        }

        private String english = String.Empty;

        /// <summary>
        /// The three language texts follow the same pattern, differing only in column and in the
        /// name passed to the notification.
        /// </summary>
        [Column("PHRASE_EN")]
        public String English
        {
            get
            {
                return english;
            }
            set
            {
                if (String.Equals(english, value, StringComparison.Ordinal))
                {
                    return;
                }
                english = value;
                NotifyPropertyChanged("English");
            }
        }

        private String french = String.Empty;

        [Column("PHRASE_FR")]
        public String French
        {
            get
            {
                return french;
            }
            set
            {
                if (String.Equals(french, value, StringComparison.Ordinal))
                {
                    return;
                }
                french = value;
                NotifyPropertyChanged("French");
            }
        }

        private String german = String.Empty;

        [Column("PHRASE_DE")]
        public String German
        {
            get
            {
                return german;
            }
            set
            {
                if (String.Equals(german, value, StringComparison.Ordinal))
                {
                    return;
                }
                german = value;
                NotifyPropertyChanged("German");
            }
        }
    }
}
