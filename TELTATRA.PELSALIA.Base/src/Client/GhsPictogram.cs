/*
 * Client-side GHS pictogram that points at a regulations pictogram and holds a set of hazard
 * substance items. The numeric ID and the loaded regulations object are kept in step by their
 * setters. Setting the ID fetches the object through Regulations.GhsPictogram.Get. Setting the
 * object copies its ID. Each setter notifies only its own property name.
 */
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class GhsPictogram : EntityObject<GhsPictogram>
    {
        private int basicGhsPictogramId;
        private TELTATRA.PELSALIA.Base.Regulations.GhsPictogram basicGhsPictogram;

        #region Persistent

        public int BasicGhsPictogramId
        {
            get { return basicGhsPictogramId; }
            set
            {
                if (value != basicGhsPictogramId)
                {
                    basicGhsPictogramId = value;
                    NotifyPropertyChanged("BasicGhsPictogramId");
                    // Loads the matching regulations object after notifying; no
                    // "BasicGhsPictogram" notification is raised for this refresh.
                    basicGhsPictogram = TELTATRA.PELSALIA.Base.Regulations.GhsPictogram.Get(value);
                }
            }
        }

        [NotMapped]
        public Regulations.GhsPictogram BasicGhsPictogram
        {
            get { return basicGhsPictogram; }
            set
            {
                if (value != basicGhsPictogram)
                {
                    basicGhsPictogram = value;
                    NotifyPropertyChanged("BasicGhsPictogram");
                    // Copies the object's ID into the backing field directly, so the ID setter's
                    // lookup and notification are not triggered.
                    basicGhsPictogramId = value.ID;
                }
            }
        }

        private ICollection<HazardSubstanceItem> hazardSubstances;
        public virtual ICollection<HazardSubstanceItem> HazardSubstances
        {
            get { return hazardSubstances; }
            set
            {
                if (Equals(hazardSubstances, value))
                    return;
                hazardSubstances = value;
                NotifyPropertyChanged("HazardSubstances");
            }
        }

        #endregion
        #region Non-Persistent

        public GhsPictogram()
        {
            // Seeds a fresh regulations object so ToString and bindings have an object to read
            // before any ID is set.
            BasicGhsPictogram = new TELTATRA.PELSALIA.Base.Regulations.GhsPictogram();
            HazardSubstances = new HashSet<HazardSubstanceItem>();
        }

        public override string ToString()
        {
            // Yields "{Layout=...; Name=...; Label=...}", taking layout and name from the linked
            // regulations pictogram and the label from the base class text.
            return "{"
                + "Layout=" + basicGhsPictogram.Layout + "; "
                + "Name=" + basicGhsPictogram.Name + "; "
                + "Label=" + base.ToString()
                + "}";
        }

        #endregion
    }
}
