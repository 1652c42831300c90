/*
 * Maps one row of the IATA table of quantities per inner package to an entity that links a packing
 * instruction for air transport to a net quantity and an inner package type name. The quantity is
 * held in a Quantity object that is not mapped to a column; NetQuantityPerInnerPackageText reads
 * that object and parses text back into it, and it is the form the value takes as a plain string
 * property. Each setter raises a change notification only when the value really changes.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_IATA_QUANTITYPERINNERPACKAGE_ITEM")]
    public class QuantityPerInnerPackageItem : EntityObject<QuantityPerInnerPackageItem>, ICoreEntityObject
    {
        #region Properties

        [Column("ITEM_ID")]
        [Key]
        public override int ID
        {
            get { return id; }
            set
            {
                if (id == value)
                    return;

                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        [Column("ITEM_PACKINGINSTRUCTION_ID")]
        public int PackingInstructionAirID
        {
            get { return this.packingInstructionId; }
            set
            {
                if (this.packingInstructionId == value)
                    return;

                this.packingInstructionId = value;
                this.NotifyPropertyChanged("PackingInstructionAirID");
            }
        }

        [ForeignKey("PackingInstructionAirID")]
        public virtual PackingInstructionAir PackingInstructionAir
        {
            get { return this.packingInstructionAir; }
            set
            {
                if (object.Equals(this.packingInstructionAir, value))
                    return;

                this.packingInstructionAir = value;
                this.NotifyPropertyChanged("PackingInstructionAir");
            }
        }

        /// <summary>
        /// Not mapped; the value reaches the data store only through
        /// NetQuantityPerInnerPackageText, which is a plain public string property.
        /// </summary>
        [NotMapped]
        public Quantity NetQuantityPerInnerPackage
        {
            get { return this.netQuantityPerInnerPackage; }
            set
            {
                if (this.netQuantityPerInnerPackage == value)
                    return;

                this.netQuantityPerInnerPackage = value;
                // The text form is derived from this object, so listeners of both properties are
                // told of the change.
                this.NotifyPropertyChanged("NetQuantityPerInnerPackageText");
                this.NotifyPropertyChanged("NetQuantityPerInnerPackage");
            }
        }

        public string NetQuantityPerInnerPackageText
        {
            // ToString of the Quantity supplies the text form.
            get { return NetQuantityPerInnerPackage.ToString(); }
            set
            {
                if (string.Equals(this.NetQuantityPerInnerPackageText, value, System.StringComparison.Ordinal))
                    return;

                // Parses into the existing Quantity object instead of replacing it, so the
                // NetQuantityPerInnerPackage reference stays the same and only the text
                // notification is raised.
                NetQuantityPerInnerPackage.SetFromString(value);
                this.NotifyPropertyChanged("NetQuantityPerInnerPackageText");
            }
        }

        [Column("ITEM_INNERPACKAGETYPENAME_STRING_ID")]
        public int InnerPackageTypeNameId
        {
            get { return this.innerPackageTypeId; }
            set
            {
                if (this.innerPackageTypeId == value)
                    return;

                this.innerPackageTypeId = value;
                this.NotifyPropertyChanged("InnerPackageTypeNameId");
            }
        }

        [ForeignKey("InnerPackageTypeNameId")]
        public virtual InnerPackageTypeNameString InnerPackageTypeName
        {
            get { return this.innerPackageName; }
            set
            {
                if (object.Equals(this.innerPackageName, value))
                    return;

                this.innerPackageName = value;
                this.NotifyPropertyChanged("InnerPackageTypeName");
            }
        }

        #endregion

        #region Fields

        int id;
        int packingInstructionId;
        PackingInstructionAir packingInstructionAir;
        /// <summary>
        /// Starts as a net-weight quantity, so a new item already has a Quantity for the text
        /// setter to parse into.
        /// </summary>
        Quantity netQuantityPerInnerPackage = new Quantity(QuantityType.NetWeight);
        int innerPackageTypeId;
        InnerPackageTypeNameString innerPackageName;

        #endregion
    }
}
