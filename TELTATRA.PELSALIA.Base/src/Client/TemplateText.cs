/*
 * A named text template with its content and a two-letter language code. It can be fetched by
 * name, and its string form is its content. GetViewableEntries projects every template into a
 * lightweight list entry with a lowercased search key and keeps those whose key contains the
 * filter text.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class TemplateText : EntityObject<TemplateText>
    {
        #region Persistent

        public string Name
        {
            get { return _Name; }
            set
            {
                if (String.Equals(_Name, value, StringComparison.Ordinal))
                    return;

                _Name = value;
                NotifyPropertyChanged("Name");
            }
        }
        private string _Name = String.Empty;

        public string Content
        {
            get { return _Content; }
            set
            {
                if (String.Equals(_Content, value, StringComparison.Ordinal))
                    return;

                _Content = value;
                NotifyPropertyChanged("Content");
            }
        }
        private string _Content = String.Empty;

        public string TwoLetterLanguageCode
        {
            get { return _TwoLetterLanguageCode; }
            set
            {
                if (String.Equals(_TwoLetterLanguageCode, value, StringComparison.Ordinal))
                    return;

                _TwoLetterLanguageCode = value;
                NotifyPropertyChanged("TwoLetterLanguageCode");
            }
        }
        private String _TwoLetterLanguageCode = String.Empty;

        #endregion
        #region Non-Persistent

        /// <summary>
        /// Looks the template up by its Name column through the generic base getter, hiding the
        /// base Get.
        /// </summary>
        public new static TemplateText Get(string Name)
        {
            return EntityObject<TemplateText>.Get("Name", Name);
        }

        public override string ToString()
        {
            return Content;
        }

        public static List<TemplateTextListEntry> GetViewableEntries(string Filter = "")
        {
            // All templates are loaded and then filtered in memory, so the cost grows with the
            // total template count whatever the filter.
            return GetList()
                .Select(templateText => new TemplateTextListEntry
                {
                    ID = templateText.ID,
                    Filter = (templateText.Name + templateText.Content + templateText.TwoLetterLanguageCode).ToLower(),
                    Name = templateText.Name,
                    Content = templateText.Content,
                    TwoLetterLanguageCode = templateText.TwoLetterLanguageCode
                })
                .ToList()
                .Where(templateText => templateText.Filter.Contains(Filter.ToLower()))
                .ToList();
        }

        #endregion
    }

    /// <summary>
    /// Flat row for list views, carrying the precomputed search key alongside the displayed fields.
    /// </summary>
    public class TemplateTextListEntry
    {
        public int ID { get; set; }
        public string Filter { get; set; } = String.Empty;
        public string Name { get; set; } = String.Empty;
        public string Content { get; set; } = String.Empty;
        public string TwoLetterLanguageCode { get; set; } = String.Empty;
    }
}
