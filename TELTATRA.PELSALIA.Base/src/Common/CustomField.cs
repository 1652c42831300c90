/*
 * Entity mapped to OBDALIO_CUSTOMFIELD that describes one custom field. It holds a table name and
 * an item id, a reference name, a data type as text, mandatory and deleted flags, and a
 * description loaded through DescriptionId into a CustomFieldString. Every setter returns early on
 * an equal value and otherwise raises NotifyPropertyChanged with the property's name; string
 * properties compare by ordinal rules. CompareTo orders fields by ID alone.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    [Table("OBDALIO_CUSTOMFIELD")]
    public class CustomField : EntityObject<CustomField>, IComparable, ICoreEntityObject
    {
        private int id;
        
		/// <summary>
		/// Gets or sets ID of CustomField.
		/// </summary>
		[System.ComponentModel.DataAnnotations.Key]
		[Column("CUSTOMFIELD_ID")]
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

		/// <summary>
		/// String columns start as empty strings, so a new field holds no null text until one is
		/// assigned.
		/// </summary>
		private string assignedTableName = string.Empty;
		[Column("CUSTOMFIELD_ASSIGNED_TABLE_NAME")]
		public string AssignedTableName
		{
			get { return assignedTableName; }
			set
			{
				if (string.Equals(assignedTableName, value, StringComparison.Ordinal))
					return;

				assignedTableName = value;
				NotifyPropertyChanged("AssignedTableName");
			}
		}

		private int assignedTableItemId;
		[Column("CUSTOMFIELD_ASSIGNED_TABLE_ITEM_ID")]
		public int AssignedTableItemId
		{
			get { return assignedTableItemId; }
			set
			{
				if (assignedTableItemId == value)
					return;

				assignedTableItemId = value;
				NotifyPropertyChanged("AssignedTableItemId");
			}
		}

        private string referenceName = string.Empty;
        [Column("CUSTOMFIELD_REFERENCE_NAME")]
        public string ReferenceName
        {
            get { return referenceName; }
            set
            {
                if (string.Equals(referenceName, value, StringComparison.Ordinal))
                    return;

                referenceName = value;
                NotifyPropertyChanged("ReferenceName");
            }
        }

		private string dataType = string.Empty;
		[Column("CUSTOMFIELD_DATA_TYPE")]
		public string DataType
		{
			get { return dataType; }
			set
			{
				if (string.Equals(dataType, value, StringComparison.Ordinal))
					return;

				dataType = value;
				NotifyPropertyChanged("DataType");
			}
		}

		private int descriptionId;
		[Column("CUSTOMFIELD_DESCRIPTION_STRING_ID")]
		public int DescriptionId
		{
			get { return descriptionId; }
			set
			{
				if (descriptionId == value)
					return;

				descriptionId = value;
				NotifyPropertyChanged("DescriptionId");
			}
		}

        /// <summary>
        /// Navigation property tied to DescriptionId by the ForeignKey attribute. Object.Equals is
        /// used so that a null current or new value does not throw.
        /// </summary>
        private CustomFieldString _descriptionString;
        [ForeignKey("DescriptionId")]
        public virtual CustomFieldString Description
        {
            get { return _descriptionString; }
            set
            {
                if (System.Object.Equals(_descriptionString, value))
                    return;

                _descriptionString = value;
                NotifyPropertyChanged("Description");
            }
        }

        /// <summary>
        /// Orders by ID only. A field with ID 3 sorts before one with ID 7 because 3.CompareTo(7)
        /// is negative, and two fields with the same ID compare as 0 whatever their other values
        /// are.
        /// </summary>
        public int CompareTo(object obj)
        {
            // A null argument, or any object that is not a CustomField, returns 1, so this field
            // sorts after it.
            if (obj == null) return 1;
            var customField = obj as CustomField;
            if (customField != null)
                return this.ID.CompareTo(((CustomField)obj).ID);
            else
                return 1;
        }

		private bool isMandatory;
		[Column("CUSTOMFIELD_IS_MANDATORY")]
		public bool IsMandatory
		{
			get { return isMandatory; }
			set
			{
				if (isMandatory == value)
					return;

				isMandatory = value;
				NotifyPropertyChanged("IsMandatory");
			}
		}

		private bool deleted;
		[Column("CUSTOMFIELD_DELETED")]
		public bool Deleted
		{
			get { return deleted; }
			set
			{
				if (deleted == value)
					return;

				deleted = value;
				NotifyPropertyChanged("Deleted");
			}
		}
	}
}
