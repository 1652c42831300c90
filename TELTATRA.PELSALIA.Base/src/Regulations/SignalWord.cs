namespace TELTATRA.PELSALIA.Base.Regulations
{
    using System.Collections.Generic;
    using System.Linq;
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;
    using System.Windows;
    using System.Globalization;
    using System.Reflection;

    using TELTATRA.PELSALIA.Base.Client;

    /// <summary>
    /// Represents a GHS signal word.
    /// </summary>
    [Table("OBDALIO_REG_GHS_SIGNALWORD")]
    public class SignalWord : EntityObject<SignalWord>, ICoreEntityObject
    {
        /// <summary>
        /// Used both as a reflected property name and as the notification name of English, so it
        /// must stay equal to that property's name.
        /// </summary>
        private const string FALLBACK_LANGUAGE = "English";

        private int id;

        private string english;

        private string french;

        private string german;

        /// <summary>
        /// Initializes a new instance of the <see cref="SignalWord"/> class.
        /// </summary>
        public SignalWord()
        {
            // New instances start with empty texts, not null, so GetSignalWordList can call
            // ToString on them.
            this.English = "";
            this.French = "";
            this.German = "";
        }

        /// <summary>
        /// Gets or sets the signal word identifier. Primary key.
        /// </summary>
        [Key]
        [Column("SIGNALWORD_ID")]
        public override int ID
        {
            get
            {
                return this.id;
            }

            set
            {
                if (value != this.id)
                {
                    this.id = value;
                    this.NotifyPropertyChanged("ID");
                }
            }
        }

        /// <summary>
        /// Gets or sets the English text.
        /// </summary>
        [Column("SIGNALWORD_EN")]
        public string English
        {
            get
            {
                return this.english;
            }

            set
            {
                if (value != this.english)
                {
                    this.english = value;
                    // Raises "English" through the constant; renaming the property needs the
                    // constant changed with it.
                    this.NotifyPropertyChanged(FALLBACK_LANGUAGE);
                }
            }
        }

        /// <summary>
        /// Gets or sets the French text.
        /// </summary>
        [Column("SIGNALWORD_FR")]
        public string French
        {
            get
            {
                return this.french;
            }

            set
            {
                if (value != this.french)
                {
                    this.french = value;
                    this.NotifyPropertyChanged("French");
                }
            }
        }

        /// <summary>
        /// Gets or sets the German text.
        /// </summary>
        [Column("SIGNALWORD_DE")]
        public string German
        {
            get
            {
                return this.german;
            }

            set
            {
                if (value != this.german)
                {
                    this.german = value;
                    this.NotifyPropertyChanged("German");
                }
            }
        }

        /// <summary>
        /// Returns all signal words sorted by ID.
        /// </summary>
        /// <param name="Culture">The culture in which format the signal words should be.</param>
        /// <returns>The signal words with the given culture.</returns>
        public static string[] GetSignalWordList(CultureInfo Culture)
        {
            var signalWordList = new List<string>();
            List<SignalWord> signalWords = SignalWord.GetList();

            // For a specific culture such as fr-CH the parent is the neutral "fr", whose
            // EnglishName "French" matches the property. A neutral culture has the invariant
            // culture as its parent, which matches no property and falls back to English. Culture
            // must not be null.
            var property = typeof(SignalWord).GetProperty(Culture.Parent.EnglishName);
            if (property == null)
            {
                property = typeof(SignalWord).GetProperty(FALLBACK_LANGUAGE);
            }

            foreach (var item in signalWords)
            {
                // A null text loaded from the table makes ToString throw.
                signalWordList.Add(property.GetValue(item, null).ToString());
            }

            return signalWordList.ToArray();
        }
    }
}
