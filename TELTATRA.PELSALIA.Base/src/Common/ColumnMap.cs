/*
 * Base class for entities whose rows hold one column name and a header text in English, French and
 * German, and which pick one of those texts to display for the current culture. Each setter stores
 * a new value and raises NotifyPropertyChanged only when the text differs by ordinal comparison.
 * CurrentCulture and ToString both go through GetCurrentCultureString. That method asks
 * GetCultureSpecificProperty for a property of the derived type T chosen by culture name, reads it
 * from this instance, and falls back to ColumnNameEnglish.
 */
using System;
using System.Globalization;
using System.Reflection;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Common
{
    public abstract class ColumnMap<T> : EntityObject<T> where T : class
    {
        /// <summary>
        /// Property name looked up on T when no property matches the name of the current culture's
        /// parent.
        /// </summary>
        protected const string FALLBACK_LANGUAGE = "English";

        private int _id;

        [System.ComponentModel.DataAnnotations.Key]
        [System.ComponentModel.DataAnnotations.Schema.Column("MAP_ID")]
        public override int ID
        {
            get { return _id; }
            set
            {
                if (_id == value)
                    return;

                _id = value;
                NotifyPropertyChanged("ID");
            }
        }

        private string columnName;
        [System.ComponentModel.DataAnnotations.Schema.Column("COLUMN_NAME")]
        public string ColumnName
        {
            get { return columnName; }
            set
            {
                // Equal text returns early, so listeners hear nothing when a caller sets the same
                // value again.
                if (string.Equals(columnName, value, StringComparison.Ordinal))
                    return;

                if (value != columnName)
                {
                    columnName = value;
                    NotifyPropertyChanged("ColumnName");
                }
            }
        }

        private string columnNameEnglish;
        [System.ComponentModel.DataAnnotations.Schema.Column("HEADERTEXT_EN")]
        public string ColumnNameEnglish
        {
            get { return columnNameEnglish; }
            set
            {
                if (string.Equals(columnNameEnglish, value, StringComparison.Ordinal))
                    return;

                if (value != columnNameEnglish)
                {
                    columnNameEnglish = value;
                    NotifyPropertyChanged("ColumnNameEnglish");
                }
            }
        }

        private string columnNameFrench;
        [System.ComponentModel.DataAnnotations.Schema.Column("HEADERTEXT_FR")]
        public string ColumnNameFrench
        {
            get { return columnNameFrench; }
            set
            {
                if (string.Equals(columnNameFrench, value, StringComparison.Ordinal))
                    return;

                if (value != columnNameFrench)
                {
                    columnNameFrench = value;
                    NotifyPropertyChanged("ColumnNameFrench");
                }
            }
        }

        private string columnNameGerman;
        [System.ComponentModel.DataAnnotations.Schema.Column("HEADERTEXT_DE")]
        public string ColumnNameGerman
        {
            get { return columnNameGerman; }
            set
            {
                if (string.Equals(columnNameGerman, value, StringComparison.Ordinal))
                    return;

                if (value != columnNameGerman)
                {
                    columnNameGerman = value;
                    NotifyPropertyChanged("ColumnNameGerman");
                }
            }
        }

        /// <summary>
        /// Not mapped to a column; it is computed on each read and has no setter, so it never
        /// raises a change notification of its own.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public string CurrentCulture
        {
            get { return GetCurrentCultureString(); }
        }

        /// <summary>
        /// All four texts start as empty strings, so a new map returns no null text; the setters
        /// still accept null later.
        /// </summary>
        public ColumnMap()
        {
            columnName = string.Empty;
            columnNameEnglish = string.Empty;
            columnNameFrench = string.Empty;
            columnNameGerman = string.Empty;
        }

        private string GetCurrentCultureString()
        {
            // ColumnNameEnglish is the result whenever no culture property is found or that
            // property's value is null.
            var result = columnNameEnglish;

            PropertyInfo mapProperty = GetCultureSpecificProperty();
            if (mapProperty != null)
            {
                var currentValue = mapProperty.GetValue(this, null);
                // Any non-null value is converted with ToString, so an empty string found here is
                // returned as it is and is not replaced by English.
                if (currentValue != null)
                    result = currentValue.ToString();
            }

            return result;
        }

        public static PropertyInfo GetCultureSpecificProperty()
        {
            // Uses the parent of the current culture, so de-DE and de-AT both give the parent de,
            // whose EnglishName is German, and T is asked for a property named German.
            var property = typeof(T).GetProperty(CultureInfo.CurrentCulture.Parent.EnglishName);

            // If T has no such property, a property named English is tried; if that is also
            // absent, the method returns null.
            if (property == null)
                property = typeof(T).GetProperty(FALLBACK_LANGUAGE);

            return property;
        }

        public override string ToString()
        {
            return CurrentCulture;
        }
    }
}
