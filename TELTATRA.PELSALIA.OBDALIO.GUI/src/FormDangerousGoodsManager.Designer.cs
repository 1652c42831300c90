namespace TELTATRA.PELSALIA.OBDALIO.GUI
{
    partial class FormDangerousGoodsManager
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormDangerousGoodsManager));
            this.menuStripTop = new System.Windows.Forms.MenuStrip();
            this.toolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.artikelToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.AddArticleItemToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.AddArticleItemSetToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.verpackungsdatenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItemFile = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItemNew = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItemNewShippingPaper = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItemNewShippingPaperRoad = new System.Windows.Forms.ToolStripMenuItem();
            this.schieneToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.seeIMOErklärungToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.luftShippersDeclarationToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemImportExport = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemImportAdressdata = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemImportData = new System.Windows.Forms.ToolStripMenuItem();
            this.aDRCheckToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.panelNavigationLeft = new System.Windows.Forms.Panel();
            this.toolStripSubNavigationLeft = new System.Windows.Forms.ToolStrip();
            this.toolStripNavigationLeft = new System.Windows.Forms.ToolStrip();
            this.settings = new System.Windows.Forms.ToolStripButton();
            this.basics = new System.Windows.Forms.ToolStripButton();
            this.transport = new System.Windows.Forms.ToolStripButton();
            this.extras = new System.Windows.Forms.ToolStripButton();
            this.splitterLeftNavigation = new System.Windows.Forms.Splitter();
            this.OpenFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.ToolStripMenuItemSettings = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemTransportRules = new System.Windows.Forms.ToolStripMenuItem();
            this.menuStripTop.SuspendLayout();
            this.panelNavigationLeft.SuspendLayout();
            this.SuspendLayout();
            // 
            // menuStripTop
            // 
            this.menuStripTop.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItem1,
            this.artikelToolStripMenuItem,
            this.ToolStripMenuItemSettings});
            this.menuStripTop.Location = new System.Drawing.Point(0, 0);
            this.menuStripTop.Name = "menuStripTop";
            this.menuStripTop.Size = new System.Drawing.Size(1008, 24);
            this.menuStripTop.TabIndex = 0;
            this.menuStripTop.Text = "menuStrip1";
            // 
            // toolStripMenuItem1
            // 
            this.toolStripMenuItem1.Name = "toolStripMenuItem1";
            this.toolStripMenuItem1.Size = new System.Drawing.Size(51, 20);
            this.toolStripMenuItem1.Text = "Lizenz";
            this.toolStripMenuItem1.Click += new System.EventHandler(this.ToolStripMenuItem1_Click);
            // 
            // artikelToolStripMenuItem
            // 
            this.artikelToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.AddArticleItemToolStripMenuItem,
            this.AddArticleItemSetToolStripMenuItem,
            this.verpackungsdatenToolStripMenuItem});
            this.artikelToolStripMenuItem.Name = "artikelToolStripMenuItem";
            this.artikelToolStripMenuItem.Size = new System.Drawing.Size(53, 20);
            this.artikelToolStripMenuItem.Text = "Artikel";
            // 
            // AddArticleItemToolStripMenuItem
            // 
            this.AddArticleItemToolStripMenuItem.Name = "AddArticleItemToolStripMenuItem";
            this.AddArticleItemToolStripMenuItem.Size = new System.Drawing.Size(269, 22);
            this.AddArticleItemToolStripMenuItem.Text = "Neuer Artikel";
            this.AddArticleItemToolStripMenuItem.Click += new System.EventHandler(this.AddArticleItemToolStripMenuItem_Click);
            // 
            // AddArticleItemSetToolStripMenuItem
            // 
            this.AddArticleItemSetToolStripMenuItem.Name = "AddArticleItemSetToolStripMenuItem";
            this.AddArticleItemSetToolStripMenuItem.Size = new System.Drawing.Size(269, 22);
            this.AddArticleItemSetToolStripMenuItem.Text = "Neues Artikel-Set";
            this.AddArticleItemSetToolStripMenuItem.Click += new System.EventHandler(this.AddArticleItemSetToolStripMenuItem_Click);
            // 
            // verpackungsdatenToolStripMenuItem
            // 
            this.verpackungsdatenToolStripMenuItem.Name = "verpackungsdatenToolStripMenuItem";
            this.verpackungsdatenToolStripMenuItem.Size = new System.Drawing.Size(269, 22);
            this.verpackungsdatenToolStripMenuItem.Text = "Mengengrenzen und Kennzeichnung";
            this.verpackungsdatenToolStripMenuItem.Click += new System.EventHandler(this.verpackungsdatenToolStripMenuItem_Click);
            // 
            // toolStripMenuItemFile
            // 
            this.toolStripMenuItemFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItemNew});
            this.toolStripMenuItemFile.Name = "toolStripMenuItemFile";
            this.toolStripMenuItemFile.Size = new System.Drawing.Size(46, 20);
            this.toolStripMenuItemFile.Text = "Datei";
            // 
            // toolStripMenuItemNew
            // 
            this.toolStripMenuItemNew.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItemNewShippingPaper});
            this.toolStripMenuItemNew.Name = "toolStripMenuItemNew";
            this.toolStripMenuItemNew.Size = new System.Drawing.Size(96, 22);
            this.toolStripMenuItemNew.Text = "Neu";
            // 
            // toolStripMenuItemNewShippingPaper
            // 
            this.toolStripMenuItemNewShippingPaper.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItemNewShippingPaperRoad,
            this.schieneToolStripMenuItem,
            this.seeIMOErklärungToolStripMenuItem,
            this.luftShippersDeclarationToolStripMenuItem});
            this.toolStripMenuItemNewShippingPaper.Name = "toolStripMenuItemNewShippingPaper";
            this.toolStripMenuItemNewShippingPaper.Size = new System.Drawing.Size(178, 22);
            this.toolStripMenuItemNewShippingPaper.Text = "Beförderungspapier";
            // 
            // toolStripMenuItemNewShippingPaperRoad
            // 
            this.toolStripMenuItemNewShippingPaperRoad.Name = "toolStripMenuItemNewShippingPaperRoad";
            this.toolStripMenuItemNewShippingPaperRoad.Size = new System.Drawing.Size(253, 22);
            this.toolStripMenuItemNewShippingPaperRoad.Tag = "0";
            this.toolStripMenuItemNewShippingPaperRoad.Text = "Strasse (ADR-Beförderungspapier)";
            this.toolStripMenuItemNewShippingPaperRoad.Click += new System.EventHandler(this.toolStripMenuItemShowShippingPaperWizard_Click);
            // 
            // schieneToolStripMenuItem
            // 
            this.schieneToolStripMenuItem.Name = "schieneToolStripMenuItem";
            this.schieneToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.schieneToolStripMenuItem.Tag = "1";
            this.schieneToolStripMenuItem.Text = "Schiene (RID-Frachtbrief)";
            this.schieneToolStripMenuItem.Click += new System.EventHandler(this.toolStripMenuItemShowShippingPaperWizard_Click);
            // 
            // seeIMOErklärungToolStripMenuItem
            // 
            this.seeIMOErklärungToolStripMenuItem.Name = "seeIMOErklärungToolStripMenuItem";
            this.seeIMOErklärungToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.seeIMOErklärungToolStripMenuItem.Tag = "2";
            this.seeIMOErklärungToolStripMenuItem.Text = "See (IMO-Erklärung)";
            this.seeIMOErklärungToolStripMenuItem.Click += new System.EventHandler(this.toolStripMenuItemShowShippingPaperWizard_Click);
            // 
            // luftShippersDeclarationToolStripMenuItem
            // 
            this.luftShippersDeclarationToolStripMenuItem.Name = "luftShippersDeclarationToolStripMenuItem";
            this.luftShippersDeclarationToolStripMenuItem.Size = new System.Drawing.Size(253, 22);
            this.luftShippersDeclarationToolStripMenuItem.Tag = "3";
            this.luftShippersDeclarationToolStripMenuItem.Text = "Luft (Shipper's Declaration)";
            this.luftShippersDeclarationToolStripMenuItem.Click += new System.EventHandler(this.toolStripMenuItemShowShippingPaperWizard_Click);
            // 
            // toolsToolStripMenuItem
            // 
            this.toolsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemImportExport,
            this.aDRCheckToolStripMenuItem});
            this.toolsToolStripMenuItem.Name = "toolsToolStripMenuItem";
            this.toolsToolStripMenuItem.Size = new System.Drawing.Size(46, 20);
            this.toolsToolStripMenuItem.Text = "Tools";
            // 
            // ToolStripMenuItemImportExport
            // 
            this.ToolStripMenuItemImportExport.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemImportAdressdata,
            this.ToolStripMenuItemImportData});
            this.ToolStripMenuItemImportExport.Name = "ToolStripMenuItemImportExport";
            this.ToolStripMenuItemImportExport.Size = new System.Drawing.Size(155, 22);
            this.ToolStripMenuItemImportExport.Text = "Import / Export";
            // 
            // ToolStripMenuItemImportAdressdata
            // 
            this.ToolStripMenuItemImportAdressdata.Name = "ToolStripMenuItemImportAdressdata";
            this.ToolStripMenuItemImportAdressdata.Size = new System.Drawing.Size(213, 22);
            this.ToolStripMenuItemImportAdressdata.Text = "Adressdaten importieren...";
            this.ToolStripMenuItemImportAdressdata.Click += new System.EventHandler(this.ToolStripMenuItemImportAdressdata_Click);
            // 
            // ToolStripMenuItemImportData
            // 
            this.ToolStripMenuItemImportData.Name = "ToolStripMenuItemImportData";
            this.ToolStripMenuItemImportData.Size = new System.Drawing.Size(213, 22);
            this.ToolStripMenuItemImportData.Text = "Daten importieren...";
            this.ToolStripMenuItemImportData.Click += new System.EventHandler(this.ToolStripMenuItemImportData_Click);
            // 
            // aDRCheckToolStripMenuItem
            // 
            this.aDRCheckToolStripMenuItem.Name = "aDRCheckToolStripMenuItem";
            this.aDRCheckToolStripMenuItem.Size = new System.Drawing.Size(155, 22);
            this.aDRCheckToolStripMenuItem.Text = "ADR-Check";
            this.aDRCheckToolStripMenuItem.Click += new System.EventHandler(this.aDRCheckToolStripMenuItem_Click);
            // 
            // panelNavigationLeft
            // 
            this.panelNavigationLeft.BackColor = System.Drawing.Color.White;
            this.panelNavigationLeft.Controls.Add(this.toolStripSubNavigationLeft);
            this.panelNavigationLeft.Controls.Add(this.toolStripNavigationLeft);
            this.panelNavigationLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelNavigationLeft.Location = new System.Drawing.Point(0, 24);
            this.panelNavigationLeft.Name = "panelNavigationLeft";
            this.panelNavigationLeft.Padding = new System.Windows.Forms.Padding(3);
            this.panelNavigationLeft.Size = new System.Drawing.Size(240, 674);
            this.panelNavigationLeft.TabIndex = 1;
            // 
            // toolStripSubNavigationLeft
            // 
            this.toolStripSubNavigationLeft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStripSubNavigationLeft.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow;
            this.toolStripSubNavigationLeft.Location = new System.Drawing.Point(3, 105);
            this.toolStripSubNavigationLeft.Name = "toolStripSubNavigationLeft";
            this.toolStripSubNavigationLeft.Size = new System.Drawing.Size(234, 566);
            this.toolStripSubNavigationLeft.TabIndex = 2;
            this.toolStripSubNavigationLeft.Text = "toolStrip1";
            // 
            // toolStripNavigationLeft
            // 
            this.toolStripNavigationLeft.BackColor = System.Drawing.Color.White;
            this.toolStripNavigationLeft.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStripNavigationLeft.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow;
            this.toolStripNavigationLeft.Location = new System.Drawing.Point(3, 3);
            this.toolStripNavigationLeft.Name = "toolStripNavigationLeft";
            this.toolStripNavigationLeft.Size = new System.Drawing.Size(234, 102);
            this.toolStripNavigationLeft.TabIndex = 0;
            this.toolStripNavigationLeft.Text = "toolStrip1";
            // 
            // settings
            // 
            this.settings.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("settings.BackgroundImage")));
            this.settings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.settings.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.settings.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.settings.Image = ((System.Drawing.Image)(resources.GetObject("settings.Image")));
            this.settings.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.settings.Name = "settings";
            this.settings.Padding = new System.Windows.Forms.Padding(8, 8, 8, 9);
            this.settings.Size = new System.Drawing.Size(232, 36);
            this.settings.Text = "Einstellungen";
            this.settings.Click += new System.EventHandler(this.NavigationLeftButton_Click);
            this.settings.MouseEnter += new System.EventHandler(this.NavigationButton_MouseEnter);
            this.settings.MouseLeave += new System.EventHandler(this.NavigationButton_MouseLeave);
            // 
            // basics
            // 
            this.basics.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("basics.BackgroundImage")));
            this.basics.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.basics.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.basics.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.basics.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.basics.Name = "basics";
            this.basics.Padding = new System.Windows.Forms.Padding(8, 8, 8, 9);
            this.basics.Size = new System.Drawing.Size(232, 36);
            this.basics.Text = "Stammdaten";
            this.basics.Click += new System.EventHandler(this.NavigationLeftButton_Click);
            this.basics.MouseEnter += new System.EventHandler(this.NavigationButton_MouseEnter);
            this.basics.MouseLeave += new System.EventHandler(this.NavigationButton_MouseLeave);
            // 
            // transport
            // 
            this.transport.BackgroundImage = global::TELTATRA.PELSALIA.OBDALIO.GUI.Properties.Resources.Button_Background;
            this.transport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.transport.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.transport.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.transport.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.transport.Name = "transport";
            this.transport.Padding = new System.Windows.Forms.Padding(8, 8, 8, 9);
            this.transport.Size = new System.Drawing.Size(232, 36);
            this.transport.Text = "Transport";
            this.transport.Click += new System.EventHandler(this.NavigationLeftButton_Click);
            this.transport.MouseEnter += new System.EventHandler(this.NavigationButton_MouseEnter);
            this.transport.MouseLeave += new System.EventHandler(this.NavigationButton_MouseLeave);
            // 
            // extras
            // 
            this.extras.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("extras.BackgroundImage")));
            this.extras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.extras.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.extras.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
            this.extras.Image = ((System.Drawing.Image)(resources.GetObject("extras.Image")));
            this.extras.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.extras.Name = "extras";
            this.extras.Padding = new System.Windows.Forms.Padding(8, 8, 8, 9);
            this.extras.Size = new System.Drawing.Size(232, 36);
            this.extras.Text = "Extras und Tools";
            this.extras.Click += new System.EventHandler(this.NavigationLeftButton_Click);
            this.extras.MouseEnter += new System.EventHandler(this.NavigationButton_MouseEnter);
            this.extras.MouseLeave += new System.EventHandler(this.NavigationButton_MouseLeave);
            // 
            // splitterLeftNavigation
            // 
            this.splitterLeftNavigation.Location = new System.Drawing.Point(240, 24);
            this.splitterLeftNavigation.Name = "splitterLeftNavigation";
            this.splitterLeftNavigation.Size = new System.Drawing.Size(4, 674);
            this.splitterLeftNavigation.TabIndex = 3;
            this.splitterLeftNavigation.TabStop = false;
            // 
            // ToolStripMenuItemSettings
            // 
            this.ToolStripMenuItemSettings.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemTransportRules});
            this.ToolStripMenuItemSettings.Name = "ToolStripMenuItemSettings";
            this.ToolStripMenuItemSettings.Size = new System.Drawing.Size(90, 20);
            this.ToolStripMenuItemSettings.Text = "Einstellungen";
            // 
            // ToolStripMenuItemTransportRules
            // 
            this.ToolStripMenuItemTransportRules.Name = "ToolStripMenuItemTransportRules";
            this.ToolStripMenuItemTransportRules.Size = new System.Drawing.Size(180, 22);
            this.ToolStripMenuItemTransportRules.Text = "Transportregeln";
            this.ToolStripMenuItemTransportRules.Click += new System.EventHandler(this.ToolStripMenuItemTransportRules_Click);
            // 
            // FormDangerousGoodsManager
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1008, 698);
            this.Controls.Add(this.splitterLeftNavigation);
            this.Controls.Add(this.panelNavigationLeft);
            this.Controls.Add(this.menuStripTop);
            this.DoubleBuffered = true;
            this.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.IsMdiContainer = true;
            this.MainMenuStrip = this.menuStripTop;
            this.MinimumSize = new System.Drawing.Size(1024, 736);
            this.Name = "FormDangerousGoodsManager";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Dangerous Goods Manager";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.menuStripTop.ResumeLayout(false);
            this.menuStripTop.PerformLayout();
            this.panelNavigationLeft.ResumeLayout(false);
            this.panelNavigationLeft.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.MenuStrip menuStripTop;
        private System.Windows.Forms.Panel panelNavigationLeft;
        private System.Windows.Forms.Splitter splitterLeftNavigation;
        private System.Windows.Forms.ToolStripMenuItem toolsToolStripMenuItem;
        private System.Windows.Forms.ToolStrip toolStripNavigationLeft;
        private System.Windows.Forms.ToolStripButton basics;
        private System.Windows.Forms.ToolStripButton transport;
        private System.Windows.Forms.ToolStripButton extras;
        private System.Windows.Forms.ToolStrip toolStripSubNavigationLeft;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemImportExport;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemImportAdressdata;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemImportData;
        private System.Windows.Forms.OpenFileDialog OpenFileDialog;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemFile;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemNew;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemNewShippingPaper;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemNewShippingPaperRoad;
        private System.Windows.Forms.ToolStripMenuItem schieneToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem seeIMOErklärungToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem luftShippersDeclarationToolStripMenuItem;
        private System.Windows.Forms.ToolStripButton settings;
        private System.Windows.Forms.ToolStripMenuItem aDRCheckToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItem1;
        private System.Windows.Forms.ToolStripMenuItem artikelToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem AddArticleItemToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem AddArticleItemSetToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem verpackungsdatenToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemSettings;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemTransportRules;
    }
}
