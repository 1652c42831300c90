using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents a language. A language is basically represented by its two-letter
    /// ISO 639 code. In addition a language has its English name.
    /// </summary>
    [Table("OBDALIO_LANGUAGE")]
    public class Language : EntityObject<Language>, ICoreEntityObject
    {
        #region Fields

        private int sf;
        private string sg;
        private string sh;

        #endregion Fields


        #region Properties

        /// <summary>
        /// The ID of this language inside the database.
        /// </summary>
        [Column("LANGUAGE_ID"), System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return sf; }
            set
            {
                if(sf == value) return;
                sf = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// Two letter ISO-639 code. 
        /// 
        /// List: http://www.loc.gov/standards/iso639-2/php/code_list.php
        /// </summary>
        [Column("LANGUAGE_CODE_ISO_639")]
        public string TwoLetterCode
        {
            get { return sg; }
            set
            {
                // Ordinal comparison: "DE" and "de" count as different codes here.
                if(string.Equals(sg, value, System.StringComparison.Ordinal)) return;
                sg = value;
                NotifyPropertyChanged("TwoLetterCode");
            }
        }

        /// <summary>
        /// English name of this language
        /// </summary>
        [Column("LANGUAGE_NAME")]
        public string Name
        {
            get { return sh; }
            set
            {
                if(string.Equals(sh, value, System.StringComparison.Ordinal)) return;
                sh = value;
                NotifyPropertyChanged("Name");
            }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Creates an empty instance with an empty ID
        /// </summary>
        public Language()
        {
            // Both strings start empty rather than null.
            TwoLetterCode = "";
            Name = "";
        }

        #endregion

        #region Methods
        /// <summary>
        /// Gets the language object for a given two letter code.
        /// </summary>
        /// <param name="TwoLetterCode">This code must be a two-letter ISO-639 language code conform to http://www.loc.gov/standards/iso639-2/php/code_list.php </param>
        /// <returns>The corresponding language object.</returns>
        public static Language GetLanguage(string TwoLetterCode)
        {
            // The lookup names the property as a string, so renaming TwoLetterCode requires
            // changing this literal too.
            return Get("TwoLetterCode", TwoLetterCode);
        }

        #endregion

    }
}
