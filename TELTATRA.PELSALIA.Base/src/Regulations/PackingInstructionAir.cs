/*
 * Maps an air packing instruction row and carries its net-quantity limits, special-provision links
 * and inner-package quantities. Scalar setters raise a change notification only on a real change.
 * The two quantity limits are Quantity objects kept out of the table mapping. Each limit is paired
 * with a text property that reads through ToString and writes through SetFromString on the same
 * object. The constructor fills the three navigation collections with empty HashSets, and the Get
 * methods flatten those collections into strings or arrays for display.
 */
using System.Linq;
using System.Collections.Generic;
using System.Text;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System;
using TELTATRA.PELSALIA.Base.Common;


namespace TELTATRA.PELSALIA.Base.Regulations
{

	#region Entity

	[Table("OBDALIO_REG_IATA_PACKINGINSTRUCTION")]
	public class PackingInstructionAir : EntityObject<PackingInstructionAir>, ICoreEntityObject
	{
		#region Columns

		int _ID;
		[Column("PACKINGINSTRUCTION_ID")]
		[Key]
		public override int ID
		{
			get { return _ID; }
			set 
			{ 
				if (_ID == value) return;
				_ID = value;
				NotifyPropertyChanged("ID"); 
			}
		} 

		string _Number = string.Empty;
		[Column("PACKINGINSTRUCTION_NUMBER")]
		public string Number
		{
			get { return _Number; }
			set 
			{ 
				if (string.Equals(_Number, value, StringComparison.Ordinal)) return;
				_Number = value;
				NotifyPropertyChanged("Number"); 
			}
		} 

		/// <summary>
		/// New instructions start with general requirements applying, while the single-packaging
		/// flag starts false.
		/// </summary>
		bool _GeneralRequirements = true;
		[Column("PACKINGINSTRUCTION_GENERAL_REQUIREMENTS")]
		public bool GeneralRequirements
		{
			get { return _GeneralRequirements; }
			set 
			{ 
				if (_GeneralRequirements == value) return;
				_GeneralRequirements = value;
				NotifyPropertyChanged("GeneralRequirements"); 
			}
		} 

		string _CompatibilityRequirements=string.Empty;
		[Column("PACKINGINSTRUCTION_COMPATIBILITY_REQUIREMENTS")]
		public string CompatibilityRequirements
		{
			get { return _CompatibilityRequirements; }
			set 
			{ 
				if (string.Equals(_CompatibilityRequirements, value, StringComparison.Ordinal)) return;
				_CompatibilityRequirements = value;
				NotifyPropertyChanged("CompatibilityRequirements"); 
			}
		} 

		string _ClosureRequirements=string.Empty;
		[Column("PACKINGINSTRUCTION_CLOSURE_REQUIREMENTS")]
		public string ClosureRequirements
		{
			get { return _ClosureRequirements; }
			set 
			{ 
				if (string.Equals(_ClosureRequirements, value, StringComparison.Ordinal)) return;
				_ClosureRequirements = value;
				NotifyPropertyChanged("ClosureRequirements"); 
			}
		} 

		bool _IsSinglePackagingPermitted;
		[Column("PACKINGINSTRUCTION_IS_SINGLE_PACKAGING_PERMITTED")]
		public bool IsSinglePackagingPermitted
		{
			get { return _IsSinglePackagingPermitted; }
			set 
			{ 
				if (_IsSinglePackagingPermitted == value) return;
				_IsSinglePackagingPermitted = value;
				NotifyPropertyChanged("IsSinglePackagingPermitted"); 
			}
		} 

		
		[NotMapped]
		public Quantity TotalNetQuantityPerPackagePassengerAircraft
		{
			get { return _TotalNetQuantityPerPackagePassengerAircraft; }
			set 
			{ 
				// Replacing the Quantity also raises the text notification, because the text
				// property is derived from it.
				if (_TotalNetQuantityPerPackagePassengerAircraft == value) return;
				_TotalNetQuantityPerPackagePassengerAircraft = value;
				NotifyPropertyChanged("TotalNetQuantityPerPackagePassengerAircraftText");
				NotifyPropertyChanged("TotalNetQuantityPerPackagePassengerAircraft"); 
			}
		} 
		
		public string TotalNetQuantityPerPackagePassengerAircraftText
		{
			get { return TotalNetQuantityPerPackagePassengerAircraft.ToString(); }
			set 
			{ 
				// The value is parsed into the existing Quantity rather than into a new one. Only
				// the text notification is raised, not the Quantity property's own, and anyone
				// holding that Quantity object sees the change.
				if (string.Equals(TotalNetQuantityPerPackagePassengerAircraftText, value, StringComparison.Ordinal)) return;
				TotalNetQuantityPerPackagePassengerAircraft.SetFromString(value);
				NotifyPropertyChanged("TotalNetQuantityPerPackagePassengerAircraftText");
			}
		} 
		/// <summary>
		/// Starts as a net-weight quantity, so the text property has an object to read from and
		/// parse into.
		/// </summary>
		Quantity _TotalNetQuantityPerPackagePassengerAircraft = new Quantity(QuantityType.NetWeight);


		[NotMapped]
		public Quantity TotalNetQuantityPerPackageCargoAircraftOnly
		{
			get { return _TotalNetQuantityPerPackageCargoAircraftOnly; }
			set 
			{ 
				if (_TotalNetQuantityPerPackageCargoAircraftOnly == value) return;
				_TotalNetQuantityPerPackageCargoAircraftOnly = value;
				NotifyPropertyChanged("TotalNetQuantityPerPackageCargoAircraftOnlyText");
				NotifyPropertyChanged("TotalNetQuantityPerPackageCargoAircraftOnly"); 
			}
		} 
		
		public string TotalNetQuantityPerPackageCargoAircraftOnlyText
		{
			get { return TotalNetQuantityPerPackageCargoAircraftOnly.ToString(); }
			set 
			{ 
				// Same in-place parse as the passenger-aircraft text setter, applied here to the
				// cargo-only limit.
				if (string.Equals(TotalNetQuantityPerPackageCargoAircraftOnlyText, value, StringComparison.Ordinal)) return;
				TotalNetQuantityPerPackageCargoAircraftOnly.SetFromString(value);
				NotifyPropertyChanged("TotalNetQuantityPerPackageCargoAircraftOnlyText");
			}
		} 
		Quantity _TotalNetQuantityPerPackageCargoAircraftOnly = new Quantity(QuantityType.NetWeight);

		#endregion


		#region Navigation properties

		ICollection<SpecialProvisionStateAir> _SpecialProvisionStatesAir;
		public virtual ICollection<SpecialProvisionStateAir> SpecialProvisionStatesAir
		{
			get { return _SpecialProvisionStatesAir; }
			// The setter is private, so outside code changes the provisions by editing this
			// collection, not by replacing it.
			private set
			{
				if (Object.Equals(_SpecialProvisionStatesAir, value)) return;
				_SpecialProvisionStatesAir = value;
				NotifyPropertyChanged("SpecialProvisionStatesAir");
			}
		}

		ICollection<SpecialProvisionAirline> _SpecialProvisionAirlines;
		public virtual ICollection<SpecialProvisionAirline> SpecialProvisionAirlines
		{
			get { return _SpecialProvisionAirlines; }
			private set
			{
				if (Object.Equals(_SpecialProvisionAirlines, value)) return;
				_SpecialProvisionAirlines = value;
				NotifyPropertyChanged("SpecialProvisionAirlines");
			}
		}

		ICollection<QuantityPerInnerPackageItem> _QuantityPerInnerPackageItems;
		public virtual ICollection<QuantityPerInnerPackageItem> QuantityPerInnerPackageItems
		{
			get { return _QuantityPerInnerPackageItems; }
			private set
			{
				if (Object.Equals(_QuantityPerInnerPackageItems, value)) return;
				_QuantityPerInnerPackageItems = value;
				NotifyPropertyChanged("QuantityPerInnerPackageItems");
			}
		}
		#endregion

		#region Constructors

		public PackingInstructionAir() : base()
		{
			// Assigning empty sets here lets the Get methods enumerate a freshly constructed
			// instance without a null check.
			SpecialProvisionStatesAir = new HashSet<SpecialProvisionStateAir>();
			SpecialProvisionAirlines = new HashSet<SpecialProvisionAirline>();
			QuantityPerInnerPackageItems = new HashSet<QuantityPerInnerPackageItem>();
		}

		#endregion

		#region Other

		/// <summary>
		/// Joins each provision's state code and index, with Separator between entries. For
		/// example, entries A1 and B2 with ", " give "A1, B2", and an empty collection gives an
		/// empty string. Entries come in the collection's enumeration order, which a HashSet does
		/// not define.
		/// </summary>
		public string GetSeparatedSpecialProvisionStates(string Separator)
		{
			StringBuilder sb = new StringBuilder();

			foreach (SpecialProvisionStateAir item in SpecialProvisionStatesAir)
			{
				// The separator is added only once text exists, so the result never starts with
				// one. A first entry that yields an empty string also leaves no separator before
				// the next entry.
				if (sb.Length > 0) sb.Append(Separator);

				sb.Append(item.GetStateCodeAndIndex());
			}

			return sb.ToString();
		}

		public string GetSeparatedSpecialProvisionAirlines(string Separator)
		{
			StringBuilder sb = new StringBuilder();

			foreach (SpecialProvisionAirline item in SpecialProvisionAirlines)
			{
				if (sb.Length > 0) sb.Append(Separator);

				// Same joining rule as for states, using each airline's code and index.
				sb.Append(item.GetAirlineCodeAndIndex());
			}

			return sb.ToString();
		}
				
		/// <summary>
		/// Returns one current-culture inner package type name per item, duplicates included, in
		/// the collection's enumeration order. An empty collection gives an empty array.
		/// </summary>
		public string[] GetInnerPackageTypeNameList()
		{
			List<string> list = new List<string>();

			foreach (QuantityPerInnerPackageItem item in QuantityPerInnerPackageItems)
			{
				list.Add(item.InnerPackageTypeName.CurrentCulture);
			}

			return list.ToArray();
		}

		#endregion
		
	}
	#endregion
}
