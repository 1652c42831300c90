/*
 * Extends the three-language string base with an Italian text mapped to column STRING_IT. The
 * constructor and both SetAll overloads first let the base handle its languages and then fill
 * Italian as well.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    public class LanguageStringCore4<T> : LanguageStringCore3<T>, ILanguageString4, ILanguageString3 where T : class
    {
        /// <summary>
        /// Starts empty rather than null, so a new instance never returns null for Italian.
        /// </summary>
        private string italian = string.Empty;

        [Column("STRING_IT")]
        public string Italian
        {
            get
            {
                return italian;
            }
            set
            {
                if (string.Equals(italian, value, StringComparison.Ordinal))
                {
                    return;
                }

                italian = value;
                NotifyPropertyChanged("Italian");
            }
        }

        public LanguageStringCore4()
        {
        }

        public LanguageStringCore4(string Text, bool SetInitialTextOnlyForCurrentCulture = false) : base(Text, SetInitialTextOnlyForCurrentCulture)
        {
            // With this flag set, only CurrentCulture receives the text, and Italian stays empty.
            if (SetInitialTextOnlyForCurrentCulture)
            {
                CurrentCulture = Text;
                return;
            }

            Italian = Text;
        }

        public override void SetAll(string Text)
        {
            base.SetAll(Text);
            Italian = Text;
        }

        public override void SetAll(ILanguageString3 LanguageDependingString)
        {
            base.SetAll(LanguageDependingString);

            // Italian is copied only when the source also implements ILanguageString4. A source
            // with only three languages leaves the current Italian text unchanged.
            if (typeof(ILanguageString4).IsAssignableFrom(LanguageDependingString.GetType()))
            {
                Italian = ((ILanguageString4)LanguageDependingString).Italian;
            }
        }
    }
}
