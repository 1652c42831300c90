/*
 * Holds one text in English, French, German and Italian and exposes the one matching the current
 * thread culture through CurrentCulture and ToString. GetCultureSpecificProperty uses reflection
 * to pick a property from the first word of the culture's English name, falling back to English.
 * The private get and set helpers then read or write that property on this instance. The Set,
 * SetAll and SetFromArray methods fill the four texts from a string, another ILanguageString3 or
 * an array, while GetAsArray and GetString return them in the same English, French, German,
 * Italian order.
 */
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Common
{
    public class LanguageStringClient4 : EntityObject<LanguageStringClient4>, ILanguageString3
    {
        /// <summary>
        /// Must stay equal to the English property's name, because it serves both as the reflection
        /// fallback and as the change notification name for English.
        /// </summary>
        protected const string FALLBACK_LANGUAGE = "English";

        private string _english = string.Empty;
        public string English
        {
            get { return _english; }
            set
            {
                if (string.Equals(_english, value, StringComparison.Ordinal))
                    return;

                _english = value;
                NotifyPropertyChanged(FALLBACK_LANGUAGE);
            }
        }

        private string _french = string.Empty;
        public string French
        {
            get { return _french; }
            set
            {
                if (string.Equals(_french, value, StringComparison.Ordinal))
                    return;

                _french = value;
                NotifyPropertyChanged("French");
            }
        }

        private string _german = string.Empty;
        public string German
        {
            get { return _german; }
            set
            {
                if (string.Equals(_german, value, StringComparison.Ordinal))
                    return;

                _german = value;
                NotifyPropertyChanged("German");
            }
        }

        private string _italian = string.Empty;
        public string Italian
        {
            get { return _italian; }
            set
            {
                if (string.Equals(_italian, value, StringComparison.Ordinal))
                    return;

                _italian = value;
                NotifyPropertyChanged("Italian");
            }
        }

        /// <summary>
        /// Not mapped to a column. Reading and writing it go through reflection on whichever
        /// language property the current culture selects.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public string CurrentCulture
        {
            get { return GetCurrentCultureString(); }
            set
            {
                // Compares against the text of the selected language, so setting the same text
                // raises nothing.
                if (string.Equals(CurrentCulture, value, StringComparison.Ordinal))
                    return;

                // SetCurrentCultureString writes through the language property's own setter, so
                // listeners get that property's notification first and then CurrentCulture.
                SetCurrentCultureString(value);
                NotifyPropertyChanged("CurrentCulture");
            }
        }

        public LanguageStringClient4()
        {
        }

        /// <summary>
        /// With the flag true, only the current culture's language gets Text and the other three
        /// stay empty; otherwise all four get it.
        /// </summary>
        public LanguageStringClient4(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
        {
            if (SetInitialTextOnlyForCurrentCulture)
                CurrentCulture = Text;
            else
                SetAll(Text);
        }

        /// <summary>
        /// Rail and Road write the current culture's language, and every other transport mode
        /// writes English only; Get reads by the same rule.
        /// </summary>
        public void Set(string Text, TransportMode TransportMode)
        {
            if (TransportMode == TransportMode.Rail || TransportMode == TransportMode.Road)
                CurrentCulture = Text;
            else
                English = Text;
        }

        public void Set(ILanguageString3 LanguageDependingString)
        {
            English = LanguageDependingString.English;
            French = LanguageDependingString.French;
            German = LanguageDependingString.German;
            // Italian is copied only when the source also implements ILanguageString4; otherwise
            // the current Italian text is kept. A null source throws when its English is read.
            if (typeof (ILanguageString4).IsAssignableFrom(LanguageDependingString.GetType()))
                Italian = ((ILanguageString4) LanguageDependingString).Italian;
        }

        public void SetAll(string Text)
        {
            English = Text;
            French = Text;
            German = Text;
            Italian = Text;
        }

        public void SetFromArray(params string[] LanguageStrings)
        {
            // One element fills all four languages. Four or more elements fill English, French,
            // German and Italian in that order and ignore the rest. Null, zero, two or three
            // elements change nothing.
            if (LanguageStrings != null && LanguageStrings.Length == 1)
                SetAll(LanguageStrings[0]);
            else if (LanguageStrings != null && LanguageStrings.Length >= 4)
            {
                English = LanguageStrings[0];
                French = LanguageStrings[1];
                German = LanguageStrings[2];
                Italian = LanguageStrings[3];
            }
        }

        public bool IsUnset()
        {
            if (String.IsNullOrEmpty(English) && String.IsNullOrEmpty(French) && String.IsNullOrEmpty(German) &&
                String.IsNullOrEmpty(Italian))
                return true;

            return false;
        }


        public string Get(TransportMode TransportMode)
        {
            if (TransportMode == TransportMode.Rail || TransportMode == TransportMode.Road)
                return CurrentCulture;

            return English;
        }

        /// <summary>
        /// Works on a new instance, so an array that SetFromArray ignores, such as two elements,
        /// yields an empty string, while {"a"} yields "a" in any culture.
        /// </summary>
        public static string GetCurrentCultureFromArray(string[] LanguageStrings)
        {
            var lsc = new LanguageStringClient4();
            lsc.SetFromArray(LanguageStrings);

            return lsc.CurrentCulture;
        }

        /// <summary>
        /// Joins the texts in GetAsArray order; with ';' as separator, the texts en, fr, de and it
        /// give "en;fr;de;it".
        /// </summary>
        public string GetString(char Separator)
        {
            return String.Join(Separator.ToString(), GetAsArray());
        }

        public string[] GetAsArray()
        {
            return new string[] {English, French, German, Italian};
        }


        private string GetCurrentCultureString()
        {
            // A missing property or a null value gives an empty string, never null.
            return GetCultureSpecificProperty()?.GetValue(this, null)?.ToString() ?? string.Empty;
        }


        private void SetCurrentCultureString(string Text)
        {
            PropertyInfo info = GetCultureSpecificProperty();
            if (info != null)
                info.SetValue(this, Text, null);
            else
                English = Text;
        }

        public static string GetCultureSpecificPropertyName()
        {
            return GetCultureSpecificProperty().Name;
        }

        public static PropertyInfo GetCultureSpecificProperty()
        {
            // An invariant thread culture is replaced by CultureInfo.CurrentCulture before the
            // name lookup.
            CultureInfo currentCulture = Thread.CurrentThread.CurrentCulture;
            if (currentCulture == CultureInfo.InvariantCulture)
                currentCulture = CultureInfo.CurrentCulture;

            // Takes the first word of the English name, so "German (Germany)" gives German and
            // "English (United States)" gives English, while "Spanish (Spain)" matches no
            // property.
            PropertyInfo property = typeof (LanguageStringClient4).GetProperty(
                currentCulture.EnglishName.Split(' ')[0]);

            // English is declared on this class, so this lookup finds it and the method does not
            // return null; GetCultureSpecificPropertyName can therefore read Name directly.
            if (property == null) property = typeof (LanguageStringClient4).GetProperty(FALLBACK_LANGUAGE);

            return property;
        }

        public override string ToString()
        {
            return CurrentCulture;
        }
    }
}
