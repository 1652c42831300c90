/*
 * Maps a precautionary phrase row: its number plus its text in English, French and German, each in
 * its own column. Every string starts empty rather than null. Setters compare ordinally and raise
 * a change notification only when the value actually changes.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System;


namespace TELTATRA.PELSALIA.Base.Regulations
{
	#region Entity

	[Table("OBDALIO_REG_GHS_PRECAUTIONARY_PHRASE")]
	public class PrecautionaryPhrase : EntityObject<PrecautionaryPhrase>, ICoreEntityObject
	{
		#region Columns

		int _ID;
		[Column("PHRASE_ID")]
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
		[Column("PHRASE_NUMBER")]
		public string Number
		{
			get { return _Number; }
			set 
			{ 
				// Under ordinal comparison, a change in letter case alone counts as a change and
				// is notified.
				if (string.Equals(_Number, value, StringComparison.Ordinal)) return;
				_Number = value;
				NotifyPropertyChanged("Number"); 
			}
		} 

		string _English = string.Empty;
		[Column("PHRASE_EN")]
		public string English
		{
			get { return _English; }
			set 
			{ 
				if (string.Equals(_English, value, StringComparison.Ordinal)) return;
				_English = value;
				NotifyPropertyChanged("English"); 
			}
		} 

		string _French = string.Empty;
		[Column("PHRASE_FR")]
		public string French
		{
			get { return _French; }
			set 
			{ 
				if (string.Equals(_French, value, StringComparison.Ordinal)) return;
				_French = value;
				NotifyPropertyChanged("French"); 
			}
		} 

		string _German = string.Empty;
		[Column("PHRASE_DE")]
		public string German
		{
			get { return _German; }
			set 
			{ 
				if (string.Equals(_German, value, StringComparison.Ordinal)) return;
				_German = value;
				NotifyPropertyChanged("German"); 
			}
		} 


		#endregion
	}
	#endregion
}
