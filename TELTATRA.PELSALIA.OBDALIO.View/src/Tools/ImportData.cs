/*
 * Loads a CSV or text file into a source table, lets the user pick which file column feeds each
 * column of a target table, and optionally merges the file rows into that target. Choosing a file
 * fills the source table, numbers its rows in column 0, and rebuilds the grid; setting either
 * table through its property also rebuilds the grid. Pressing import turns the visible grid rows
 * into ColumnMapping, with bracketed default literals for the hidden ID and DELETED rows. Merge
 * then copies the source, writes mapped columns under the target names, shifts the row numbers
 * past the target's existing rows, and merges.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Linq;
using System.Windows.Forms;

using TELTATRA.PELSALIA.OBDALIO.Data;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools {

	public partial class ImportData : Form {

		/// <summary>
		/// Backing fields; the constructor and the file button assign them directly and then call
		/// SetDataGridView themselves.
		/// </summary>
		private DataTable sourceDataTable = null;
		private DataTable targetDataTable = null;

		public DataTable SourceDataTable {
			get { return sourceDataTable; }
			set {
				sourceDataTable = value;
				SetDataGridView();
			}
		}

		public DataTable TargetDataTable {
			get { return targetDataTable; }
			set {
				targetDataTable = value;
				SetDataGridView();
			}
		}

		public bool DirectImport { get; set; } = true;

		public Dictionary<string, string> ColumnMapping { get; set; } = new Dictionary<string, string>();

		public ImportData( DataTable TargetDataTable ) {
			InitializeComponent();
			sourceDataTable = null;
			this.targetDataTable = TargetDataTable;
			SetDataGridView();
			this.MinimumSize = Size;
		}

		private void buttonOpenFileDialog_Click( object sender, EventArgs e ) {
			openFileDialog.Filter = "CSV-Dateien (*.csv)|*.csv|Textdateien (*.txt)|*.txt";
			if (openFileDialog.ShowDialog() == DialogResult.OK) {
				TextBoxSourceFileName.Text = openFileDialog.FileName;
				sourceDataTable = FileHandler.LoadTableFromCsvFile( openFileDialog.FileName, "DataTable" );
				if (targetDataTable != null) {
					// When the target has more than one column and the file lacks the target's
					// first column name, an Int32 column with that name is inserted at ordinal 0.
					if (targetDataTable?.Columns.Count > 1) {
						if (!sourceDataTable.Columns.Contains( targetDataTable?.Columns[ 0 ]?.ColumnName ?? string.Empty )) {
							DataColumn column = new DataColumn( targetDataTable.Columns[ 0 ].ColumnName, typeof( System.Int32 ) );
							sourceDataTable.Columns.Add( column );
							column.SetOrdinal( 0 );
						}
					}
				}
				// Column 0 of every row is overwritten with a 1-based row number, so a file with
				// three rows gets 1, 2, 3. This also happens when no column was inserted.
				for (int i = 0; i < sourceDataTable.Rows.Count; i++) {
					sourceDataTable.Rows[ i ][ 0 ] = i + 1;
				}
				SetDataGridView();
			}
		}

		private void ButtonCancel_Click( object sender, EventArgs e ) {
			this.Dispose();
			this.Close();
		}

		private void SetDataGridView() {
			string[] columnList = null;
			if ((sourceDataTable?.Columns.Count ?? 0) > 0) {
				columnList = new string[ sourceDataTable.Columns.Count ];
				// Entry 0 stands for column 0, the row-number column; it is shown as an empty
				// choice and is the default selection, meaning "no file column".
				columnList[ 0 ] = string.Empty;
				for (int i = 1; i < sourceDataTable.Columns.Count; i++) {
					columnList[ i ] = sourceDataTable.Columns[ i ].ColumnName;
				}
			}
			if (targetDataTable != null) {
				dataGridView.Rows.Clear();
				string s = targetDataTable.TableName;
				// Keeps the text after the last underscore, so a table named "T_ORDER" hides the
				// rows "ORDER_ID" and "ORDER_DELETED". With no underscore, or one only at index 0,
				// the whole name is used.
				if (s.LastIndexOf( "_" ) > 0) {
					s = s.Remove( 0, s.LastIndexOf( "_" ) + 1 );
				}
				foreach (DataColumn column in targetDataTable.Columns) {
					dataGridView.Rows.Add();
					dataGridView.Rows[ dataGridView.Rows.Count - 1 ].Cells[ 0 ].Value = column.ColumnName;
					if (column.ColumnName == (s + "_ID")  ||  column.ColumnName == (s + "_DELETED")) {
						dataGridView.Rows[ dataGridView.Rows.Count - 1 ].Visible = false;
					}
					else {
						if (columnList != null) {
							DataGridViewComboBoxCell comboBoxCell = (DataGridViewComboBoxCell)dataGridView.Rows[ dataGridView.Rows.Count - 1 ].Cells[ 1 ];
							comboBoxCell.Items.AddRange( columnList );
							comboBoxCell.Value = comboBoxCell.Items[ 0 ];
							// Preselects a file column whose name equals the target column name,
							// ignoring case.
							foreach (string sz in comboBoxCell.Items) {
								if (sz.Equals( column.ColumnName, StringComparison.InvariantCultureIgnoreCase )) {
									comboBoxCell.Value = sz;
									break;
								}
							}
						}
					}
				}
			}
		}

		private void import_Click( object sender, EventArgs e ) {
			if (ColumnMapping.Count > 0) {
				ColumnMapping.Clear();
			}
			foreach (DataGridViewRow gridRow in dataGridView.Rows) {
				if (gridRow.Visible) {
					if (gridRow.Cells[ 1 ].Value != null) {
						ColumnMapping.Add( gridRow.Cells[ 0 ].Value.ToString(), gridRow.Cells[ 1 ].Value.ToString() );
					}
					else {
						ColumnMapping.Add( gridRow.Cells[ 0 ].Value.ToString(), "" );
					}
				}
				else {
					// Hidden rows get bracketed literals that Merge treats as default values
					// instead of file column names.
					if (gridRow.Cells[ 0 ].Value.ToString().EndsWith( "_ID" )) {
						ColumnMapping.Add( gridRow.Cells[ 0 ].Value.ToString(), "[0]" );
					}
					else if (gridRow.Cells[ 0 ].Value.ToString().EndsWith( "_DELETED" )) {
						ColumnMapping.Add( gridRow.Cells[ 0 ].Value.ToString(), "[False]" );
					}
				}
			}

			if (DirectImport)
				Import();

			// Set even when DirectImport is false, so the caller can read ColumnMapping and call
			// Import itself.
			DialogResult = DialogResult.OK;
			Close();
		}

		public void Import() {
			if (ColumnMapping.Count > 0) {
				int i = targetDataTable.Rows.Count;
				if (Merge()) {
					MessageBox.Show( string.Format( Resources.Message_DataRowsAdded, targetDataTable.Rows.Count - i ) );
				}
				else {
					MessageBox.Show( Resources.Message_NoDataRowsAdded );
				}
			}
			else {
				MessageBox.Show( Resources.Message_NoDataRowsAdded );
			}
		}

		private bool Merge() {
			if (SourceDataTable == null) {
				return false;
			}
			DataTable mergeDataTable = SourceDataTable.Copy();
			foreach (KeyValuePair<string, string> item in ColumnMapping) {
				if (!string.IsNullOrEmpty( item.Value )) {
					if (item.Value.StartsWith( "[" )) {
						// Strips the brackets, so "[0]" becomes "0" and "[False]" becomes "False".
						string defaultValue = item.Value.Substring( 1, item.Value.Length - 2 );
						if (mergeDataTable.Columns.IndexOf( item.Key ) < 0) {
							DataColumn column = new DataColumn( item.Key, typeof( string ) ) {
								DefaultValue = defaultValue
							};
							mergeDataTable.Columns.Add( column );
						}
						else {
							mergeDataTable.Columns[ item.Key ].DefaultValue = defaultValue;
						}
					}
					else {
						// Copies the chosen file column into a column named like the target column,
						// because Merge matches columns by name. File columns with other names are
						// dropped by MissingSchemaAction.Ignore.
						DataColumn sourceColumn = SourceDataTable.Columns[ item.Value ];
						if (!mergeDataTable.Columns.Contains( item.Key )) {
							mergeDataTable.Columns.Add( item.Key, sourceColumn.DataType );
						}
						for (int r = 0; r < mergeDataTable.Rows.Count; r++) {
							// Rows are matched by index, which holds because the copy keeps the
							// source row order.
							mergeDataTable.Rows[ r ][ item.Key ] = SourceDataTable.Rows[ r ][ sourceColumn ];
						}
					}
				}
			}
			// Drops each mapped file column whose name matches no target column name, ignoring
			// case, so only the copies written under target names remain.
			foreach (string value in ColumnMapping.Values) {
				if (!string.IsNullOrEmpty( value ) && !value.StartsWith( "[" ) && mergeDataTable.Columns.Contains( value )
					&& !ColumnMapping.Keys.Any( key => key.Equals( value, StringComparison.InvariantCultureIgnoreCase ) )) {
					mergeDataTable.Columns.Remove( value );
				}
			}
			// The row count before merging is the id offset; with 5 target rows, file rows
			// numbered 1 to 3 become 6 to 8.
			int count = TargetDataTable.Rows.Count;
			TargetDataTable.Merge( AddIdOffset( mergeDataTable, count ), true, MissingSchemaAction.Ignore );
			// An empty file counts as success even though nothing was added.
			return (TargetDataTable.Rows.Count > count)  || (SourceDataTable.Rows.Count == 0);
		}

		/// <summary>
		/// Changes the given table in place and returns it; column 0 must hold values
		/// Convert.ToInt32 accepts.
		/// </summary>
		private DataTable AddIdOffset(DataTable DataTable, int Offset) {
			if (Offset != 0) {
				for (int i = 0; i < DataTable.Rows.Count; i++) {
					DataTable.Rows[ i ][ 0 ] = Convert.ToInt32( DataTable.Rows[ i ][ 0 ] ) + Offset;
				}
			}
			return DataTable;
		}

		protected override void Dispose( bool disposing ) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose( disposing );
		}
	}
}
