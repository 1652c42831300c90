/*
 * Maps a GHS pictogram row onto the label base, with a layout column whose assignment also updates
 * the pictogram image. New instances start as a single 100 by 100 mm front label. A static helper
 * lists the layouts of all stored pictograms.
 */
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_GHSLABEL")]
    public class GhsPictogram : Label<GhsPictogram>, ICoreEntityObject
    {
        //---------------------------------------------------------------

        private string layout;

        [Column("LABEL_LAYOUT")]
        public string Layout
        {
            get
            {
                return layout;
            }
            set
            {
                // An ordinal compare means only an exact text change updates the image and
                // notifies.
                if (String.Equals(layout, value, StringComparison.Ordinal))
                {
                    return;
                }
                // SetImage receives the new layout before the field is updated, so Layout still
                // returns the old value while it runs.
                SetImage(value);
                layout = value;
                NotifyPropertyChanged("Layout");
            }
        }
        //---------------------------------------------------------------

        public GhsPictogram() : base()
        {
            // The defaults describe one square 100 by 100 mm label on the front side, sized edge
            // by edge.
            PackageSize = new Size(100,100);
            PackageSizeUnit = Unit.Get("mm");
            SizeType = LabelSizeType.EdgeLengthByEdgeLength;
            AssemblySide = Orientation.Side.Front;
            Count = 1;
        }

        /// <summary>
        /// Returns one layout per stored pictogram in list order. Null layouts are kept as null
        /// entries.
        /// </summary>
        public static String[] GetLayoutList()
        {
            List<GhsPictogram> labels = GhsPictogram.GetList();
            string[] layoutList = new string[labels.Count];

            for (int i = 0; i < labels.Count; i++)
            {
                layoutList[i] = labels[i].Layout;
            }

            return layoutList;
        }

        public override string ToString()
        {
            return "{" + "Layout=" + Layout + "; "
                       + "Name=" + Name + "; "
                       + "Label=" + base.ToString() + "}";
        }
    }
}
