using TELTATRA.PELSALIA.Base.Client;
using System.ComponentModel.DataAnnotations.Schema;
using System.Globalization;
using System.Reflection;
using System.Threading;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Implements <see cref="ILanguageString3"/>
    /// </summary>
    /// <seealso cref="CH.PELSALIA.Base.Common.EntityObject{T}" />
    /// <seealso cref="CH.PELSALIA.Base.Common.ILanguageString3" />
    /// <typeparam name="T">The type of generic.</typeparam>
    public class LanguageStringCore3<T> : EntityObject<T>, ILanguageString3
        where T : class
    {
        #region Constants

        /// <summary>
        /// This constant is both the property name that reflection falls back to and the
        /// change-notification name for English. It must stay equal to the English property's name.
        /// </summary>
        protected const string FALLBACK_LANGUAGE = "English";

        #endregion Constants


        #region Fields

        private int si;
        /// <summary>
        /// The fields start as empty strings, so the parameterless constructor yields empty texts
        /// rather than null.
        /// </summary>
        private string sj = string.Empty;
        private string sk = string.Empty;
        private string sl = string.Empty;

        #endregion Fields


        #region Properties

        [Column("STRING_ID"), System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return si; }
            set
            {
                if(si == value) return;
                si = value;
                NotifyPropertyChanged("ID");
            }
        }

        [Column("STRING_EN")]
        public string English
        {
            get { return sj; }
            set 
            {
                if(string.Equals(sj, value, System.StringComparison.Ordinal)) return;
                sj = value;
                NotifyPropertyChanged(FALLBACK_LANGUAGE);
            }
        }

        [Column("STRING_FR")]
        public string French
        {
            get { return sk; }
            set 
            {
                if(string.Equals(sk, value, System.StringComparison.Ordinal)) return;
                sk = value;
                NotifyPropertyChanged("French");
            }
        }

        [Column("STRING_DE")]
        public string German
        {
            get { return sl; }
            set 
            {
                if(string.Equals(sl, value, System.StringComparison.Ordinal)) return;
                sl = value;
                NotifyPropertyChanged("German");
            }
        }

        [NotMapped]
        public string CurrentCulture
        {
            get { return GetCurrentCultureString(); }
            set
            {
                // Change detection compares against whichever language property the current
                // culture resolves to. Setting it through reflection also runs that property's own
                // setter, so both its notification and "CurrentCulture" are raised.
                if(string.Equals(CurrentCulture, value, System.StringComparison.Ordinal)) return;
                SetCurrentCultureString(value);
                NotifyPropertyChanged("CurrentCulture");
            }
        }

        #endregion Properties


        #region Constructors

        /// <summary>
        /// Creates an empty instance. Properties <see cref="English"/>, <see cref="French"/>
        /// and <see cref="German"/> will return <see cref="string.Empty"/>.
        /// </summary>
        public LanguageStringCore3()
        { }

        /// <summary>
        /// Creates a object of instance <see cref="LanguageStringCore3{T}"/>.
        /// </summary>
        /// <param name="Text">Containing text value.</param>
        /// <param name="SetInitialTextOnlyForCurrentCulture">if set to <c>true</c> 
        /// Sets the initial text only for current culture. (Default: false)
        /// <c>English</c>, <c>French</c> and <c>German</c> value setted with value of Text.</param>
        public LanguageStringCore3(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
        {
            // When true, only the property resolved for the thread's current culture receives
            // Text; the other languages stay empty.
            if(SetInitialTextOnlyForCurrentCulture)
            {
                CurrentCulture = Text;
            }
            else
            {
                English = Text;
                French = Text;
                German = Text;
            }
        }

        #endregion Constructors


        #region Methods

        /// <summary>
        /// Return the transport mode dependend string.
        /// </summary>
        /// <param name="TransportMode">The transport mode.</param>
        /// <returns>Decided language.</returns>
        public string Get(TransportMode TransportMode)
        {
            // Sea and Air use English, and every other mode gets German.
            switch(TransportMode)
            {
                case TransportMode.Sea:
                case TransportMode.Air:
                    return English;
                default:
                    return German;
            }
        }

        /// <summary>
        /// Gets the current culture (language) specific string.
        /// </summary>
        /// <returns>A string in the language of CurrentCulture.</returns>
        private string GetCurrentCultureString()
        {
            PropertyInfo CultureInfo = GetCultureSpecificProperty();
            if(CultureInfo != null)
            {
                // A null language value falls back to English instead of returning null.
                object value = CultureInfo.GetValue(this, null);
                if(value != null) return value.ToString();
                return English;
            }
            return English;
        }

        /// <summary>
        /// Set the specific culture UI string
        /// </summary>
        /// <param name="Text">Value to set.</param>
        private void SetCurrentCultureString(string Text)
        {
            PropertyInfo CultureInfo = GetCultureSpecificProperty();
            if(CultureInfo != null)
            {
                CultureInfo.SetValue(this, Text, null);
            }
            else
            {
                // This is reached only when T has neither the culture's property nor an English
                // property.
                English = Text; // There is no language specific string for current culture's language so only asume english value
            }
        }

        /// <summary>
        /// Gets current culture specific property name.
        /// </summary>
        /// <returns>Name of valid current culture specific property.</returns>
        public static string GetCultureSpecificPropertyName()
        {
            // If GetCultureSpecificProperty returns null, this throws NullReferenceException.
            return GetCultureSpecificProperty().Name;
        }

        /// <summary>
        /// Gets current culture specific property.
        /// </summary>
        /// <param name="CultureInfo">The culture information.</param>
        /// <returns><see cref="PropertyInfo"/> of current culture specific property.</returns>
        public static PropertyInfo GetCultureSpecificProperty(CultureInfo CultureInfo = null)
        {
            // Set default culture info if none set
            CultureInfo = CultureInfo ?? Thread.CurrentThread.CurrentCulture;

            // We reset InvariantCulture to CurrentCulture here...
            if(CultureInfo == System.Globalization.CultureInfo.InvariantCulture) CultureInfo = System.Globalization.CultureInfo.CurrentCulture;

            // Get a property info for language specific UI label. Use fallback language if current culture's language is not specified
            PropertyInfo PropertyInfo = typeof(T).GetProperty(CultureInfo.EnglishName.Split(' ')[0]) ??
                typeof(T).GetProperty(FALLBACK_LANGUAGE);
            // The property name is the first word of the culture's English name. For example,
            // "German (Switzerland)" resolves to German and "French (France)" to French, while a
            // culture with no matching property on T, such as Italian, resolves to English. The
            // result is null only when T has no English property either.
            return PropertyInfo;
        }

        /// <summary>
        /// Set all strings to a given value
        /// </summary>
        /// <param name="Text">Text to store in all languages</param>
        public virtual void SetAll(string Text)
        {
            // Each assignment notifies separately, and only for languages whose value actually
            // changes.
            English = Text;
            French = Text;
            German = Text;
        }

        /// <summary>
        /// Copy language strigns from another instance of <see cref="ILanguageString3"/>.
        /// </summary>
        /// <param name="LanguageDependingString">The another language depending object.</param>
        public virtual void SetAll(ILanguageString3 LanguageDependingString)
        {
            English = LanguageDependingString.English;
            French = LanguageDependingString.French;
            German = LanguageDependingString.German;
        }

        /// <summary>
        /// Returns a <see cref="System.String" /> that represents this instance.
        /// </summary>
        /// <returns>
        /// A <see cref="System.String" /> that represents this object of instance <see cref="LanguageStringCore3{T}"/>.
        /// </returns>
        public override string ToString()
        {
            // The displayed text follows the thread culture at the moment of the call.
            return CurrentCulture;
        }


        #endregion Methods
    }
}
