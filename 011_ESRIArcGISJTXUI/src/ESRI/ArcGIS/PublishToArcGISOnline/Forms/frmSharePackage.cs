/*
 * Builds a sharing dialog with a bar of navigation buttons on the left and three sharing panels
 * stacked in a container. Clicking a button hides the current panel and shows and activates the
 * clicked one; the current button is tracked by name in m_strSelTab. The package panel reports
 * whether the package is uploaded or saved locally, which sets m_bUpload and shows or hides the
 * sharing button. On Share, the panel of each visible button is validated and then writes into one
 * shared PackageDescription. A local save over an existing file needs confirmation before the
 * dialog returns OK, after which callers read Description and IsUpload.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.CatalogUI;
using Infragistics.Win;
using Infragistics.Win.Misc;
using ESRI.ArcGIS.JTXUI.Properties;
using System.IO;


namespace ESRI.ArcGIS.PublishToArcGISOnline.Forms
{
    #region Document
    public class frmSharePackage : Form
    {
        //Most recently selected tab.
        private string m_strSelTab;
        //Name of the active document.
        private string m_strName;
        /// <summary>
        /// Set while btn_SomeButton_Click switches panels, so a click that arrives during the
        /// switch is ignored.
        /// </summary>
        private bool m_bHandlingEvent;

        /// <summary>
        /// Starts true and changes only through ShareTypeChanged; when false, cmdShare_Click asks
        /// before overwriting an existing file.
        /// </summary>
        private bool m_bUpload = true;
        /// <summary>
        /// One description shared by all panels; each panel that passes validation writes into it
        /// through UpdateDescription.
        /// </summary>
        private PackageDescription m_description = new PackageDescription();
        private List<Control> m_explorerBarControlList = new List<Control>();

        /// <summary>
        /// These three appearances are shared by every navigation button and are disposed in
        /// Dispose.
        /// </summary>
        private Infragistics.Win.Appearance m_pressedAppearance;
        private Infragistics.Win.Appearance m_hotTrackAppearance;
        private Infragistics.Win.Appearance m_normalAppearance;
        /// <summary>
        /// Key of the sharing panel's button, so ShareTypeChanged can find it in
        /// m_explorerBar.Controls by name.
        /// </summary>
        private string m_strShareButton;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel m_explorerBar;
        private System.Windows.Forms.Panel panel_Container;
        private Infragistics.Win.Misc.UltraButton cmdShare;

        //Public constructor for frmSharePackage.
        public frmSharePackage(string name)
        {
            // Must run first, because cmdShare is created there and its appearances are replaced
            // below.
            InitializeComponent();
            ShowInTaskbar = false;
            ShowIcon = false;

            m_pressedAppearance = new Infragistics.Win.Appearance();
            m_pressedAppearance.ImageBackground = Resources.NavListBoxSmall;
            m_pressedAppearance.TextHAlign = HAlign.Left;
            m_pressedAppearance.ForeColor = Color.Black;
            
            m_hotTrackAppearance = new Infragistics.Win.Appearance();
            m_hotTrackAppearance.ImageBackground = Resources.NavListBoxSmall;
            m_hotTrackAppearance.TextHAlign = HAlign.Left;
            m_hotTrackAppearance.ForeColor = Color.Black;
            

            m_normalAppearance = new Infragistics.Win.Appearance();
            m_normalAppearance.TextHAlign = HAlign.Left;
            m_normalAppearance.ForeColor = Color.Black;

            Infragistics.Win.Appearance hotTrackAppearance = new Infragistics.Win.Appearance();
            hotTrackAppearance.BackColor = Color.FromArgb(192, 221, 252);
            hotTrackAppearance.BorderColor = Color.FromArgb(51, 153, 255);
            cmdShare.HotTrackAppearance = hotTrackAppearance;

            Infragistics.Win.Appearance pressedAppearance = new Infragistics.Win.Appearance();
            pressedAppearance.BackColor = Color.FromArgb(153, 204, 255);
            pressedAppearance.BorderColor = Color.FromArgb(51, 153, 255);
            cmdShare.PressedAppearance = pressedAppearance;

            // Must be stored before InitializeList, which passes it to the PackageControl
            // constructor.
            m_strName = name;
            InitializeList();
        }

        /// <summary>
        /// Tag holds the panel for the click handlers, and Name is the lookup key: "btn_" plus the
        /// panel name with spaces replaced, so "Item Details" becomes "btn_Item_Details".
        /// </summary>
        private void AddButton(IJTXSharePanel ipSharePanel, int iTabIdx, bool bFocus)
        {
            UltraButton newButton = new UltraButton();
            newButton.ShowFocusRect = false;
            newButton.AcceptsFocus = true;
            newButton.ShowOutline = false;
            newButton.Appearance = m_normalAppearance;
            newButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007ButtonSystem;
            newButton.UseHotTracking = DefaultableBoolean.True;
            newButton.HotTrackAppearance = m_hotTrackAppearance;
            newButton.PressedAppearance = m_pressedAppearance;
            newButton.Name = "btn_" + ipSharePanel.PanelName.Replace(' ', '_');
            newButton.UseOsThemes = DefaultableBoolean.False;
            newButton.Click += new EventHandler(btn_SomeButton_Click);
            newButton.Height = 30;
            newButton.Dock = DockStyle.Top;
            newButton.Text = ipSharePanel.PanelName;
            newButton.Font = new System.Drawing.Font("Tahoma", 8);
            newButton.Tag = ipSharePanel;
            newButton.TabIndex = iTabIdx;


            // Only a focused button records itself as selected; m_strSelTab must name a button
            // before any click, because the handlers look it up by that name.
            if (bFocus)
            {
                newButton.Select();
                newButton.Focus();
                m_strSelTab = newButton.Name;
            }
            // Returns the button to the normal look once focus leaves, undoing the pressed
            // appearance set on click.
            newButton.LostFocus += new EventHandler(btn_NewButton_LostFocus);
            m_explorerBar.Controls.Add(newButton);            
        }

        private void RemoveButton(int m_iSharingIdx)
        {
            m_explorerBar.Controls.RemoveAt(m_iSharingIdx);
        }

        private void btn_NewButton_LostFocus(object sender, EventArgs e)
        {
            if (sender is UltraButton)
            {
                ((UltraButton)sender).Appearance = m_normalAppearance;
            }
        }

        /// <summary>
        /// Looks up both the selected panel and the clicked panel by button name, hides the first
        /// and shows and activates the second.
        /// </summary>
        private void btn_SomeButton_Click(object sender, EventArgs e)
        {
            if (m_bHandlingEvent)
                return;

            if (!(sender is UltraButton))
                return;

            m_bHandlingEvent = true;

            try
            {
                IJTXSharePanel ipSelSharePanel = m_explorerBar.Controls[m_strSelTab].Tag as IJTXSharePanel;

                // If the selected button's Tag is not a share panel, the click changes nothing.
                if (ipSelSharePanel == null)
                    return;                

                UltraButton newButton = (UltraButton)sender;
                newButton.Appearance = m_pressedAppearance;

                IJTXSharePanel ipShareEditPanel = m_explorerBar.Controls[newButton.Name].Tag as IJTXSharePanel;                                

                ((UserControl)ipSelSharePanel).Visible = false;
                ((UserControl)ipShareEditPanel).Visible = true;
                ipShareEditPanel.Activate();

                // Records the new selection so the next click knows which panel to hide.
                m_strSelTab = newButton.Name;


            }
            finally
            {
                // Clears the guard even after the early return above or an exception.
                m_bHandlingEvent = false;
            }            
        }

        /// <summary>
        /// Adds the panels in the order sharing, item details, package, with tab indexes 0, 1 and
        /// 2. Only the package panel starts visible and focused, so it is the first selection.
        /// </summary>
        private void InitializeList()
        {
            int pos = 0;

            //SharingControl
            SharingControl pSharingControl = new SharingControl();
            pSharingControl.Visible = false;
            pSharingControl.Dock = DockStyle.Fill;
            panel_Container.Controls.Add(pSharingControl);
            IJTXSharePanel ipSharePanel = pSharingControl;            
            AddButton(ipSharePanel, pos, false);
            // Uses the same naming rule as AddButton, so the key matches the button's Name.
            m_strShareButton = "btn_" + ipSharePanel.PanelName.Replace(' ', '_');
            pos++;
            ipSharePanel = null;

            //ItemDetailsControl
            ItemDetailsControl pItemDetailControl = new ItemDetailsControl();
            pItemDetailControl.Visible = false;
            pItemDetailControl.Dock = DockStyle.Fill;
            panel_Container.Controls.Add(pItemDetailControl);
            ipSharePanel = pItemDetailControl;            
            AddButton(ipSharePanel, pos, false);
            pos++;
            ipSharePanel = null;

            //PackageControl
            PackageControl pPackageControl = new PackageControl(m_strName);
            pPackageControl.Visible = true;
            pPackageControl.Dock = DockStyle.Fill;
            // Subscribes before the package button is added, so a change reported before
            // m_strSelTab is set is ignored by ShareTypeChanged.
            pPackageControl.OnShareTypeChanged += new PackageControl.OnShareTypeChangedHandler(ShareTypeChanged);
            panel_Container.Controls.Add(pPackageControl);
            ipSharePanel = pPackageControl;            
            AddButton(ipSharePanel, pos, true);
            pos++;
            ipSharePanel = null;

        }

        /// <summary>
        /// A hidden sharing button also takes its panel out of cmdShare_Click, which validates only
        /// visible buttons.
        /// </summary>
        private void ShareTypeChanged(bool bUpload)
        {
            if (m_strSelTab != null)
            {
                m_bUpload = bUpload;
                m_explorerBar.Controls[m_strShareButton].Visible = bUpload;
            }
        }

        private void frmSharePackage_Layout(object sender, LayoutEventArgs e)
        {
            // Right-aligns the Share button with the container on every layout pass.
            cmdShare.Left = panel_Container.Right - cmdShare.Width;

        }

        /// <summary>
        /// Stops at the first panel that fails validation. Panels checked before it have already
        /// written into m_description.
        /// </summary>
        private void cmdShare_Click(object sender, EventArgs e)
        {
            foreach (Control ctrl in this.m_explorerBar.Controls)
            {
                if (ctrl.Visible)
                {
                    IJTXSharePanel ipSharePanel = ctrl.Tag as IJTXSharePanel;
                    if (!ipSharePanel.ValidateProperties())
                    {
                        // If the invalid panel is not the one on display, switches to it as a
                        // click would, so its missing fields can be seen.
                        if (!((UserControl)ipSharePanel).Visible)
                        {
                            IJTXSharePanel ipSelSharePanel = m_explorerBar.Controls[m_strSelTab].Tag as IJTXSharePanel;
                            if (ipSelSharePanel == null)
                                return;

                            ((UserControl)ipSelSharePanel).Visible = false;
                            ((UserControl)ipSharePanel).Visible = true;
                            ipSharePanel.Activate();
                            // Rebuilds the button key from the panel name with the AddButton rule.
                            m_strSelTab = "btn_" + ipSharePanel.PanelName.Replace(' ', '_');
                        }

                        MessageBox.Show(Resources.MissingRequiredFields, Resources.SharingPanelWorkflowPackage, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }                  
                    
                    ipSharePanel.UpdateDescription(m_description);
                }
            }

            
            // For a local save, an existing file at Path needs a Yes. Answering No leaves the
            // dialog open with no result set.
            if (!m_bUpload)
            {
                if (File.Exists(m_description.Path))
                {
                    var pRes = MessageBox.Show(string.Format(Resources.FileExists, m_description.Path), Resources.ConfirmSaveAs, MessageBoxButtons.YesNo);
                    if (pRes == System.Windows.Forms.DialogResult.No)
                        return;
                }
                
            }

            // Setting DialogResult ends a modal ShowDialog. The form is hidden, not disposed, so
            // Description and IsUpload can still be read.
            DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Hide();            
        }

        /// <summary>
        /// Holds meaningful values only after Share has closed the dialog with OK.
        /// </summary>
        public PackageDescription Description
        {
            get { return m_description; }
        }

        public bool IsUpload
        {
            get { return m_bUpload; }
        }

        /// <summary>
        /// Also disposes the three shared appearances made in the constructor, which components
        /// does not track.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }

                if (m_pressedAppearance != null)
                {
                    m_pressedAppearance.Dispose();
                }

                if (m_hotTrackAppearance != null)
                {
                    m_hotTrackAppearance.Dispose();
                }

                if (m_normalAppearance != null)
                {
                    m_normalAppearance.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Sizes, positions and text come from resources keyed by control name. The Share button's
        /// hot-track and pressed appearances set here are replaced in the constructor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSharePackage));
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.m_explorerBar = new System.Windows.Forms.Panel();
            this.panel_Container = new System.Windows.Forms.Panel();
            this.cmdShare = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // m_explorerBar
            // 
            this.m_explorerBar.BackColor = System.Drawing.Color.White;
            this.m_explorerBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            resources.ApplyResources(this.m_explorerBar, "m_explorerBar");
            this.m_explorerBar.Name = "m_explorerBar";
            // 
            // panel_Container
            // 
            resources.ApplyResources(this.panel_Container, "panel_Container");
            this.panel_Container.Name = "panel_Container";
            // 
            // cmdShare
            // 
            resources.ApplyResources(this.cmdShare, "cmdShare");
            appearance4.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.WorkflowPackage16;
            appearance4.ImageHAlign = Infragistics.Win.HAlign.Left;
            resources.ApplyResources(appearance4, "appearance2");
            resources.ApplyResources(appearance4.FontData, "appearance2.FontData");
            appearance4.ForceApplyResources = "FontData|";
            this.cmdShare.Appearance = appearance4;
            this.cmdShare.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            appearance2.BackColor = System.Drawing.SystemColors.InactiveCaptionText;
            appearance2.BorderColor = System.Drawing.SystemColors.Highlight;
            resources.ApplyResources(appearance2.FontData, "appearance3.FontData");
            resources.ApplyResources(appearance2, "appearance3");
            appearance2.ForceApplyResources = "FontData|";
            this.cmdShare.HotTrackAppearance = appearance2;
            this.cmdShare.Name = "cmdShare";
            this.cmdShare.Padding = new System.Drawing.Size(1, 1);
            appearance3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance3.BorderColor = System.Drawing.SystemColors.Highlight;
            resources.ApplyResources(appearance3.FontData, "appearance4.FontData");
            resources.ApplyResources(appearance3, "appearance4");
            appearance3.ForceApplyResources = "FontData|";
            this.cmdShare.PressedAppearance = appearance3;
            this.cmdShare.ShowOutline = false;
            this.cmdShare.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.cmdShare.Click += new System.EventHandler(this.cmdShare_Click);
            // 
            // frmSharePackage
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cmdShare);
            this.Controls.Add(this.m_explorerBar);
            this.Controls.Add(this.panel_Container);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmSharePackage";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Layout += new System.Windows.Forms.LayoutEventHandler(this.frmSharePackage_Layout);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }

    #endregion
}
