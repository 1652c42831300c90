/*
 * Label<T> is the abstract base entity for a shipping label and holds its database identity,
 * display images, package size and unit, assembly side, count, alternative labels and order link.
 * Only ID and Name carry column mappings; every other property is marked NotMapped. Each setter
 * returns early on an equal value and otherwise stores it and raises a change notification under
 * the property's name. The constructor fills in defaults for every property except Thumbnail.
 * SetImage then replaces the image and thumbnail from the resource store by name, and ToString
 * joins all values into one line.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Drawing;
using System.Collections.Generic;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents a (shipping) label.
    /// </summary>
    public abstract class Label<T> : EntityObject<T> where T : class
    {

        #region Constants

        /// <summary>
        /// Appended to the name given to SetImage to find the thumbnail resource, so "MY_LABEL"
        /// looks up "MY_LABEL_THUMB".
        /// </summary>
        private const string THUMBNAIL_SUFIX = "_THUMB";

        #endregion

        #region Fields

        private int ru;
        private string rv;
        private System.Drawing.Image rw;
        private System.Drawing.Image rx;
        private System.Drawing.Size ry;
        private Unit rz;
        private LabelSizeType sa;
        private Orientation.Side sb;
        private int sc;
        private List<Label<T>> sd;
        private Uri se;

        #endregion

        #region Properties

        [Column("LABEL_ID"), System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return ru; }
            set
            {
                if(ru == value) return;
                ru = value;
                NotifyPropertyChanged("ID");
            }
        }

        [Column("LABEL_NAME")]
        public string Name
        {
            get { return rv; }
            set
            {
                // An ordinal comparison means a change in letter case alone still counts as a new
                // value and raises a notification.
                if(string.Equals(rv, value, StringComparison.Ordinal)) return;
                rv = value;
                NotifyPropertyChanged("Name");
            }
        }

        [NotMapped]
        public Image Image
        {
            get { return rw; }
            set
            {
                // object.Equals accepts null on either side, so assigning null when the image is
                // already null raises no notification.
                if(object.Equals(rw, value)) return;
                rw = value;
                NotifyPropertyChanged("Image");
            }
        }

        [NotMapped]
        public Image Thumbnail
        {
            get { return rx; }
            set
            {
                if(object.Equals(rx, value)) return;
                rx = value;
                NotifyPropertyChanged("Thumbnail");
            }
        }

        [NotMapped]
        public System.Drawing.Size PackageSize
        {
            get { return ry; }
            set
            {
                if(ry == value) return;
                ry = value;
                NotifyPropertyChanged("PackageSize");
            }
        }

        [NotMapped]
        public Unit PackageSizeUnit
        {
            get { return rz; }
            set
            {
                // Unit's == operator compares symbols, so a different Unit instance with the same
                // symbol counts as no change and raises nothing.
                if(rz == value) return;
                rz = value;
                NotifyPropertyChanged("PackageSizeUnit");
            }
        }

        [NotMapped]
        public LabelSizeType SizeType
        {
            get { return sa; }
            set
            {
                if(sa == value) return;
                sa = value;
                NotifyPropertyChanged("SizeType");
            }
        }

        [NotMapped]
        public Orientation.Side AssemblySide
        {
            get { return sb; }
            set
            {
                if(sb == value) return;
                sb = value;
                NotifyPropertyChanged("AssemblySide");
            }
        }

        [NotMapped]
        public int Count
        {
            get { return sc; }
            set
            {
                if(sc == value) return;
                sc = value;
                NotifyPropertyChanged("Count");
            }
        }

        [NotMapped]
        public List<Label<T>> AlternativeLabels
        {
            get { return sd; }
            set
            {
                // List does not override Equals, so this compares references. A new list with the
                // same items still notifies, while adding to or removing from the current list
                // notifies nothing.
                if(object.Equals(sd, value)) return;
                sd = value;
                NotifyPropertyChanged("AlternativeLabels");
            }
        }

        [NotMapped]
        public Uri OrderLink
        {
            get { return se; }
            set
            {
                // Uri's == operator compares the addresses, so assigning an equal but separate Uri
                // raises no notification.
                if(se == value) return;
                se = value;
                NotifyPropertyChanged("OrderLink");
            }
        }
        #endregion

        #region Constructors

        private readonly System.Drawing.Size MIN_PICTURE_SIZE = new System.Drawing.Size(300, 300);

        /// <summary>
        /// Base constructor added to initialize connected properties
        /// </summary>
        public Label()
        {
            // ToString calls Image.ToString() with no null check, so this default keeps Image
            // non-null until a caller replaces it.
            Image = Properties.Resources.Label_NoLabel;
            Thumbnail = null;
            PackageSize = new System.Drawing.Size(0, 0);
            // Unit.Get returns a new, unset Unit when no loaded unit has the symbol "mm", so this
            // never yields null.
            PackageSizeUnit = Unit.Get("mm");
            SizeType = LabelSizeType.WidthByHeight;
            AssemblySide = Orientation.Side.Front;
            Count = 1;
            // HasAlternativeLabels reads Count directly, so the list starts empty rather than
            // null.
            AlternativeLabels = new List<Label<T>>();
            OrderLink = new Uri("about:blank");
        }

        #endregion

        /// <summary>
        /// Sets image and thumbnail
        /// </summary>
        /// <param name="ImageName">Name of label image displayed in application. If your image name is "MY_LABEL" the 
        /// THUMBNAIL_SUFIX(_THUMB) will be added to it ... so the thumbnail image is called "MY_LABEL_THUMB".</param>
        public void SetImage(string ImageName)
        {
            // Only the empty string skips the lookup. A null name goes on to
            // ResourceManager.GetObject, which throws ArgumentNullException.
            if(ImageName != "")
            {
                object img = Properties.Resources.ResourceManager.GetObject(ImageName);
                object imgThumb = Properties.Resources.ResourceManager.GetObject(ImageName + THUMBNAIL_SUFIX);

                // A missing resource (null) or an object that is not a Bitmap leaves the current
                // Image unchanged.
                if(img != null && img.GetType() == typeof(System.Drawing.Bitmap))
                    Image = (System.Drawing.Image)img;

                // The thumbnail is handled on its own. If "X" exists but "X_THUMB" does not, Image
                // is updated and Thumbnail keeps its previous value, which is null by default.
                if(imgThumb != null && imgThumb.GetType() == typeof(System.Drawing.Bitmap))
                    Thumbnail = (System.Drawing.Image)imgThumb;
            }
        }

        /// <summary>
        /// Tells whether there are alternative labels at all.
        /// </summary>
        /// <returns>Does this label have alternative labels?</returns>
        public bool HasAlternativeLabels()
        {
            bool hasAlternativeLabels = false;

            // Throws NullReferenceException if AlternativeLabels has been set to null.
            if(AlternativeLabels.Count > 0)
            {
                hasAlternativeLabels = true;
            }

            return hasAlternativeLabels;
        }

        /// <summary>
        /// Get string of class
        /// </summary>
        /// <returns>string representation of this class including all property values</returns>
        public override string ToString()
        {
            // Thumbnail and OrderLink are guarded and show as empty text when null. List.ToString
            // gives the type name, not the items, so AlternativeLabels does not list its contents
            // here.
            return "{" +
                "ID=" + ID.ToString() + "; " +
                "Name=" + Name + "; " +
                "Image=" + Image.ToString() + "; " +
                "Thumbnail=" + (Thumbnail != null ? Thumbnail.ToString() : null) + "; " +
                "Size=" + PackageSize.ToString() + "; " +
                "SizeUnit=" + PackageSizeUnit.ToString() + "; " +
                "SizeType=" + SizeType.ToString() + "; " +
                "AssemblySide=" + AssemblySide.ToString() + "; " +
                "Count=" + Count.ToString() + "; " +
                "AlternativeLabels=" + AlternativeLabels.ToString() + "; " +
                "OrderLink=" + (OrderLink != null ? OrderLink.ToString() : null) + "; " +
                "}";
        }
    }
}
