namespace ESRI.ArcGIS.JTXUI
{
    partial class subpanelHolds
    {
        private System.ComponentModel.IContainer components;

        private Infragistics.Win.UltraWinDataSource.UltraDataSource m_holdDataSource;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private System.Windows.Forms.RadioButton radioButton_filterInactive;
        private System.Windows.Forms.RadioButton radioButton_filterActive;
        private System.Windows.Forms.RadioButton radioButton_filterAll;
        private System.Windows.Forms.Button button_addHold;
        private System.Windows.Forms.Button button_releaseHold;
        private System.Windows.Forms.Button button_viewHold;
        private Infragistics.Win.UltraWinGrid.UltraGrid m_holdGrid;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip;
        private System.Windows.Forms.ToolStripMenuItem menuItem_groupColumns;
        private System.Windows.Forms.ToolStripMenuItem menuItem_ungroupColumns;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (this.components != null)) {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Comment");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("HoldDate");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn6 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("ReleasedBy");
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelHolds));
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ID");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Type");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Comment");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Active");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("HoldDate");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ReleasedBy");
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance scrollBarLookAppearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance scrollBarLookAppearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance scrollBarLookAppearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance scrollBarLookAppearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance scrollBarLookAppearance5 = new Infragistics.Win.Appearance();
            this.m_holdDataSource = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.radioButton_filterInactive = new System.Windows.Forms.RadioButton();
            this.radioButton_filterActive = new System.Windows.Forms.RadioButton();
            this.radioButton_filterAll = new System.Windows.Forms.RadioButton();
            this.button_addHold = new System.Windows.Forms.Button();
            this.button_releaseHold = new System.Windows.Forms.Button();
            this.button_viewHold = new System.Windows.Forms.Button();
            this.m_holdGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.contextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.menuItem_groupColumns = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_ungroupColumns = new System.Windows.Forms.ToolStripMenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.m_holdDataSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_holdGrid)).BeginInit();
            this.contextMenuStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // m_holdDataSource
            // 
            ultraDataColumn1.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn2.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn3.AllowDBNull = Infragistics.Win.DefaultableBoolean.True;
            ultraDataColumn4.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn6.AllowDBNull = Infragistics.Win.DefaultableBoolean.True;
            this.m_holdDataSource.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5,
            ultraDataColumn6});
            // 
            // ultraGroupBox1
            // 
            resources.ApplyResources(this.ultraGroupBox1, "ultraGroupBox1");
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterInactive);
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterActive);
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterAll);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.SupportThemes = false;
            // 
            // radioButton_filterInactive
            // 
            resources.ApplyResources(this.radioButton_filterInactive, "radioButton_filterInactive");
            this.radioButton_filterInactive.Name = "radioButton_filterInactive";
            this.radioButton_filterInactive.UseVisualStyleBackColor = true;
            this.radioButton_filterInactive.CheckedChanged += new System.EventHandler(this.radioButton_filterInactive_CheckedChanged);
            // 
            // radioButton_filterActive
            // 
            resources.ApplyResources(this.radioButton_filterActive, "radioButton_filterActive");
            this.radioButton_filterActive.Name = "radioButton_filterActive";
            this.radioButton_filterActive.UseVisualStyleBackColor = true;
            this.radioButton_filterActive.CheckedChanged += new System.EventHandler(this.radioButton_filterActive_CheckedChanged);
            // 
            // radioButton_filterAll
            // 
            resources.ApplyResources(this.radioButton_filterAll, "radioButton_filterAll");
            this.radioButton_filterAll.Checked = true;
            this.radioButton_filterAll.Name = "radioButton_filterAll";
            this.radioButton_filterAll.TabStop = true;
            this.radioButton_filterAll.UseVisualStyleBackColor = true;
            this.radioButton_filterAll.CheckedChanged += new System.EventHandler(this.radioButton_filterAll_CheckedChanged);
            // 
            // button_addHold
            // 
            resources.ApplyResources(this.button_addHold, "button_addHold");
            this.button_addHold.Name = "button_addHold";
            this.button_addHold.UseVisualStyleBackColor = true;
            this.button_addHold.Click += new System.EventHandler(this.button_addHold_Click);
            // 
            // button_releaseHold
            // 
            resources.ApplyResources(this.button_releaseHold, "button_releaseHold");
            this.button_releaseHold.Name = "button_releaseHold";
            this.button_releaseHold.UseVisualStyleBackColor = true;
            this.button_releaseHold.Click += new System.EventHandler(this.button_releaseHold_Click);
            // 
            // button_viewHold
            // 
            resources.ApplyResources(this.button_viewHold, "button_viewHold");
            this.button_viewHold.Name = "button_viewHold";
            this.button_viewHold.UseVisualStyleBackColor = true;
            this.button_viewHold.Click += new System.EventHandler(this.button_viewHold_Click);
            // 
            // m_holdGrid
            // 
            resources.ApplyResources(this.m_holdGrid, "m_holdGrid");
            this.m_holdGrid.DataSource = this.m_holdDataSource;
            appearance17.BackColor = System.Drawing.Color.White;
            appearance17.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance17.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.m_holdGrid.DisplayLayout.AddNewBox.Appearance = appearance17;
            this.m_holdGrid.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance18.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance18.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
            appearance18.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance18.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance18.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.m_holdGrid.DisplayLayout.AddNewBox.ButtonAppearance = appearance18;
            this.m_holdGrid.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.m_holdGrid.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            appearance22.BackColor = System.Drawing.Color.White;
            this.m_holdGrid.DisplayLayout.Appearance = appearance22;
            this.m_holdGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 135;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.Width = 161;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.Width = 130;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Width = 113;
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn6.Header.VisiblePosition = 5;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6});
            this.m_holdGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.m_holdGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance1.FontData.Name = ((string)(resources.GetObject("resource.Name")));
            appearance1.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints")));
            appearance1.ForeColor = System.Drawing.Color.White;
            appearance1.TextHAlign = Infragistics.Win.HAlign.Right;
            this.m_holdGrid.DisplayLayout.CaptionAppearance = appearance1;
            this.m_holdGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.m_holdGrid.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("m_holdGrid.DisplayLayout.FixedHeaderOffImage")));
            this.m_holdGrid.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("m_holdGrid.DisplayLayout.FixedHeaderOnImage")));
            this.m_holdGrid.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("m_holdGrid.DisplayLayout.FixedRowOffImage")));
            this.m_holdGrid.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("m_holdGrid.DisplayLayout.FixedRowOnImage")));
            appearance2.FontData.BoldAsString = ((string)(resources.GetObject("resource.BoldAsString")));
            appearance2.FontData.Name = ((string)(resources.GetObject("resource.Name1")));
            appearance2.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints1")));
            appearance2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance2.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance5.ImageBackground")));
            appearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.m_holdGrid.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.m_holdGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.m_holdGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.m_holdGrid.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.m_holdGrid.DisplayLayout.GroupByBox.Hidden = true;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.m_holdGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            this.m_holdGrid.DisplayLayout.GroupByBox.Style = Infragistics.Win.UltraWinGrid.GroupByBoxStyle.Compact;
            this.m_holdGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.m_holdGrid.DisplayLayout.MaxRowScrollRegions = 1;
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.m_holdGrid.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.Highlight;
            appearance6.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.m_holdGrid.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.m_holdGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            this.m_holdGrid.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.m_holdGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
            this.m_holdGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.m_holdGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.m_holdGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.m_holdGrid.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.RaisedSoft;
            this.m_holdGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.m_holdGrid.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            appearance7.BackColor = System.Drawing.Color.Transparent;
            this.m_holdGrid.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Transparent;
            appearance8.FontData.Name = ((string)(resources.GetObject("resource.Name2")));
            this.m_holdGrid.DisplayLayout.Override.CellAppearance = appearance8;
            appearance9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance9.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance12.ImageBackground")));
            appearance9.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance9.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.m_holdGrid.DisplayLayout.Override.CellButtonAppearance = appearance9;
            this.m_holdGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.m_holdGrid.DisplayLayout.Override.CellPadding = 0;
            this.m_holdGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.m_holdGrid.DisplayLayout.Override.FilterCellAppearance = appearance10;
            appearance11.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance11.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance14.ImageBackground")));
            appearance11.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.m_holdGrid.DisplayLayout.Override.FilterClearButtonAppearance = appearance11;
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance12.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
            this.m_holdGrid.DisplayLayout.Override.FilterRowPromptAppearance = appearance12;
            appearance13.BackColor = System.Drawing.SystemColors.Control;
            appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance13.BorderColor = System.Drawing.SystemColors.Window;
            this.m_holdGrid.DisplayLayout.Override.GroupByRowAppearance = appearance13;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance14.FontData.BoldAsString = ((string)(resources.GetObject("resource.BoldAsString1")));
            appearance14.FontData.Name = ((string)(resources.GetObject("resource.Name3")));
            appearance14.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints2")));
            appearance14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance14.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance17.ImageBackground")));
            appearance14.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance14.TextHAlign = Infragistics.Win.HAlign.Left;
            appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.m_holdGrid.DisplayLayout.Override.HeaderAppearance = appearance14;
            this.m_holdGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.m_holdGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(241)))), ((int)(((byte)(249)))));
            this.m_holdGrid.DisplayLayout.Override.RowAlternateAppearance = appearance15;
            appearance16.BorderColor = System.Drawing.Color.Transparent;
            this.m_holdGrid.DisplayLayout.Override.RowAppearance = appearance16;
            appearance19.BackColor = System.Drawing.Color.White;
            this.m_holdGrid.DisplayLayout.Override.RowSelectorAppearance = appearance19;
            this.m_holdGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance20.BorderColor = System.Drawing.Color.Transparent;
            appearance20.ForeColor = System.Drawing.Color.Black;
            this.m_holdGrid.DisplayLayout.Override.SelectedCellAppearance = appearance20;
            appearance21.BackColor = System.Drawing.SystemColors.Highlight;
            appearance21.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.m_holdGrid.DisplayLayout.Override.SelectedRowAppearance = appearance21;
            this.m_holdGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.m_holdGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.m_holdGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance23.BackColor = System.Drawing.SystemColors.ControlLight;
            this.m_holdGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance23;
            scrollBarLookAppearance1.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            scrollBarLookAppearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.Appearance = scrollBarLookAppearance1;
            scrollBarLookAppearance2.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance25.ImageBackground")));
            scrollBarLookAppearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook1.AppearanceHorizontal = scrollBarLookAppearance2;
            scrollBarLookAppearance3.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
            scrollBarLookAppearance3.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            scrollBarLookAppearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.AppearanceVertical = scrollBarLookAppearance3;
            scrollBarLookAppearance4.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance27.ImageBackground")));
            scrollBarLookAppearance4.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook1.TrackAppearanceHorizontal = scrollBarLookAppearance4;
            scrollBarLookAppearance5.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance28.ImageBackground")));
            scrollBarLookAppearance5.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            scrollBarLookAppearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.TrackAppearanceVertical = scrollBarLookAppearance5;
            this.m_holdGrid.DisplayLayout.ScrollBarLook = scrollBarLook1;
            this.m_holdGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.m_holdGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.m_holdGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.m_holdGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.m_holdGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.m_holdGrid.Name = "m_holdGrid";
            this.m_holdGrid.MouseUp += new System.Windows.Forms.MouseEventHandler(this.m_holdGrid_MouseUp);
            this.m_holdGrid.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.m_holdGrid_AfterSelectChange);
            // 
            // contextMenuStrip
            // 
            this.contextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItem_groupColumns,
            this.menuItem_ungroupColumns});
            this.contextMenuStrip.Name = "contextMenuStrip";
            resources.ApplyResources(this.contextMenuStrip, "contextMenuStrip");
            // 
            // menuItem_groupColumns
            // 
            this.menuItem_groupColumns.Name = "menuItem_groupColumns";
            resources.ApplyResources(this.menuItem_groupColumns, "menuItem_groupColumns");
            this.menuItem_groupColumns.DropDownItemClicked += new System.Windows.Forms.ToolStripItemClickedEventHandler(this.menuItem_groupColumns_DropDownItemClicked);
            // 
            // menuItem_ungroupColumns
            // 
            this.menuItem_ungroupColumns.Name = "menuItem_ungroupColumns";
            resources.ApplyResources(this.menuItem_ungroupColumns, "menuItem_ungroupColumns");
            this.menuItem_ungroupColumns.Click += new System.EventHandler(this.menuItem_ungroupColumns_Click);
            // 
            // subpanelHolds
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.m_holdGrid);
            this.Controls.Add(this.button_viewHold);
            this.Controls.Add(this.button_releaseHold);
            this.Controls.Add(this.button_addHold);
            this.Controls.Add(this.ultraGroupBox1);
            this.DoubleBuffered = true;
            this.Name = "subpanelHolds";
            this.VisibleChanged += new System.EventHandler(this.subpanelHolds_VisibleChanged);
            ((System.ComponentModel.ISupportInitialize)(this.m_holdDataSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_holdGrid)).EndInit();
            this.contextMenuStrip.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
