/*
 * A Windows Forms panel that lists one job's dependencies in a grid and lets a user with the
 * manage-dependencies privilege create or delete them. Attach must come first: LoadDatabase caches
 * the dependency interface, the privilege flag and the logging activity types that every later
 * load and action uses. SetJob stores the job in a JobCache built with LoadJob as its loader, and
 * RefreshJob asks the cache to load only while the panel is visible. RefreshJob also runs when the
 * panel becomes visible or a filter radio button changes. LoadJob rebuilds the rows through
 * PopulateDependencies and AddDependency, which turn each dependency's held-on and depends-on
 * conditions into text. The create and delete handlers change the database, update the rows, log
 * the action, send a notification and raise OnJobUpdated.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for subpanelDependencies.
    /// </summary>
    [Guid("5547a44f-ff0f-3212-b168-32da4d36cf78")]
    public class subpanelDependencies : UserControl, IJTXJobPanel, IJTXWorkflowInfoPanel
    {
        /// <summary>
        /// Set by Attach; Database and every database call go through its CurrentDatabase, so using
        /// the panel before Attach fails with a null reference.
        /// </summary>
        private IJTXApplication m_ipApplication;
        /// <summary>
        /// Taken from the job manager with an "as" cast in LoadDatabase, so it is null when the
        /// manager lacks the interface; PopulateDependencies would then fail and show its error
        /// box.
        /// </summary>
        private IJTXJobDependencies m_ipDependencies;
        /// <summary>
        /// Activity types used to log additions and deletions; each stays null when the
        /// configuration has no such type, and that logging step is then skipped.
        /// </summary>
        private IJTXActivityType m_ipActivityAddDependency;
        private IJTXActivityType m_ipActivityDelDependency;
        /// <summary>
        /// Computed once per Attach from the cached privileges; it gates both buttons and their
        /// click handlers.
        /// </summary>
        private bool m_bCanManageDependencies;
        /// <summary>
        /// Holds the job being shown; LoadJob is the loader it was built with.
        /// </summary>
        private JobCache m_jobCache;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGrid m_dataGrid;
        private System.Windows.Forms.Button button_deleteDep;
        private System.Windows.Forms.Button button_createDep;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private System.Windows.Forms.RadioButton radioButton_filterDependent;
        private System.Windows.Forms.RadioButton radioButton_filterDependingOn;
        private System.Windows.Forms.RadioButton radioButton_filterAll;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource m_dataSource;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip;
        private System.Windows.Forms.ToolStripMenuItem menuItem_groupColumns;
        private System.Windows.Forms.ToolStripMenuItem menuItem_ungroupColumns;

        #region Event Handlers

        /// <summary>
        /// Raised with empty event args after a dependency is created or deleted through this
        /// panel.
        /// </summary>
        public event OnJobUpdatedEventHandler OnJobUpdated;
        public event OnJobInvalidatedEventHandler OnJobInvalidated;

        #endregion

        #region Constructors & destructors

        public subpanelDependencies()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            //
            // Initialize the column names
            //
            this.m_dataGrid.DisplayLayout.Bands[0].Columns["ID"].Header.Caption = Resources.DependenciesIDCol;
            // Headers get localized captions here, before the menu loop below copies them into the
            // group-by menu.
            this.m_dataGrid.DisplayLayout.Bands[0].Columns["Job ID"].Header.Caption = Resources.DependenciesJobIDCol;
            this.m_dataGrid.DisplayLayout.Bands[0].Columns["Job Status"].Header.Caption = Resources.DependenciesJobStatusCol;
            this.m_dataGrid.DisplayLayout.Bands[0].Columns["Depend on Job"].Header.Caption = Resources.DependenciesDependJobCol;
            this.m_dataGrid.DisplayLayout.Bands[0].Columns["Dependent Job Status"].Header.Caption = Resources.DependenciesDepStatusCol;

            //
            // Populate the list of columns to group by.
            //
            UltraDataColumnsCollection columns = m_dataSource.Band.Columns;

            // Adds one group-by menu entry per data source column: the text is the grid header
            // caption, and the Tag is the column key read by
            // menuItem_groupColumns_DropDownItemClicked. This relies on the grid band using the
            // same column keys as the data source.
            for (int i = (int)columns.Count, j = 0; j < i; j++)
            {
                string strColumnKey = columns[j].Key;
                
                ToolStripItem item = this.menuItem_groupColumns.DropDownItems.Add(
                    this.m_dataGrid.DisplayLayout.Bands[0].Columns[strColumnKey].Header.Caption);
                item.Tag = strColumnKey;
            }

            // The panel stays disabled until RefreshJob succeeds while the panel is visible.
            Enabled = false;
            m_jobCache = new JobCache(new JobLoader(LoadJob));
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Component Designer generated code

        /// <summary>
        /// Designer layout: a read-only grid with single-row selection and group-by view, bound to
        /// a five-column data source. The VisibleChanged event and all three filter radio buttons
        /// are wired to subpanelDependencies_VisibleChanged, so a filter change reloads the job.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelDependencies));
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ID");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Job ID");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Job Status");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Depend on Job");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Dependent Job Status");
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
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Job ID");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Job Status");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Depend on Job");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Dependent Job Status");
            this.m_dataGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.m_dataSource = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.button_deleteDep = new System.Windows.Forms.Button();
            this.button_createDep = new System.Windows.Forms.Button();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.radioButton_filterDependent = new System.Windows.Forms.RadioButton();
            this.radioButton_filterDependingOn = new System.Windows.Forms.RadioButton();
            this.radioButton_filterAll = new System.Windows.Forms.RadioButton();
            this.contextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.menuItem_groupColumns = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_ungroupColumns = new System.Windows.Forms.ToolStripMenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.m_dataGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_dataSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.contextMenuStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // m_dataGrid
            // 
            resources.ApplyResources(this.m_dataGrid, "m_dataGrid");
            this.m_dataGrid.DataSource = this.m_dataSource;
            appearance1.BackColor = System.Drawing.Color.White;
            appearance1.BackColor2 = System.Drawing.Color.FromArgb(221, 221, 221);
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            resources.ApplyResources(appearance1.FontData, "appearance1.FontData");
            resources.ApplyResources(appearance1, "appearance1");
            appearance1.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.AddNewBox.Appearance = appearance1;
            this.m_dataGrid.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance2.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance2.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
            appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance2.FontData, "appearance2.FontData");
            resources.ApplyResources(appearance2, "appearance2");
            appearance2.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.AddNewBox.ButtonAppearance = appearance2;
            this.m_dataGrid.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(21, 27, 85);
            this.m_dataGrid.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            appearance3.BackColor = System.Drawing.Color.White;
            resources.ApplyResources(appearance3.FontData, "appearance3.FontData");
            resources.ApplyResources(appearance3, "appearance3");
            appearance3.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Appearance = appearance3;
            this.m_dataGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 62;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.Width = 76;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.Width = 82;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Width = 113;
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn5.Width = 158;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5});
            this.m_dataGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.m_dataGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance4.BackColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance4.FontData.Name = resources.GetString("resource.Name");
            appearance4.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints")));
            appearance4.ForeColor = System.Drawing.Color.White;
            resources.ApplyResources(appearance4, "appearance4");
            appearance4.ForceApplyResources = "";
            this.m_dataGrid.DisplayLayout.CaptionAppearance = appearance4;
            this.m_dataGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.m_dataGrid.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("m_dataGrid.DisplayLayout.FixedHeaderOffImage")));
            this.m_dataGrid.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("m_dataGrid.DisplayLayout.FixedHeaderOnImage")));
            this.m_dataGrid.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("m_dataGrid.DisplayLayout.FixedRowOffImage")));
            this.m_dataGrid.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("m_dataGrid.DisplayLayout.FixedRowOnImage")));
            appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString");
            appearance5.FontData.Name = resources.GetString("resource.Name1");
            appearance5.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints1")));
            appearance5.ForeColor = System.Drawing.Color.FromArgb(60, 127, 177);
            appearance5.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance5.ImageBackground")));
            appearance5.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance5, "appearance5");
            appearance5.ForceApplyResources = "";
            this.m_dataGrid.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            resources.ApplyResources(appearance6.FontData, "appearance6.FontData");
            resources.ApplyResources(appearance6, "appearance6");
            appearance6.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.m_dataGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.m_dataGrid.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.m_dataGrid.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            resources.ApplyResources(appearance7.FontData, "appearance7.FontData");
            resources.ApplyResources(appearance7, "appearance7");
            appearance7.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.m_dataGrid.DisplayLayout.GroupByBox.Style = Infragistics.Win.UltraWinGrid.GroupByBoxStyle.Compact;
            this.m_dataGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.m_dataGrid.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(appearance8.FontData, "appearance8.FontData");
            resources.ApplyResources(appearance8, "appearance8");
            appearance8.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Highlight;
            appearance9.ForeColor = System.Drawing.SystemColors.HighlightText;
            resources.ApplyResources(appearance9.FontData, "appearance9.FontData");
            resources.ApplyResources(appearance9, "appearance9");
            appearance9.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.m_dataGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.m_dataGrid.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.m_dataGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Synchronized;
            this.m_dataGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.m_dataGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.m_dataGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.m_dataGrid.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.RaisedSoft;
            this.m_dataGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.m_dataGrid.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            appearance10.BackColor = System.Drawing.Color.Transparent;
            resources.ApplyResources(appearance10.FontData, "appearance10.FontData");
            resources.ApplyResources(appearance10, "appearance10");
            appearance10.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Transparent;
            appearance11.FontData.Name = resources.GetString("resource.Name2");
            resources.ApplyResources(appearance11, "appearance11");
            appearance11.ForceApplyResources = "";
            this.m_dataGrid.DisplayLayout.Override.CellAppearance = appearance11;
            appearance12.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance12.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance12.ImageBackground")));
            appearance12.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance12.FontData, "appearance12.FontData");
            resources.ApplyResources(appearance12, "appearance12");
            appearance12.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.CellButtonAppearance = appearance12;
            this.m_dataGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.m_dataGrid.DisplayLayout.Override.CellPadding = 0;
            this.m_dataGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance13.BackColor = System.Drawing.Color.FromArgb(240, 248, 251);
            resources.ApplyResources(appearance13.FontData, "appearance13.FontData");
            resources.ApplyResources(appearance13, "appearance13");
            appearance13.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.FilterCellAppearance = appearance13;
            appearance14.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance14.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance14.ImageBackground")));
            appearance14.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            resources.ApplyResources(appearance14.FontData, "appearance14.FontData");
            resources.ApplyResources(appearance14, "appearance14");
            appearance14.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.FilterClearButtonAppearance = appearance14;
            appearance15.BackColor = System.Drawing.Color.FromArgb(251, 251, 251);
            appearance15.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
            resources.ApplyResources(appearance15.FontData, "appearance15.FontData");
            resources.ApplyResources(appearance15, "appearance15");
            appearance15.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.FilterRowPromptAppearance = appearance15;
            appearance16.BackColor = System.Drawing.SystemColors.Control;
            appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance16.BorderColor = System.Drawing.SystemColors.Window;
            resources.ApplyResources(appearance16.FontData, "appearance16.FontData");
            resources.ApplyResources(appearance16, "appearance16");
            appearance16.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.GroupByRowAppearance = appearance16;
            appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString1");
            appearance17.FontData.Name = resources.GetString("resource.Name3");
            appearance17.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints2")));
            appearance17.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            appearance17.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance17.ImageBackground")));
            appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled;
            resources.ApplyResources(appearance17, "appearance17");
            appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            appearance17.ForceApplyResources = "";
            this.m_dataGrid.DisplayLayout.Override.HeaderAppearance = appearance17;
            this.m_dataGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.m_dataGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommandButton;
            appearance18.BackColor = System.Drawing.Color.FromArgb(224, 241, 249);
            resources.ApplyResources(appearance18.FontData, "appearance18.FontData");
            resources.ApplyResources(appearance18, "appearance18");
            appearance18.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.RowAlternateAppearance = appearance18;
            appearance19.BorderColor = System.Drawing.Color.Transparent;
            resources.ApplyResources(appearance19.FontData, "appearance19.FontData");
            resources.ApplyResources(appearance19, "appearance19");
            appearance19.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.RowAppearance = appearance19;
            appearance20.BackColor = System.Drawing.Color.White;
            resources.ApplyResources(appearance20.FontData, "appearance20.FontData");
            resources.ApplyResources(appearance20, "appearance20");
            appearance20.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.RowSelectorAppearance = appearance20;
            this.m_dataGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance21.BorderColor = System.Drawing.Color.Transparent;
            appearance21.ForeColor = System.Drawing.Color.Black;
            resources.ApplyResources(appearance21.FontData, "appearance21.FontData");
            resources.ApplyResources(appearance21, "appearance21");
            appearance21.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.SelectedCellAppearance = appearance21;
            appearance22.BackColor = System.Drawing.SystemColors.Highlight;
            appearance22.ForeColor = System.Drawing.SystemColors.HighlightText;
            resources.ApplyResources(appearance22.FontData, "appearance22.FontData");
            resources.ApplyResources(appearance22, "appearance22");
            appearance22.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.SelectedRowAppearance = appearance22;
            this.m_dataGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.m_dataGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.m_dataGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance23.BackColor = System.Drawing.SystemColors.ControlLight;
            resources.ApplyResources(appearance23.FontData, "appearance23.FontData");
            resources.ApplyResources(appearance23, "appearance23");
            appearance23.ForceApplyResources = "FontData|";
            this.m_dataGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance23;
            appearance24.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance24.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance24.FontData, "appearance24.FontData");
            resources.ApplyResources(appearance24, "appearance24");
            appearance24.ForceApplyResources = "FontData|";
            scrollBarLook1.Appearance = appearance24;
            appearance25.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance25.ImageBackground")));
            appearance25.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            resources.ApplyResources(appearance25.FontData, "appearance25.FontData");
            resources.ApplyResources(appearance25, "appearance25");
            appearance25.ForceApplyResources = "FontData|";
            scrollBarLook1.AppearanceHorizontal = appearance25;
            appearance26.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
            appearance26.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance26.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance26.FontData, "appearance26.FontData");
            resources.ApplyResources(appearance26, "appearance26");
            appearance26.ForceApplyResources = "FontData|";
            scrollBarLook1.AppearanceVertical = appearance26;
            appearance27.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance27.ImageBackground")));
            appearance27.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            resources.ApplyResources(appearance27.FontData, "appearance27.FontData");
            resources.ApplyResources(appearance27, "appearance27");
            appearance27.ForceApplyResources = "FontData|";
            scrollBarLook1.TrackAppearanceHorizontal = appearance27;
            appearance28.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance28.ImageBackground")));
            appearance28.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance28.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            resources.ApplyResources(appearance28.FontData, "appearance28.FontData");
            resources.ApplyResources(appearance28, "appearance28");
            appearance28.ForceApplyResources = "FontData|";
            scrollBarLook1.TrackAppearanceVertical = appearance28;
            this.m_dataGrid.DisplayLayout.ScrollBarLook = scrollBarLook1;
            this.m_dataGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.m_dataGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.m_dataGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.m_dataGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.m_dataGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.m_dataGrid.Name = "m_dataGrid";
            this.m_dataGrid.MouseUp += new System.Windows.Forms.MouseEventHandler(this.m_dataGrid_MouseUp);
            // 
            // m_dataSource
            // 
            this.m_dataSource.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5});
            // 
            // button_deleteDep
            // 
            resources.ApplyResources(this.button_deleteDep, "button_deleteDep");
            this.button_deleteDep.Name = "button_deleteDep";
            this.button_deleteDep.UseVisualStyleBackColor = true;
            this.button_deleteDep.Click += new System.EventHandler(this.button_deleteDep_Click);
            // 
            // button_createDep
            // 
            resources.ApplyResources(this.button_createDep, "button_createDep");
            this.button_createDep.Name = "button_createDep";
            this.button_createDep.UseVisualStyleBackColor = true;
            this.button_createDep.Click += new System.EventHandler(this.button_createDep_Click);
            // 
            // ultraGroupBox1
            // 
            resources.ApplyResources(this.ultraGroupBox1, "ultraGroupBox1");
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterDependent);
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterDependingOn);
            this.ultraGroupBox1.Controls.Add(this.radioButton_filterAll);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            // 
            // radioButton_filterDependent
            // 
            resources.ApplyResources(this.radioButton_filterDependent, "radioButton_filterDependent");
            this.radioButton_filterDependent.Name = "radioButton_filterDependent";
            this.radioButton_filterDependent.UseVisualStyleBackColor = true;
            this.radioButton_filterDependent.CheckedChanged += new System.EventHandler(this.subpanelDependencies_VisibleChanged);
            // 
            // radioButton_filterDependingOn
            // 
            resources.ApplyResources(this.radioButton_filterDependingOn, "radioButton_filterDependingOn");
            this.radioButton_filterDependingOn.Name = "radioButton_filterDependingOn";
            this.radioButton_filterDependingOn.UseVisualStyleBackColor = true;
            this.radioButton_filterDependingOn.CheckedChanged += new System.EventHandler(this.subpanelDependencies_VisibleChanged);
            // 
            // radioButton_filterAll
            // 
            resources.ApplyResources(this.radioButton_filterAll, "radioButton_filterAll");
            this.radioButton_filterAll.Checked = true;
            this.radioButton_filterAll.Name = "radioButton_filterAll";
            this.radioButton_filterAll.TabStop = true;
            this.radioButton_filterAll.UseVisualStyleBackColor = true;
            this.radioButton_filterAll.CheckedChanged += new System.EventHandler(this.subpanelDependencies_VisibleChanged);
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
            // subpanelDependencies
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.m_dataGrid);
            this.Controls.Add(this.button_deleteDep);
            this.Controls.Add(this.button_createDep);
            this.Controls.Add(this.ultraGroupBox1);
            this.DoubleBuffered = true;
            this.Name = "subpanelDependencies";
            this.VisibleChanged += new System.EventHandler(this.subpanelDependencies_VisibleChanged);
            ((System.ComponentModel.ISupportInitialize)(this.m_dataGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_dataSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            this.contextMenuStrip.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        #region IJTXJobPanel Members

        string IJTXJobPanel.Name
        {
            get
            {
                return this.Name;
            }
        }

        public string Caption
        {
            get 
            {
                return Resources.DefaultDependenciesCaption;
            }
        }

        public string Title
        {
            get
            {
                return (Resources.DefaultDependenciesTitle);
            }
        }

        public IJTXDatabase Database
        {
            get 
            {
                // Dereferences the application set by Attach, so this throws if read before
                // Attach.
                return (m_ipApplication.CurrentDatabase);
            }
        }

        public string Tooltip
        {
            get 
            {
                return (Resources.DefaultDependenciesCaption);
            }
        }

        public System.Drawing.Image Icon
        {
            get
            {
                // White pixels in the resource bitmap are made transparent before it is used as
                // the tab icon; a missing resource yields null.
                Bitmap icon = Resources.tab_dependencies;
                if (icon != null)
                {
                    icon.MakeTransparent(Color.White);
                    return icon;
                } else
                    return null;
            }
        }

        /// <summary>
        /// The panel keeps no pending edits, so these flags report false and Save, Undo and Redo
        /// throw if called.
        /// </summary>
        public bool IsDirty
        {
            get
            {
                return false;
            }
        }

        public bool CanUndo
        {
            get
            {
                return false;
            }
        }

        public bool CanRedo
        {
            get
            {
                return false;
            }
        }

        public bool CanSave
        {
            get
            {
                return false;
            }
        }

        /// <summary>
        /// A non-null job is cached and refreshed, though it is loaded only if the panel is
        /// visible. A null job clears and disables the panel.
        /// </summary>
        public void SetJob(IJTXJob ipJob)
        {
            if (ipJob != null)
            {
                m_jobCache.CachedJob = ipJob;
                this.RefreshJob();
            } else
                this.ResetPanel();
        }

        /// <summary>
        /// Several jobs at once are not displayed, so the panel is simply cleared.
        /// </summary>
        public void SetJobs(List<IJTXJob> jobs)
        {
            this.ResetPanel();
        }

        /// <summary>
        /// When the panel is hidden nothing loads, and the VisibleChanged handler reloads the job
        /// once the panel is shown. The panel is enabled only after a load returns; on an exception
        /// it is disabled and the exception is rethrown to the caller.
        /// </summary>
        public void RefreshJob()
        {
            try
            {
                if (Visible)
                {
                    m_jobCache.LoadCachedJob();
                    Enabled = true;
                }
            }
            catch(Exception)
            {
                Enabled = false;
                throw;
            }
        }

        public void Save()
        {
            throw new System.Exception(Resources.MethodNotImplemented);
        }

        public void Undo()
        {
            throw new System.Exception(Resources.MethodNotImplemented);
        }

        public void Redo()
        {
            throw new System.Exception(Resources.MethodNotImplemented);
        }

        /// <summary>
        /// Must run before any job is set, because LoadDatabase fills the fields that the loading
        /// and button code read.
        /// </summary>
        public void Attach(IJTXApplication ipApplication)
        {
            m_ipApplication = ipApplication;

            LoadDatabase();
        }

        /// <summary>
        /// Always reports true, whatever job is set.
        /// </summary>
        public bool IsVisible
        {
            get 
            {
                return (true);
            }
        }

        #endregion

        #region IJTXWorkflowInfoPanel Members

        public void RefreshWorkflowInfo(IJTXJob pJob)
        {
            //no operation
        }

        #endregion

        #region Private functions

        /// <summary>
        /// Reset the panel and all the controls, etc.
        /// </summary>
        private void ResetPanel()
        {
            // Clears the cached job and the rows; the panel stays disabled until SetJob is called
            // with a non-null job.
            Enabled = false;
            m_jobCache.CachedJob = null;
            m_dataSource.Rows.Clear();
        }

        /// <summary>
        /// Load initial data for database.
        /// </summary>
        private void LoadDatabase()
        {
            m_ipDependencies = m_ipApplication.CurrentDatabase.JobManager as IJTXJobDependencies;

            // The privilege is read once here, so a later privilege change is not seen until
            // Attach runs again.
            m_bCanManageDependencies = ConfigurationCache.GetPrivileges().Contains(
                Constants.PRIV_MANAGE_DEPENDENCIES);

            m_ipActivityAddDependency = null;
            m_ipActivityDelDependency = null;

            // ContainsKey guards each lookup, so a missing activity type leaves the field null
            // instead of throwing.
            if (ConfigurationCache.GetActivityTypeNames().ContainsKey(Constants.ACTTYPE_ADD_DEPENDENCY))
            {
                m_ipActivityAddDependency = 
                    ConfigurationCache.GetActivityTypeNames()[Constants.ACTTYPE_ADD_DEPENDENCY];
            }

            if (ConfigurationCache.GetActivityTypeNames().ContainsKey(Constants.ACTTYPE_DEL_DEPENDENCY))
            {
                m_ipActivityDelDependency = 
                    ConfigurationCache.GetActivityTypeNames()[Constants.ACTTYPE_DEL_DEPENDENCY];
            }
        }

        /// <summary>
        /// Load the job and display the dependencies.
        /// </summary>
        /// <param name="ipJob"></param>
        private void LoadJob(IJTXJob ipJob)
        {
            // A null job leaves the rows and button states as they were.
            if (null != ipJob)
            {
                //
                // Show job dependencies
                //
                PopulateDependencies(ipJob);

                // Create is allowed only when all four hold: the job is not closed, UnavailableBy
                // is empty, the user is a valid editor of the cached job, and the privilege flag
                // is set. For example, a closed job disables the button even for a privileged
                // user.
                button_createDep.Enabled = ipJob.Stage != jtxJobStage.jtxJobStageClosed
                                           && string.IsNullOrEmpty(((IJTXJob5)ipJob).UnavailableBy)
                                           && ConfigurationCache.IsValidEditorOfJob(m_jobCache.CachedJob)
                                           && m_bCanManageDependencies;

                // Delete uses the same four conditions as create, so both buttons are always
                // enabled or disabled together.
                button_deleteDep.Enabled = ipJob.Stage != jtxJobStage.jtxJobStageClosed
                                           && string.IsNullOrEmpty(((IJTXJob5)ipJob).UnavailableBy)
                                           && ConfigurationCache.IsValidEditorOfJob(m_jobCache.CachedJob)
                                           && m_bCanManageDependencies;
            }
        }

        /// <summary>
        /// Populate the dependencies given a job.
        /// </summary>
        /// <param name="ipJob"></param>
        private void PopulateDependencies(IJTXJob ipJob)
        {
            // Rows are cleared first, so each load replaces the list rather than appending to it;
            // the list stays empty if the query below fails.
            m_dataSource.Rows.Clear();

            try
            {
                IJTXJobDependencySet ipDeps = null;

                // The "all" filter asks for every dependency of the job, "depending on" asks for
                // the job's own dependencies, and any other choice (the dependent filter) asks for
                // dependencies held on this job.
                if (radioButton_filterAll.Checked)
                    ipDeps = m_ipDependencies.GetAllDependencies(ipJob.ID);
                else if (radioButton_filterDependingOn.Checked)
                    ipDeps = m_ipDependencies.GetJobDependencies(ipJob.ID);
                else
                    ipDeps = m_ipDependencies.GetDependenciesHeldOnJob(ipJob.ID);

                //
                // Add all the dependencies to the table
                //
                for (int i = (int)ipDeps.Count, j = 0; j < i; j++)
                {
                    // Each dependency becomes one row in the order the set returns them.
                    IJTXJobDependency ipDep = ipDeps[j];

                    //
                    // Insert row into table
                    //
                    AddDependency(ipDep);
                }

                // Each column is sized to its visible rows and then widened by 25, so content
                // measured at 80 becomes 105.
                foreach (UltraGridColumn c in this.m_dataGrid.DisplayLayout.Bands[0].Columns)
                {
                    c.PerformAutoResize(PerformAutoSizeType.VisibleRows);
                    c.Width = c.Width + 25;
                }
            }
            catch(Exception e)
            {
                // A failure in the query or in building any row is shown in a message box instead
                // of being rethrown, so RefreshJob still enables the panel.
                System.Windows.Forms.MessageBox.Show(this, e.Message, Resources.DependencyError,
                    System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Add dependency to the table.
        /// </summary>
        /// <param name="ipDep"></param>
        private void AddDependency(IJTXJobDependency ipDep)
        {
            //
            // Depends on...
            //
            object[] objDepData;
            // The held-on text stays empty when the type matches none of the three cases below, or
            // when the step's job configuration can't be loaded.
            string heldOnData = "";
            IJTXJob ipJob = m_jobCache.CachedJob;

            //
            // Create the requirement text
            //
            if (ipDep.HeldOnType == jtxDependencyType.jtxDepTypeStep)
            {
                IJTXWorkflowConfiguration ipConfiguration = null;

                // When the dependency's job is the cached job, that object's workflow
                // configuration is used; otherwise the job is fetched from the job manager.
                if (ipJob.ID == ipDep.JobID)
                {
                    ipConfiguration = ipJob as IJTXWorkflowConfiguration;
                }
                else
                {
                    IJTXJob ipOtherJob = m_ipApplication.CurrentDatabase.JobManager.GetJob(ipDep.JobID);

                    if (ipOtherJob != null)
                    {
                        ipConfiguration = ipOtherJob as IJTXWorkflowConfiguration;
                    }
                }

                //
                // Find name of step
                //
                if (ipConfiguration != null)
                {
                    // HeldOnValue is looked up as a step in the workflow configuration, and the
                    // step's name is formatted into the StepX text.
                    IJTXStepType ipStepType = ipConfiguration.GetStep(ipDep.HeldOnValue) as IJTXStepType;
                    
                    heldOnData = string.Format(Resources.StepX, ipStepType.Name);
                }
                else
                {
                    // Unable to load job configuration to get step name
                    m_ipApplication.CurrentDatabase.LogMessage(
                        4,
                        1000,
                        "Unable to load dependencies for Job ID " + ipJob.ID);
                }
            }
            else if (ipDep.HeldOnType == jtxDependencyType.jtxDepTypeStage)
            {
                // Stage values are 1-based: a HeldOnValue of 3 reads STAGES[2], and a value of 0
                // would be out of range.
                heldOnData = string.Format(Resources.StageX, Constants.STAGES[ipDep.HeldOnValue - 1]);
            }
            else if (ipDep.HeldOnType == jtxDependencyType.jtxDepTypeStatus)
            {
                // HeldOnValue is treated as a status ID and replaced by that status's name.
                heldOnData = string.Format(Resources.StatusX,
                                           m_ipApplication.CurrentDatabase.ConfigurationManager.GetStatusByID(ipDep.HeldOnValue).Name);
            }

            //
            // Dependent on...
            //
            string depOnData = "";

            // Unlike the held-on side, a depends-on job that can't be loaded does not leave the
            // text empty; the raw step value is formatted into StepX instead.
            if (ipDep.DepOnType == jtxDependencyType.jtxDepTypeStep)
            {
                IJTXJob ipJob2 = m_ipApplication.CurrentDatabase.JobManager.GetJob(ipDep.DepJobID);

                if (ipJob2 != null)
                {
                    IJTXStepType ipStepType = (ipJob2 as IJTXWorkflowConfiguration).GetStep(ipDep.DepOnValue) as IJTXStepType;

                    depOnData = string.Format(Resources.StepX, ipStepType.Name);
                }
                else
                {
                    depOnData = string.Format(Resources.StepX, ipDep.DepOnValue.ToString());
                }
            }
            else if (ipDep.DepOnType == jtxDependencyType.jtxDepTypeStage)
            {
                // The same 1-based stage indexing as on the held-on side applies here.
                depOnData = string.Format(Resources.StageX, Constants.STAGES[ipDep.DepOnValue - 1]);
            }
            else if (ipDep.DepOnType == jtxDependencyType.jtxDepTypeStatus)
            {
                depOnData = string.Format(
                    Resources.StatusX,
                    m_ipApplication.CurrentDatabase.ConfigurationManager.GetStatusByID(
                        ipDep.DepOnValue).Name);
            }

            //
            // Add the contents to the row.
            //
            objDepData = new object[] {
                                      ipDep.ID.ToString(), 
                                      ipDep.JobID.ToString(), 
                                      heldOnData, 
                                      ipDep.DepJobID.ToString(), 
                                      depOnData
                                      };
            // The cell values follow the data source's column order: ID, job, held-on text,
            // depends-on job, depends-on text. The boxed integer ID in the Tag is what the delete
            // handler unboxes.
            UltraDataRow row = m_dataSource.Rows.Add(objDepData);
            row.Tag = ipDep.ID;
        }

        /// <summary>
        /// Create an ultra dependency and fire a OnJobUpdated event if created.
        /// </summary>
        /// <param name="ipDep"></param>
        /// <param name="ipJob"></param>
        private void CreateDependency(IJTXJobDependency ipDep, IJTXJob ipJob)
        {
            // A null dependency (the prompt produced none) or a null job makes this method do
            // nothing.
            if (ipDep != null && ipJob != null)
            {
                // With the dependent filter, the new row is not appended. Setting the "all" button
                // raises CheckedChanged, which reloads through
                // subpanelDependencies_VisibleChanged, and the explicit RefreshJob below reloads
                // again.
                if (radioButton_filterDependent.Checked)
                {
                    // Update the new UI isn't yet supported
                    radioButton_filterAll.Checked = true;

                    // Refresh job so that the label height, etc gets adjusted accordingly
                    this.RefreshJob();
                }
                else
                {
                    // With the other two filters, the new dependency is appended as a row without
                    // querying the database again.
                    AddDependency(ipDep);
                }

                // Both logging and the notification need the add-activity type. The property set
                // carries the new dependency's ID under the [DEPENDENCY] key.
                if (null != m_ipActivityAddDependency)
                {
                    IPropertySet ipProps = new PropertySetClass();
                    ipProps.SetProperty("[DEPENDENCY]", ipDep.ID.ToString());

                    ipJob.LogJobAction(m_ipActivityAddDependency, ipProps, "");

                    // Send Notification
                    JobUtilities.SendNotification(Constants.NOTIF_DEP_ADD, m_ipApplication.CurrentDatabase, ipJob, ipProps);
                }
            }
        }       
       
        #endregion

        #region Event Handlers

        /// <summary>
        /// Without the privilege only a warning is shown; with it but no cached job, the click does
        /// nothing.
        /// </summary>
        private void button_createDep_Click(object sender, EventArgs e)
        {
            IJTXJob ipJob = m_jobCache.CachedJob;

            if (m_bCanManageDependencies)
            {
                if (ipJob != null)
                {
                    promptCreateDependency prompt = new promptCreateDependency(Database,
                                                                               ipJob);
                    // OnJobUpdated is raised only when the prompt is closed with OK.
                    if (prompt.ShowDialog(this) ==
                        DialogResult.OK)
                    {
                        CreateDependency(prompt.NewDependency, ipJob);
                        this.OnJobUpdated?.Invoke(this, new JobUpdatedEventArgs());
                    }
                }
            }
            else
            {
                System.Windows.Forms.MessageBox.Show(this,
                    Resources.MsgInsufficientPrivileges,
                    "Privileges Notice", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        private void button_deleteDep_Click(object sender, EventArgs e)
        {
            if (m_bCanManageDependencies)
            {
                // The action only runs with exactly one data row selected. Otherwise the click does
                // nothing.
                if (m_dataGrid.Selected.Rows.Count == 1 && !m_dataGrid.Selected.Rows[0].IsGroupByRow)
                {
                    // ListIndex is the row's position in the bound data source rather than on
                    // screen, so it indexes m_dataSource.Rows even when the grid is sorted or
                    // grouped.
                    int i = m_dataGrid.Selected.Rows[0].ListIndex;

                    object objSel = m_dataSource.Rows[i].Tag;
                    if (objSel != null)
                    {
                        // The Tag is the integer ID that AddDependency stored.
                        int nID = (int)objSel;

                        //
                        // Delete the dependency
                        //
                        (m_ipApplication.CurrentDatabase.JobManager as IJTXJobDependencies).
                            DeleteDependency(nID);
                        // The row is removed only after the database delete returns. If
                        // DeleteDependency throws, the row stays and nothing is logged or sent.
                        m_dataSource.Rows.RemoveAt(i);

                        // Log Delete Dependency Action
                        IPropertySet ipProps = new PropertySetClass();
                        // The property set is built even without a delete-activity type, because
                        // the notification below is sent regardless.
                        ipProps.SetProperty("[DEPENDENCY]", nID.ToString());

                        if (null != m_ipActivityDelDependency)
                        {
                            m_jobCache.CachedJob.LogJobAction(m_ipActivityDelDependency, ipProps, "");
                        }

                        // Send Notification
                        JobUtilities.SendNotification(Constants.NOTIF_DEP_DELETED, 
                            m_ipApplication.CurrentDatabase, m_jobCache.CachedJob, ipProps);

                        // Listeners are told only after a successful delete; nothing is raised
                        // when no data row is selected.
                        this.OnJobUpdated?.Invoke(this, new JobUpdatedEventArgs());
                    }
                }
            }
            else
            {
                System.Windows.Forms.MessageBox.Show(this,
                    Resources.MsgInsufficientPrivileges,
                    "Privileges Notice", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        #endregion

        #region Event Handlers

        /// <summary>
        /// Ungroup is enabled when SortedColumns is non-empty, and that collection holds plain
        /// header sorts as well as groupings.
        /// </summary>
        private void m_dataGrid_MouseUp(object sender, MouseEventArgs e)
        {
            // Display context menu for adjusting the filters when a valid
            // cached job exists
            if (m_jobCache.IsJobCached && e.Button == MouseButtons.Right)
            {
                // Only allow ungrouping if there are group by columns active
                menuItem_ungroupColumns.Enabled =
                    (m_dataGrid.DisplayLayout.Bands[0].SortedColumns.Count != 0);
                
                // Display context menu at appropriate location
                contextMenuStrip.Show(this, e.X, e.Y);
            }
        }

        /// <summary>
        /// Only items whose Tag is a string column key act; any other item is ignored.
        /// </summary>
        private void menuItem_groupColumns_DropDownItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {
            string strColumnKey = e.ClickedItem.Tag as string;
            if (strColumnKey == null)
            {
                return;
            }

            // Clear any existing columns
            m_dataGrid.DisplayLayout.Bands[0].SortedColumns.Clear();

            // Add new group-by column
            m_dataGrid.DisplayLayout.Bands[0].SortedColumns.Add(strColumnKey, true, true);
        }

        /// <summary>
        /// Clearing SortedColumns removes both grouping and any header sort.
        /// </summary>
        private void menuItem_ungroupColumns_Click(object sender, EventArgs e)
        {
            // Free up any columns that exist         
            m_dataGrid.DisplayLayout.Bands[0].SortedColumns.Clear();
        }
        #endregion

        /// <summary>
        /// Shared by VisibleChanged and the three filter buttons. A radio change raises
        /// CheckedChanged on both the unchecked and the checked button, so one filter switch
        /// reloads twice. The checks skip reloads while hidden, during disposal, before the cache
        /// exists, or with no cached job.
        /// </summary>
        private void subpanelDependencies_VisibleChanged(object sender, EventArgs e)
        {
            if (Visible && !Disposing && m_jobCache != null && m_jobCache.IsJobCached)
            {
                RefreshJob();
            }
        }
    }
}
