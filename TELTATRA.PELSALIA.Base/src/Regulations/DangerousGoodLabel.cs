/*
 * Describes one dangerous-goods label as an entity with a Class link and a Layout text. Layout
 * drives the derived members: whether the layout counts as class 1, the compatibility group
 * letter, and the resource and file names built from it. Changing Layout raises notifications for
 * those derived members and reloads the image through SetImage. The constructor sets default size,
 * unit, side and count, and FindDangerousGoodLabels filters a mixed object list down to labels.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Drawing;

using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Services;


namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_LABEL")]
    public class DangerousGoodLabel : Label<DangerousGoodLabel>, ICoreEntityObject
    {
        #region Constants

        /// <summary>
        /// Names built from a layout replace '.' with '_' for resource names and with '-' for file
        /// names, and both start with "Label_".
        /// </summary>
        private const string RESOURCE_NAME_PREFIX = "Label_";
        private const char RESOURCE_NAME_INVALID_CHAR = '.';
        private const char RESOURCE_NAME_PLACEHOLDER_FOR_INVALID_CHAR = '_';
        private const char FILENAME_PLACEHOLDER_FOR_INVALID_CHAR = '-';

        #endregion

        #region Persisted Properties
        [Column("LABEL_CLASS_ID")]
        public int? ClassId
        {
            get { return _classId; }
            set
            {
                if (Nullable.Equals(_classId, value)) { return; }
                _classId = value;
                NotifyPropertyChanged("ClassId");
            }
        }

        [ForeignKey("ClassId")]
        public virtual Class Class
        {
            get { return _class; }
            set
            {
                if (Equals(_class, value)) { return; }
                _class = value;
                NotifyPropertyChanged("Class");
            }
        }

        [Column("LABEL_LAYOUT")]
        public string Layout
        {
            get { return layout; }
      
            set
            {
                if (string.Equals(layout, value, StringComparison.Ordinal)) { return; }
                layout = value;
                // The field is assigned first so handlers of these notifications read the new
                // layout through the derived getters.
                NotifyPropertyChanged("IsClass1Label");
                NotifyPropertyChanged("CompatibilityGroup");
                NotifyPropertyChanged("ImageResourceName");
                NotifyPropertyChanged("ImageFileName");
                NotifyPropertyChanged("Layout");
                // The label image is reloaded from the resource name derived from the new layout
                // on every real change.
                SetImage(GetImageResourceName());
            }
        }

	/// <summary>
        /// Returns whether the label layout is that of a class 1 substance. The size is based on this property.
        /// </summary>
        [NotMapped]
        private bool IsClass1Label
        {
            // A null layout counts as not class 1 rather than failing.
            get { return layout != null && layout.StartsWith("1"); }
        }

        /// <summary>
        /// Returns the label's compatibility group portion if applicable (class 1), otherwise returns <see langword=" " />.
        /// </summary>
        [NotMapped]
        public char CompatibilityGroup
        {
            // Non-class-1 layouts report a space, which Char.IsLetter rejects, so the name
            // builders then insert no separator.
            get { return IsClass1Label ? StringHandler.GetLastChar(layout) : ' '; }
        }

        [NotMapped]
        public string ImageResourceName
        {
            get { return GetImageResourceName(); }
        }

        [NotMapped]
        public string ImageFileName
        {
            get { return GetImageFilename(); }
        }

        #endregion
        private int? _classId;
        private Class _class;
        private string layout;
        /// <summary>
        /// New labels default to 100 by 100 mm, edge-by-edge sizing, the front side and a count of
        /// 1.
        /// </summary>
        public DangerousGoodLabel()
        {
            this.PackageSize = new Size(100, 100);
            this.PackageSizeUnit = Unit.Get("mm");
            this.SizeType = LabelSizeType.EdgeLengthByEdgeLength;
            this.AssemblySide = Orientation.Side.Front;
            this.Count = 1;
        }

        private string GetImageResourceName()
        {
            // For layout "2.1" this gives "Label_2_1"; a null layout gives "Label_".
            string resourceName = (layout ?? string.Empty).Replace(RESOURCE_NAME_INVALID_CHAR, RESOURCE_NAME_PLACEHOLDER_FOR_INVALID_CHAR);
            if (Char.IsLetter(CompatibilityGroup))
            {
                // When CompatibilityGroup is a letter, a separator goes before the last character;
                // for layout "1.4S" with group 'S', "1_4S" becomes "1_4_S".
                resourceName = resourceName.Insert(resourceName.Length - 1, RESOURCE_NAME_PLACEHOLDER_FOR_INVALID_CHAR.ToString());
            }

            return RESOURCE_NAME_PREFIX + resourceName;
        }

        private string GetImageFilename()
        {
            // Same scheme as the resource name but with '-', so "1.4S" with group 'S' becomes
            // "Label_1-4-S".
            string imageFilename = (layout ?? string.Empty).Replace(RESOURCE_NAME_INVALID_CHAR, FILENAME_PLACEHOLDER_FOR_INVALID_CHAR);
            if (Char.IsLetter(CompatibilityGroup))
            {
                imageFilename = imageFilename.Insert(imageFilename.Length - 1, FILENAME_PLACEHOLDER_FOR_INVALID_CHAR.ToString());
            }

            return RESOURCE_NAME_PREFIX + imageFilename;
        }

        public static DangerousGoodLabel Get(string Layout)
        {
            // Delegates to the base lookup, naming the Layout property as the search key.
            return Get("Layout", Layout);
        }

        public static List<DangerousGoodLabel> FindDangerousGoodLabels(List<Object> Labels, bool ExceptMarinePollutant = true)
        {
            List<DangerousGoodLabel> dangerousGoodLabels = new List<DangerousGoodLabel>();

            foreach (Object label in Labels)
            {
                if (label is DangerousGoodLabel)
                {
                    // A label whose layout is "EHS" is kept only when ExceptMarinePollutant is
                    // false; other labels, including ones with a null layout, are always kept, and
                    // objects that are not DangerousGoodLabel are skipped.
                    if(((DangerousGoodLabel)label).Layout != "EHS" || (((DangerousGoodLabel)label).Layout.Equals("EHS") && !ExceptMarinePollutant))
                    {                        
                        dangerousGoodLabels.Add((DangerousGoodLabel)label);
                    }
                }
            }

            return dangerousGoodLabels;
        }

        public override string ToString()
        {
            return "{" + "Class=" + Class.ToString() + "; " +
                "Layout=" + Layout + "; " +
                "Name=" + Name + "; " +
                "Label=" + base.ToString() + "}";
        }
    }
}
