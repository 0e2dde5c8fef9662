/*
 * A WinForms user control exposed through COM as a property page for transaction layers, letting
 * the user pick the marker, line and fill symbols a layer draws with. Registration places its
 * CLSID in the layer property page categories for ArcMap, ArcScene and ArcGlobe. The host calls
 * SetObjects to hand over the layer, then Show to copy the layer's symbols into fields. The
 * buttons replace a field through a symbol selector and mark the page dirty, and Apply writes all
 * three back to the layer and redraws it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DisplayUI;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// Summary description for TransactionLayerPropertyPage.
    /// </summary>
    [Guid("5C407269-F5ee-4e1d-81ac-722241bd4a34")]
    [ClassInterface(ClassInterfaceType.None)]
    [ProgId("ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.DesktopPropertyPage1")]
    public class TransactionLayerPropertyPage : System.Windows.Forms.UserControl, IComPropertyPage
    {
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(Type registerType)
        {
            // Required for ArcGIS Component Category Registrar support
            ArcGISCategoryRegistration(registerType);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(Type registerType)
        {
            // Required for ArcGIS Component Category Registrar support
            ArcGISCategoryUnregistration(registerType);
        }

        private static void ArcGISCategoryRegistration(Type registerType)
        {
            // The tripled braces print literal braces, so the key reads
            // HKEY_CLASSES_ROOT\CLSID\{guid}; the same key is removed in
            // ArcGISCategoryUnregistration.
            string regKey = string.Format("HKEY_CLASSES_ROOT\\CLSID\\{{{0}}}", registerType.GUID);
            LayerPropertyPages.Register(regKey);
            SxLayerPropertyPages.Register(regKey);
            GMxLayerPropertyPages.Register(regKey);
        }

        private static void ArcGISCategoryUnregistration(Type registerType)
        {
            string regKey = string.Format("HKEY_CLASSES_ROOT\\CLSID\\{{{0}}}", registerType.GUID);
            LayerPropertyPages.Unregister(regKey);
            SxLayerPropertyPages.Unregister(regKey);
            GMxLayerPropertyPages.Unregister(regKey);
        }

        private bool m_dirtyFlag;
        private string m_pageTitle;
        private IComPropertyPageSite m_pageSite;
        private Label label3;
        private Label label2;
        private Label label1;
        private Button cmdChooseFillSymbol;
        private Button cmdChooseLineSymbol;
        private Button cmdChooseMarkerSymbol;
        /// <summary>
        /// Set by SetObjects and cleared by Deactivate; Show and Apply dereference it.
        /// </summary>
        private ITransactionLayer m_targetLayer;
        private IActiveView m_activeView;

        // here are the things we need to be able to edit in the property page
        private IMarkerSymbol m_markerSymbol;
        private ILineSymbol m_lineSymbol;
        private IFillSymbol m_fillSymbol;

        private System.ComponentModel.IContainer components;

        public TransactionLayerPropertyPage()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            // This sets the text for the PropertySheet page title
            m_pageTitle = JTX.GDBHistoryTransactionTools.Properties.Resources.TransactionLayerPropPageCaption;
        }

        // This is the text that will appear on the property sheet page title
        #region IComPropertyPage Members

        string IComPropertyPage.Title
        {
            get
            {
                return m_pageTitle;
            }
            // The setter ignores the value; the title always comes from the resource string set in
            // the constructor.
            set
            {
            } // ReadOnly.
        }

        int IComPropertyPage.Width
        {
            get { return this.Width; }
        }

        int IComPropertyPage.Height
        {
            get { return this.Height; }
        }

        int IComPropertyPage.Activate()
        {
            // The host embeds the page by its window handle; reading Handle creates the control's
            // window if it does not exist yet.
            return this.Handle.ToInt32();
        }

        void IComPropertyPage.Deactivate()
        {
            m_activeView = null;
            m_targetLayer = null;
            // The control is disposed here, so the same instance is not expected to be shown again
            // after deactivation.
            this.Dispose(true);
        }

        /// <summary>
        /// Returns true if at least one object in the set is an ITransactionLayer; a null or empty
        /// set gives false.
        /// </summary>
        bool IComPropertyPage.Applies(ISet objects)
        {
            if (objects == null || objects.Count == 0)
            {
                return false;
            }
            else
            {
                bool retVal = false;
                objects.Reset();
                object thisObject;
                while ((thisObject = objects.Next()) != null)
                {
                    if (thisObject != null && thisObject is ITransactionLayer)
                    {
                        retVal = true;
                    }
                }
                return retVal;
            }
        }

        /// <summary>
        /// A null or empty set returns early and leaves the previous layer and view in place.
        /// Otherwise both are reset, and if several transaction layers are present the last one
        /// enumerated wins.
        /// </summary>
        void IComPropertyPage.SetObjects(ESRI.ArcGIS.esriSystem.ISet objects)
        {
            if (objects == null || objects.Count == 0)
            {
                return;
            }
            else
            {
                m_activeView = null;
                m_targetLayer = null;
                objects.Reset();
                object thisObject;
                while ((thisObject = objects.Next()) != null)
                {
                    if (thisObject is ITransactionLayer)
                    {
                        m_targetLayer = thisObject as ITransactionLayer;
                    }
                    else if (thisObject is IActiveView)
                    {
                        m_activeView = thisObject as IActiveView;
                    }
                }
            }
        }

        IComPropertyPageSite IComPropertyPage.PageSite
        {
            set
            {
                m_pageSite = value;
            }
        }

        bool IComPropertyPage.IsPageDirty
        {
            get
            {
                return m_dirtyFlag;
            }
        }

        void IComPropertyPage.Apply()
        {
            // Only writes back when something changed, and then sets all three symbols together,
            // including ones the user did not touch.
            if (m_dirtyFlag == true)
            {// save changes
                // set the symbols
                m_targetLayer.MarkerSymbol = m_markerSymbol;
                m_targetLayer.LineSymbol = m_lineSymbol;
                m_targetLayer.FillSymbol = m_fillSymbol;

                // redraw the layer
                m_targetLayer.Redraw();

                // We've applied the changes, so the page is not dirty	
                SetPageDirty(false);
            }
        }

        void IComPropertyPage.Cancel()
        {
            // Only clears the flag; the edited symbol fields keep their values until the next Show
            // reloads them from the layer.
            if (m_dirtyFlag == true)
            {
                // if there are unsaved changes, then the page is probably dirty.  Cancelling the change should restore
                // the page to its original state
                SetPageDirty(false);
            }
        }

        void IComPropertyPage.Show()
        {
            // Without a target layer the symbol fields are not loaded, so Apply after this would
            // have no layer to write to.
            if (m_targetLayer == null)
            {
                MessageBox.Show("Error");
                return;
            }

            // update the form elements with the values from the layer
            m_markerSymbol = m_targetLayer.MarkerSymbol;
            m_lineSymbol = m_targetLayer.LineSymbol;
            m_fillSymbol = m_targetLayer.FillSymbol;
        }

        void IComPropertyPage.Hide()
        {
        }

        string IComPropertyPage.HelpFile
        {
            get
            {
                return string.Empty;
            }
        }

        int IComPropertyPage.get_HelpContextID(int controlID)
        {
            return 0;
        }

        int IComPropertyPage.Priority
        {
            get
            {
                return 0;
            }
            set
            {
            }
        }
        #endregion

        private void cmdChooseMarkerSymbol_Click(object sender, System.EventArgs e)
        {
            // The page is marked dirty even if the selector dialog was cancelled and the old
            // symbol came back. The as cast yields null if the returned symbol is not a marker
            // symbol.
            m_markerSymbol = GetSymbolOfType(m_markerSymbol as ISymbol) as IMarkerSymbol;
            SetPageDirty(true);
        }

        private void cmdChooseLineSymbol_Click(object sender, System.EventArgs e)
        {
            m_lineSymbol = GetSymbolOfType(m_lineSymbol as ISymbol) as ILineSymbol;
            SetPageDirty(true);
        }

        private void cmdChooseFillSymbol_Click(object sender, System.EventArgs e)
        {
            m_fillSymbol = GetSymbolOfType(m_fillSymbol as ISymbol) as IFillSymbol;
            SetPageDirty(true);
        }

        /// <summary>
        /// The site is notified only when the flag actually changes, so repeated clicks do not send
        /// repeated PageChanged calls.
        /// </summary>
        private void SetPageDirty(bool dirty)
        {
            if (m_dirtyFlag != dirty)
            {
                m_dirtyFlag = dirty;
                if (m_pageSite != null)
                {
                    m_pageSite.PageChanged();
                }
            }
        }

        /// <summary>
        /// Seeds the selector with the current symbol so the dialog opens on it; a failed add
        /// throws a plain Exception. If SelectSymbol returns false, the symbol passed in is
        /// returned unchanged.
        /// </summary>
        private ISymbol GetSymbolOfType(ISymbol pSymbol)
        {
            SymbolSelector pSS = new SymbolSelectorClass();
            // add the symbol to the selector so it is saved if they switch types
            if (!pSS.AddSymbol(pSymbol))
            {
                throw new Exception();
            }

            if (pSS.SelectSymbol(0))
            {
                pSymbol = pSS.GetSymbolAt(0);
            }

            return pSymbol;
        }

        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TransactionLayerPropertyPage));
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.cmdChooseFillSymbol = new System.Windows.Forms.Button();
            this.cmdChooseLineSymbol = new System.Windows.Forms.Button();
            this.cmdChooseMarkerSymbol = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // label3
            // 
            resources.ApplyResources(this.label3, "label3");
            this.label3.Name = "label3";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // cmdChooseFillSymbol
            // 
            resources.ApplyResources(this.cmdChooseFillSymbol, "cmdChooseFillSymbol");
            this.cmdChooseFillSymbol.Name = "cmdChooseFillSymbol";
            this.cmdChooseFillSymbol.UseVisualStyleBackColor = true;
            this.cmdChooseFillSymbol.Click += new System.EventHandler(this.cmdChooseFillSymbol_Click);
            // 
            // cmdChooseLineSymbol
            // 
            resources.ApplyResources(this.cmdChooseLineSymbol, "cmdChooseLineSymbol");
            this.cmdChooseLineSymbol.Name = "cmdChooseLineSymbol";
            this.cmdChooseLineSymbol.UseVisualStyleBackColor = true;
            this.cmdChooseLineSymbol.Click += new System.EventHandler(this.cmdChooseLineSymbol_Click);
            // 
            // cmdChooseMarkerSymbol
            // 
            resources.ApplyResources(this.cmdChooseMarkerSymbol, "cmdChooseMarkerSymbol");
            this.cmdChooseMarkerSymbol.Name = "cmdChooseMarkerSymbol";
            this.cmdChooseMarkerSymbol.UseVisualStyleBackColor = true;
            this.cmdChooseMarkerSymbol.Click += new System.EventHandler(this.cmdChooseMarkerSymbol_Click);
            // 
            // TransactionLayerPropertyPage
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cmdChooseFillSymbol);
            this.Controls.Add(this.cmdChooseLineSymbol);
            this.Controls.Add(this.cmdChooseMarkerSymbol);
            this.Name = "TransactionLayerPropertyPage";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
