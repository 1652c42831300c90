/*
 * Maps a package code row to its table and looks codes up in the in-memory Entities set. Each
 * setter stores a value and raises a change notification only when the value differs, comparing
 * strings ordinally. The static helpers filter Entities by code or by package-type name, and
 * GetCodes builds its display strings on top of GetCodeList. Both helpers read each entity's
 * PackageType, Material and Category references, so those must be loaded.
 */
using System.Linq;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System;


namespace TELTATRA.PELSALIA.Base.Regulations
{
	#region Entity

	[Table("OBDALIO_REG_PACKAGECODE")]
	public class PackageCode : EntityObject<PackageCode>, ICoreEntityObject, IPreloadEntities
	{
		#region Columns

		int _ID;
		[Column("PACKAGECODE_ID")]
		[Key]
		public override int ID
		{
			get { return _ID; }
			set 
			{ 
				// Returning early on an equal value stops NotifyPropertyChanged from firing on
				// no-op assignments; every setter below follows the same pattern.
				if (_ID == value) return;
				_ID = value;
				NotifyPropertyChanged("ID"); 
			}
		} 

		int _PackageTypeId;
		[Column("PACKAGECODE_PACKAGETYPE_ID")]
		public int PackageTypeId
		{
			get { return _PackageTypeId; }
			set 
			{ 
				if (_PackageTypeId == value) return;
				_PackageTypeId = value;
				NotifyPropertyChanged("PackageTypeId"); 
			}
		} 
		
		[ForeignKey("PackageTypeId")]
		public virtual PackageType PackageType
		{
			get { return _PackageType; }
			set 
			{ 
				if (Object.Equals(_PackageType, value)) return;
				_PackageType = value;
				NotifyPropertyChanged("PackageType"); 
			}
		} 
		PackageType _PackageType;


		int _MaterialId;
		[Column("PACKAGECODE_MATERIAL_STRING_ID")]
		public int MaterialId
		{
			get { return _MaterialId; }
			set 
			{ 
				if (_MaterialId == value) return;
				_MaterialId = value;
				NotifyPropertyChanged("MaterialId"); 
			}
		} 
		
		[ForeignKey("MaterialId")]
		public virtual PackageCodeString Material
		{
			get { return _Material; }
			set 
			{ 
				if (Object.Equals(_Material, value)) return;
				_Material = value;
				NotifyPropertyChanged("Material"); 
			}
		} 
		PackageCodeString _Material;


		int _CategoryId;
		[Column("PACKAGECODE_CATEGORY_STRING_ID")]
		public int CategoryId
		{
			get { return _CategoryId; }
			set 
			{ 
				if (_CategoryId == value) return;
				_CategoryId = value;
				NotifyPropertyChanged("CategoryId"); 
			}
		} 
		
		[ForeignKey("CategoryId")]
		public virtual PackageCodeString Category
		{
			get { return _Category; }
			set 
			{ 
				if (Object.Equals(_Category, value)) return;
				_Category = value;
				NotifyPropertyChanged("Category"); 
			}
		} 
		PackageCodeString _Category;

		string _Code = string.Empty;
		[Column("PACKAGECODE_CODE")]
		public string Code
		{
			get { return _Code; }
			set 
			{ 
				if (string.Equals(_Code, value, StringComparison.Ordinal)) return;
				_Code = value;
				NotifyPropertyChanged("Code"); 
			}
		} 

		string _AdrSubsection = string.Empty;
		[Column("PACKAGECODE_ADR_SUBSECTION")]
		public string AdrSubsection
		{
			get { return _AdrSubsection; }
			set 
			{ 
				if (string.Equals(_AdrSubsection, value, StringComparison.Ordinal)) return;
				_AdrSubsection = value;
				NotifyPropertyChanged("AdrSubsection"); 
			}
		} 


		#endregion
		#region Other
		
		/// <summary>
		/// Takes the first entity whose Code equals the argument exactly and case-sensitively, so
		/// with duplicate codes the earliest in Entities wins. When none match, the result of
		/// GetNew is returned instead of null.
		/// </summary>
		public static PackageCode Get(string Code)
		{
			return Entities.Where(item => item.Code == Code).FirstOrDefault() ?? GetNew();
		}

		public static string[] GetCodes(string PackageType, bool AllowEmptyItem = false, bool ExtendDescription = false)
		{
			List<string> list;

			if (ExtendDescription)
			{
				// Items with a null or empty Code are dropped first. Each entry is the code, then
				// " - " and the material text if that is non-empty, then ", " and the category
				// text if that is non-empty. For example, code 4G with material Fibreboard and an
				// empty category gives "4G - Fibreboard".
				list = GetCodeList(PackageType).Where(item => !string.IsNullOrEmpty(item.Code))
					.Select( item => item.Code + (string.IsNullOrEmpty(item.Material.CurrentCulture) ? "" : " - " + item.Material.CurrentCulture) + (string.IsNullOrEmpty(item.Category.CurrentCulture) ? string.Empty : ", " + item.Category.CurrentCulture))
					.ToList()
					?? new List<string>();
			}
			else
			{
				list = GetCodeList(PackageType).Where(item => !string.IsNullOrEmpty(item.Code))
					.Select(item => item.Code)
					.ToList()
					?? new List<string>();
			}

			// The blank entry goes in at index 0 after filtering, so it is the only empty string
			// in the result.
			if (AllowEmptyItem) list.Insert(0, string.Empty);

			return list.ToArray();
		}

		public static List<PackageCode> GetCodeList(string PackageType)
		{
			// A package type matches when either its singular or its plural current-culture name
			// equals the argument exactly, so callers may pass either form. A name with no match
			// yields an empty list.
			return Entities.Where(item => item.PackageType.NameSingular.CurrentCulture == PackageType || item.PackageType.NamePlural.CurrentCulture == PackageType)
				.ToList();
		}

		#endregion
	}
	#endregion
}
