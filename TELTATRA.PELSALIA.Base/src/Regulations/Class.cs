/*
 * A hazard-class entity with change notification on its settable properties. The setters return
 * early when the value is unchanged, so no notification fires then. IsRadioctive and IsExplosive
 * are derived from Number and not stored, so the Number setter also raises notifications for both.
 * Get looks up the loaded entities by Number.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Hazard class entity from OBDALIO_REG_CLASS, holding the class number and name.
    /// </summary>
    [Table("OBDALIO_REG_CLASS")]
    public class Class : EntityObject<Class>, ICoreEntityObject, IPreloadEntities
    {
        private int id;
        private string number = string.Empty;
        private string name = string.Empty;

        [Key]
        [Column("CLASS_ID")]
        public override int ID
        {
            get
            {
                return this.id;
            }
            set
            {
                if (this.id == value)
                    return;

                this.id = value;
                this.NotifyPropertyChanged(nameof(this.ID));
            }
        }

        [Column("CLASS_NUMBER")]
        public string Number
        {
            get
            {
                return this.number;
            }
            set
            {
                if (string.Equals(this.number, value)) return;
                this.number = value;
                // Without these two notifications, anything bound to the flags would keep showing
                // values based on the old Number.
                this.NotifyPropertyChanged(nameof(this.IsRadioctive));
                this.NotifyPropertyChanged(nameof(this.IsExplosive));
                this.NotifyPropertyChanged(nameof(this.Number));
            }
        }

        [Column("CLASS_NAME")]
        public string Name
        {
            get
            {
                return this.name;
            }
            set
            {
                if (string.Equals(this.name, value)) return;
                this.name = value;
                this.NotifyPropertyChanged(nameof(this.Name));
            }
        }

        [NotMapped]
        public bool IsRadioctive
        {
            get
            {
                return Number == "7";
            }
        }

        [NotMapped]
        public bool IsExplosive
        {
            get
            {
                return Number == "1";
            }
        }

        public static Class Get(string Number)
        {
            // The first entity with that Number is returned. When none matches, the result comes
            // from GetNew rather than null.
            return EntityObject<Class>.Entities.Where(item => item.Number == Number).FirstOrDefault() ?? EntityObject<Class>.GetNew();
        }

        public override string ToString()
        {
            // A class with Number "3" and Name "Foo" is shown as "3 Foo".
            return this.Number + " " + this.Name;
        }
    }
}
