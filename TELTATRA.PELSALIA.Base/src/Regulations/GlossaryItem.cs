/*
 * Maps glossary entries, each a term and a definition in one language, with change notification on
 * every property. A definition can refer to other entries by number in braces. When Definition is
 * set, each reference is replaced by the referenced entry's term, so the object holds the expanded
 * text rather than the raw column value.
 */
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{    
    [Table("OBDALIO_GLOSSARY")]
    public class GlossaryItem : EntityObject<GlossaryItem>, ICoreEntityObject
    {
        private int id;
        private String term;
        private String definition;
        private int languageId;
        private Language language;

        [Column("GLOSSARY_ID")]
        [Key]
        public override int ID
        {
            get => id;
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

        [Column("GLOSSARY_TERM")]
        public String Term
        {
            get => term;
            set
            {
                // Terms compare ordinally, so a change in letter case counts as a change and
                // notifies.
                if (String.Equals(term, value, StringComparison.Ordinal))
                {
                    return;
                }
                term = value;
                NotifyPropertyChanged("Term");
            }
        }

        [Column("GLOSSARY_DEFINITION")]
        public String Definition
        {
            get => definition;
            // Only the class and its subclasses can set the definition. The comparison runs
            // against the stored text, which is already expanded.
            protected set
            {
                if (String.Equals(definition, value, StringComparison.Ordinal))
                {
                    return;
                }
                definition = ReplaceInnerGlossaryItem(value);
                NotifyPropertyChanged("Definition");
            }
        }

        [Column("GLOSSARY_LANGUAGE_ID")]
        public int LanguageId
        {
            get => languageId;
            set
            {
                if (languageId == value)
                {
                    return;
                }
                languageId = value;
                NotifyPropertyChanged("LanguageId");
            }
        }

        /// <summary>
        /// Navigation to the language named by LanguageId.
        /// </summary>
        [ForeignKey("LanguageId")]
        public virtual Language Language
        {
            get => language;
            set
            {
                if (Equals(language, value))
                {
                    return;
                }
                language = value;
                NotifyPropertyChanged("Language");
            }
        }

        const char INNER_GLOSSARYITEM_START_CHAR = '{';
        const char INNER_GLOSSARYITEM_END_CHAR = '}';

        /// <summary>
        /// Looks an entry up through the base Get with a filter keyed "Term".
        /// </summary>
        public static GlossaryItem Get(String Term)
        {
            return Get(new Dictionary<string, object>() { { "Term", Term } });
        }

        /// <summary>
        /// Repeatedly finds the first '{', reads the number up to '}', loads that entry and
        /// replaces every copy of the reference with its term. A null term is replaced by "". For
        /// example, "see {12}" becomes "see " followed by the term of entry 12. The loop stops when
        /// no '{' remains, so a term containing braces is expanded again.
        /// </summary>
        private static String ReplaceInnerGlossaryItem(string Text)
        {
            string result = Text;
            int innerGlossaryItemPos = result.IndexOf(INNER_GLOSSARYITEM_START_CHAR);
            while (innerGlossaryItemPos >= 0)
            {
                string innerGlossaryRef = result.Substring(innerGlossaryItemPos+1, result.IndexOf(INNER_GLOSSARYITEM_END_CHAR) - innerGlossaryItemPos - 1);
                // The reference must be an integer in the Int16 range. Otherwise Convert.ToInt16
                // throws FormatException or OverflowException, and setting the definition fails.
                int innerGlossaryID = Convert.ToInt16(innerGlossaryRef);
                GlossaryItem innerGlossaryItem = Get(innerGlossaryID);
                result = result.Replace(String.Format("{0}{1}{2}", INNER_GLOSSARYITEM_START_CHAR, innerGlossaryRef, INNER_GLOSSARYITEM_END_CHAR), innerGlossaryItem.Term ?? "");
                innerGlossaryItemPos = result.IndexOf(INNER_GLOSSARYITEM_START_CHAR);
            }
            return result;
        }
    }
}
