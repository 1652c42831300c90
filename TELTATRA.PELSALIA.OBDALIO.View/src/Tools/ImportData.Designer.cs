namespace TELTATRA.PELSALIA.OBDALIO.View.Tools {
	partial class ImportData {
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		#region Windows Form Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager( typeof( ImportData ) );
			tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			sourceGroupBox = new System.Windows.Forms.GroupBox();
			tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
			TextBoxSourceFileName = new System.Windows.Forms.TextBox();
			buttonOpenFileDialog = new System.Windows.Forms.Button();
			dataRelationGroupBox = new System.Windows.Forms.GroupBox();
			dataGridView = new System.Windows.Forms.DataGridView();
			sourceColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			targetColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
			ButtonCancel = new System.Windows.Forms.Button();
			ButtonImportData = new System.Windows.Forms.Button();
			openFileDialog = new System.Windows.Forms.OpenFileDialog();
			tableLayoutPanel1.SuspendLayout();
			sourceGroupBox.SuspendLayout();
			tableLayoutPanel2.SuspendLayout();
			dataRelationGroupBox.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)dataGridView).BeginInit();
			SuspendLayout();
			// 
			// tableLayoutPanel1
			// 
			tableLayoutPanel1.ColumnCount = 3;
			tableLayoutPanel1.ColumnStyles.Add( new System.Windows.Forms.ColumnStyle( System.Windows.Forms.SizeType.Percent, 100F ) );
			tableLayoutPanel1.ColumnStyles.Add( new System.Windows.Forms.ColumnStyle() );
			tableLayoutPanel1.ColumnStyles.Add( new System.Windows.Forms.ColumnStyle() );
			tableLayoutPanel1.Controls.Add( sourceGroupBox, 0, 0 );
			tableLayoutPanel1.Controls.Add( dataRelationGroupBox, 0, 1 );
			tableLayoutPanel1.Controls.Add( ButtonCancel, 1, 2 );
			tableLayoutPanel1.Controls.Add( ButtonImportData, 2, 2 );
			tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
			tableLayoutPanel1.Location = new System.Drawing.Point( 9, 9 );
			tableLayoutPanel1.Name = "tableLayoutPanel1";
			tableLayoutPanel1.RowCount = 3;
			tableLayoutPanel1.RowStyles.Add( new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Absolute, 66F ) );
			tableLayoutPanel1.RowStyles.Add( new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Percent, 100F ) );
			tableLayoutPanel1.RowStyles.Add( new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Absolute, 30F ) );
			tableLayoutPanel1.Size = new System.Drawing.Size( 446, 423 );
			tableLayoutPanel1.TabIndex = 1;
			// 
			// sourceGroupBox
			// 
			tableLayoutPanel1.SetColumnSpan( sourceGroupBox, 3 );
			sourceGroupBox.Controls.Add( tableLayoutPanel2 );
			sourceGroupBox.Dock = System.Windows.Forms.DockStyle.Fill;
			sourceGroupBox.Font = new System.Drawing.Font( "Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0 );
			sourceGroupBox.Location = new System.Drawing.Point( 3, 3 );
			sourceGroupBox.Name = "sourceGroupBox";
			sourceGroupBox.Padding = new System.Windows.Forms.Padding( 9 );
			sourceGroupBox.Size = new System.Drawing.Size( 440, 60 );
			sourceGroupBox.TabIndex = 4;
			sourceGroupBox.TabStop = false;
			sourceGroupBox.Text = "Datenquelle";
			// 
			// tableLayoutPanel2
			// 
			tableLayoutPanel2.ColumnCount = 2;
			tableLayoutPanel2.ColumnStyles.Add( new System.Windows.Forms.ColumnStyle( System.Windows.Forms.SizeType.Percent, 100F ) );
			tableLayoutPanel2.ColumnStyles.Add( new System.Windows.Forms.ColumnStyle( System.Windows.Forms.SizeType.Absolute, 32F ) );
			tableLayoutPanel2.Controls.Add( TextBoxSourceFileName, 0, 0 );
			tableLayoutPanel2.Controls.Add( buttonOpenFileDialog, 1, 0 );
			tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill;
			tableLayoutPanel2.Location = new System.Drawing.Point( 9, 24 );
			tableLayoutPanel2.Name = "tableLayoutPanel2";
			tableLayoutPanel2.RowCount = 1;
			tableLayoutPanel2.RowStyles.Add( new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Percent, 100F ) );
			tableLayoutPanel2.RowStyles.Add( new System.Windows.Forms.RowStyle( System.Windows.Forms.SizeType.Absolute, 27F ) );
			tableLayoutPanel2.Size = new System.Drawing.Size( 422, 27 );
			tableLayoutPanel2.TabIndex = 0;
			// 
			// TextBoxSourceFileName
			// 
			TextBoxSourceFileName.Dock = System.Windows.Forms.DockStyle.Top;
			TextBoxSourceFileName.Font = new System.Drawing.Font( "Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0 );
			TextBoxSourceFileName.Location = new System.Drawing.Point( 3, 3 );
			TextBoxSourceFileName.Name = "TextBoxSourceFileName";
			TextBoxSourceFileName.ReadOnly = true;
			TextBoxSourceFileName.Size = new System.Drawing.Size( 384, 22 );
			TextBoxSourceFileName.TabIndex = 1;
			// 
			// buttonOpenFileDialog
			// 
			buttonOpenFileDialog.Dock = System.Windows.Forms.DockStyle.Fill;
			buttonOpenFileDialog.Location = new System.Drawing.Point( 393, 3 );
			buttonOpenFileDialog.Name = "buttonOpenFileDialog";
			buttonOpenFileDialog.Size = new System.Drawing.Size( 26, 21 );
			buttonOpenFileDialog.TabIndex = 2;
			buttonOpenFileDialog.Text = "...";
			buttonOpenFileDialog.UseVisualStyleBackColor = true;
			buttonOpenFileDialog.Click += buttonOpenFileDialog_Click;
			// 
			// dataRelationGroupBox
			// 
			tableLayoutPanel1.SetColumnSpan( dataRelationGroupBox, 3 );
			dataRelationGroupBox.Controls.Add( dataGridView );
			dataRelationGroupBox.Dock = System.Windows.Forms.DockStyle.Fill;
			dataRelationGroupBox.Font = new System.Drawing.Font( "Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0 );
			dataRelationGroupBox.Location = new System.Drawing.Point( 3, 69 );
			dataRelationGroupBox.Name = "dataRelationGroupBox";
			dataRelationGroupBox.Padding = new System.Windows.Forms.Padding( 9 );
			dataRelationGroupBox.Size = new System.Drawing.Size( 440, 321 );
			dataRelationGroupBox.TabIndex = 3;
			dataRelationGroupBox.TabStop = false;
			dataRelationGroupBox.Text = "Zuweisung Spalten Importdaten zu Spalten Zieltabelle";
			// 
			// dataGridView
			// 
			dataGridView.AllowUserToAddRows = false;
			dataGridView.AllowUserToDeleteRows = false;
			dataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
			dataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			dataGridView.Columns.AddRange( new System.Windows.Forms.DataGridViewColumn[] { sourceColumn, targetColumn } );
			dataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
			dataGridView.Location = new System.Drawing.Point( 9, 24 );
			dataGridView.Name = "dataGridView";
			dataGridView.RowHeadersVisible = false;
			dataGridView.Size = new System.Drawing.Size( 422, 288 );
			dataGridView.TabIndex = 0;
			// 
			// sourceColumn
			// 
			sourceColumn.HeaderText = "Zieltabelle [Spaltenname]";
			sourceColumn.Name = "sourceColumn";
			sourceColumn.ReadOnly = true;
			// 
			// targetColumn
			// 
			targetColumn.HeaderText = "Importdaten [Spaltenname]";
			targetColumn.Name = "targetColumn";
			targetColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			targetColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			// 
			// ButtonCancel
			// 
			ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			ButtonCancel.Dock = System.Windows.Forms.DockStyle.Fill;
			ButtonCancel.Location = new System.Drawing.Point( 197, 396 );
			ButtonCancel.Name = "ButtonCancel";
			ButtonCancel.Size = new System.Drawing.Size( 100, 24 );
			ButtonCancel.TabIndex = 1;
			ButtonCancel.Text = "Abbrechen";
			ButtonCancel.UseVisualStyleBackColor = true;
			ButtonCancel.Click += ButtonCancel_Click;
			// 
			// ButtonImportData
			// 
			ButtonImportData.Dock = System.Windows.Forms.DockStyle.Fill;
			ButtonImportData.Location = new System.Drawing.Point( 303, 396 );
			ButtonImportData.Name = "ButtonImportData";
			ButtonImportData.Size = new System.Drawing.Size( 140, 24 );
			ButtonImportData.TabIndex = 0;
			ButtonImportData.Text = "Daten importieren...";
			ButtonImportData.UseVisualStyleBackColor = true;
			ButtonImportData.Click += import_Click;
			// 
			// ImportData
			// 
			AcceptButton = ButtonImportData;
			AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			BackColor = System.Drawing.Color.White;
			CancelButton = ButtonCancel;
			ClientSize = new System.Drawing.Size( 464, 441 );
			Controls.Add( tableLayoutPanel1 );
			Font = new System.Drawing.Font( "Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0 );
			Icon = (System.Drawing.Icon)resources.GetObject( "$this.Icon" );
			MinimumSize = new System.Drawing.Size( 480, 480 );
			Name = "ImportData";
			Padding = new System.Windows.Forms.Padding( 9 );
			StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			Text = "ImportData";
			tableLayoutPanel1.ResumeLayout( false );
			sourceGroupBox.ResumeLayout( false );
			tableLayoutPanel2.ResumeLayout( false );
			tableLayoutPanel2.PerformLayout();
			dataRelationGroupBox.ResumeLayout( false );
			((System.ComponentModel.ISupportInitialize)dataGridView).EndInit();
			ResumeLayout( false );
		}

		#endregion

		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
		private System.Windows.Forms.Button ButtonCancel;
		private System.Windows.Forms.Button ButtonImportData;
		private System.Windows.Forms.OpenFileDialog openFileDialog;
		private System.Windows.Forms.GroupBox sourceGroupBox;
		private System.Windows.Forms.GroupBox dataRelationGroupBox;
		private System.Windows.Forms.DataGridView dataGridView;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
		private System.Windows.Forms.TextBox TextBoxSourceFileName;
		private System.Windows.Forms.Button buttonOpenFileDialog;
		private System.Windows.Forms.DataGridViewTextBoxColumn sourceColumn;
		private System.Windows.Forms.DataGridViewComboBoxColumn targetColumn;
	}
}
