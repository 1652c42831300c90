/*
 * Maps one row of the ADR instruction-in-writing table to an entity that records the country,
 * language, last change date, UNECE flag and PDF file name of one document. Each setter raises a
 * change notification only when the value really changes. The PDF is not held in the table:
 * GetStream opens it from the assembly's embedded resources using PdfFileName. GetViewableEntries
 * loads all entries through the base class, flattens each into an
 * InstructionInWritingRoadListEntry for display and filters them by country and language text,
 * while Get picks an entry by a two-letter language code.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using System.Reflection;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    
    [Table("OBDALIO_REG_ADR_INSTRUCTIONINWRITING")]
    public class InstructionInWritingRoad : EntityObject<InstructionInWritingRoad>, ICoreEntityObject
    {
        #region Properties

        [Key]
        [Column("INSTRUCTIONINWRITING_ID")]
        public override int ID
        {
            get { return id; }
            set
            {
                // Returning early on an equal value keeps NotifyPropertyChanged from firing for
                // assignments that change nothing; every setter in this class follows the same
                // pattern.
                if (id == value)
                    return;

                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        [Column("INSTRUCTIONINWRITING_COUNTRY_ID")]
        public int CountryId
        {
            get { return this.countryId; }
            set
            {
                if (this.countryId == value)
                    return;

                this.countryId = value;
                this.NotifyPropertyChanged("CountryId");
            }
        }

        /// <summary>
        /// CountryId is the key column and Country the navigation property bound to it;
        /// GetViewableEntries reads Country.EnglishName and Language.Name, so both navigations must
        /// be available there.
        /// </summary>
        [ForeignKey("CountryId")]
        public virtual Client.Country Country
        {
            get { return this.country; }
            set
            {
                if (object.Equals(this.country, value))
                    return;

                this.country = value;
                this.NotifyPropertyChanged("Country");
            }
        }

        [Column("INSTRUCTIONINWRITING_LANGUAGE_ID")]
        public int LanguageId
        {
            get { return this.languageId; }
            set
            {
                if (this.languageId == value)
                    return;

                this.languageId = value;
                this.NotifyPropertyChanged("LanguageId");
            }
        }

        [ForeignKey("LanguageId")]
        public virtual Common.Language Language
        {
            get { return this.language; }
            set
            {
                if (object.Equals(this.language, value))
                    return;

                this.language = value;
                this.NotifyPropertyChanged("Language");
            }
        }

        [Column("INSTRUCTIONINWRITING_LAST_MODIFIED_DATE")]
        public DateTime LastModifiedDate
        {
            get { return this.lastModifiedDate; }
            set
            {
                if (DateTime.Equals(this.lastModifiedDate, value))
                    return;

                this.lastModifiedDate = value;
                this.NotifyPropertyChanged("LastModifiedDate");
            }
        }

        [Column("INSTRUCTIONINWRITING_IS_UNECE_VERSION")]
        public bool IsUneceVersion
        {
            get { return this.isUneceVersion; }
            set
            {
                if (this.isUneceVersion == value)
                    return;

                this.isUneceVersion = value;
                this.NotifyPropertyChanged("IsUneceVersion");
            }
        }

        [Column("INSTRUCTIONINWRITING_PDF_FILENAME")]
        public string PdfFileName
        {
            get { return pdfFileName; }
            set
            {
                // Ordinal comparison treats a change in letter case as a new name, which matters
                // because the name becomes part of the resource name that GetStream looks up
                // case-sensitively.
                if (String.Equals(pdfFileName, value, StringComparison.Ordinal))
                    return;

                pdfFileName = value;
                NotifyPropertyChanged("PdfFileName");
            }
        }

        #endregion

        #region Fields

        int id;
        int countryId;
        Client.Country country;
        int languageId;
        Common.Language language;
        /// <summary>
        /// Until a value is loaded or set, the date is DateTime.MinValue, and GetViewableEntries
        /// would show that as the Version text.
        /// </summary>
        DateTime lastModifiedDate = DateTime.MinValue;
        bool isUneceVersion; 
        string pdfFileName = string.Empty;

        #endregion

        #region Methods

        /// <summary>
        /// Gets the first entry for the version in the language defined by the parameter.
        /// </summary>
        /// <param name="TwoLetterLanguageCode">Language in which the correct version of entry should be.</param>
        public static InstructionInWritingRoad Get(string TwoLetterLanguageCode)
        {
            // The language row is resolved first so that its ID can be matched against LanguageId;
            // the base Get is passed the property name and the value to match.
            return Get("LanguageId", Language.GetLanguage(TwoLetterLanguageCode).ID);
        }

        public System.IO.Stream GetStream()
        {
            // The resource name is the fixed namespace prefix plus PdfFileName, e.g. "a.pdf"
            // becomes "TELTATRA.PELSALIA.Base.Regulations.Files.ADR.InstructionInWriting.a.pdf".
            // GetManifestResourceStream returns null when no such resource is embedded. The caller
            // owns the stream and must dispose it.
            System.IO.Stream assemblyStream = Assembly.GetExecutingAssembly().
                                         GetManifestResourceStream("TELTATRA.PELSALIA.Base.Regulations.Files.ADR.InstructionInWriting." + this.PdfFileName);
            return assemblyStream;
        }

        public static List<InstructionInWritingRoadListEntry> GetViewableEntries(string Filter = "")
        {
            // The first ToList loads and projects every entry, so the filter below runs in memory
            // on the projected strings. Filter joins the English country name and the language
            // name, e.g. Germany and German give GermanyGerman, which both "many" and "yger"
            // match. Both sides are lowered, so matching ignores case; the default empty Filter
            // matches every entry, and Filter must not be null.
            return GetList().Select(instructionInWritingRoad => new InstructionInWritingRoadListEntry
                                                                    {
                                                                        ID = 
                                                                            instructionInWritingRoad.ID, 
                                                                        Filter = 
                                                                            instructionInWritingRoad.Country.EnglishName + 
                                                                            instructionInWritingRoad.Language.Name,
                                                                        Country = 
                                                                            instructionInWritingRoad.Country.EnglishName,
                                                                        Language = 
                                                                            instructionInWritingRoad.Language.Name,
                                                                        Version = 
                                                                            instructionInWritingRoad.LastModifiedDate.ToShortDateString(),
                                                                        PdfLink = 
                                                                            instructionInWritingRoad.PdfFileName
                                                                    })
                                   .ToList()
                                   .Where(user => user.Filter.ToLower().Contains(Filter.ToLower()))
                                   .ToList();
        }

        #endregion
    }
    
    /// <summary>
    /// This class defines the structure which is provided in lists for respective instruction in writing list entries.
    /// </summary>
    public class InstructionInWritingRoadListEntry
    {
        #region Properties

        /// <summary>
        /// ID of the InstructionInWritingRoad row this entry was built from.
        /// </summary>
        public int ID { get; set; }

        /// <summary>
        /// Search text made of country and language names; GetViewableEntries matches the caller's
        /// filter against it.
        /// </summary>
        public string Filter { get; set; } = string.Empty;

        public string Country { get; set; } = string.Empty;

        public string Language { get; set; } = string.Empty;

        /// <summary>
        /// Short date string of LastModifiedDate in the current culture's format.
        /// </summary>
        public string Version { get; set; } = string.Empty;

        /// <summary>
        /// Holds PdfFileName as is, not a path; GetStream on the entity turns it into the embedded
        /// resource name.
        /// </summary>
        public string PdfLink { get; set; } = string.Empty;

        #endregion
    }
}
