/*
 * Dialog for creating or editing an activity type's name, description and message. AddActivityType
 * shows it for a new type, which is created only on the first save. EditActivityType loads an
 * existing type and locks its name. OK and Apply both go through ApplyChanges, which validates the
 * name, writes the three fields and calls Store, reporting any failure in a message box. When the
 * form closes, a newly created type that was never stored is released, and the message box offers
 * a token builder through Ctrl+Space or an icon beside it.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.JTXShared;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Summary description for frmActivityType.
	/// </summary>
	internal class frmActivityType : System.Windows.Forms.Form
	{
		#region "Private members"

		private string m_strName;
		private string m_strDescription;
		private string m_strMessage;
		
		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage tbpProfile;
		private System.Windows.Forms.TextBox txtDescription;
		private System.Windows.Forms.Label lblDesc;
		private System.Windows.Forms.TextBox txtName;
		private System.Windows.Forms.Label lblName;
		private System.Windows.Forms.Button cmdApply;
		private System.Windows.Forms.Button cmdCancel;
		private System.Windows.Forms.Button cmdOK;
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// The type being edited, or for a new type null until the first save creates it. It is
		/// held as the config interface so the setters and Store are available.
		/// </summary>
		private IJTXActivityTypeConfig m_pActivityType;

		#endregion

		private Label lblMessage;
		private TextBox txtMessage;
		/// <summary>
		/// In edit mode ApplyChanges never creates a type and the closing handler never releases
		/// one.
		/// </summary>
		private bool m_bEdit;
        private IJTXConfigurationEdit m_pConfigEdit;
	    private IJTXDatabase m_pDatabase;
        private PictureBox picTokens;
        private ToolTip toolTip1;

        /// <summary>
        /// Starts true, so closing without any save attempt releases nothing. ApplyChanges sets it
        /// false only when it is about to create a type, and back to true after Store succeeds.
        /// </summary>
        private bool m_bStoredSuccessfully = true;

		public frmActivityType(IJTXDatabase database)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

            picTokens.Image = Resources.TokenBuilder;

		    // The cast throws if the configuration manager does not implement
		    // IJTXConfigurationEdit.
		    m_pConfigEdit = (IJTXConfigurationEdit)database.ConfigurationManager;

		    m_pDatabase = database;
		}

		#region Protected and Public Methods
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmActivityType));
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tbpProfile = new System.Windows.Forms.TabPage();
            this.picTokens = new System.Windows.Forms.PictureBox();
            this.txtMessage = new System.Windows.Forms.TextBox();
            this.lblMessage = new System.Windows.Forms.Label();
            this.txtDescription = new System.Windows.Forms.TextBox();
            this.lblDesc = new System.Windows.Forms.Label();
            this.txtName = new System.Windows.Forms.TextBox();
            this.lblName = new System.Windows.Forms.Label();
            this.cmdApply = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.tabControl1.SuspendLayout();
            this.tbpProfile.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).BeginInit();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tbpProfile);
            resources.ApplyResources(this.tabControl1, "tabControl1");
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            // 
            // tbpProfile
            // 
            this.tbpProfile.Controls.Add(this.picTokens);
            this.tbpProfile.Controls.Add(this.txtMessage);
            this.tbpProfile.Controls.Add(this.lblMessage);
            this.tbpProfile.Controls.Add(this.txtDescription);
            this.tbpProfile.Controls.Add(this.lblDesc);
            this.tbpProfile.Controls.Add(this.txtName);
            this.tbpProfile.Controls.Add(this.lblName);
            resources.ApplyResources(this.tbpProfile, "tbpProfile");
            this.tbpProfile.Name = "tbpProfile";
            // 
            // picTokens
            // 
            resources.ApplyResources(this.picTokens, "picTokens");
            this.picTokens.Name = "picTokens";
            this.picTokens.TabStop = false;
            this.toolTip1.SetToolTip(this.picTokens, resources.GetString("picTokens.ToolTip"));
            this.picTokens.Click += new System.EventHandler(this.picTokens_Click);
            // 
            // txtMessage
            // 
            resources.ApplyResources(this.txtMessage, "txtMessage");
            this.txtMessage.Name = "txtMessage";
            this.txtMessage.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.txtMessage.Leave += new System.EventHandler(this.HidePic);
            this.txtMessage.Enter += new System.EventHandler(this.ShowPicBeside);
            // 
            // lblMessage
            // 
            this.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.lblMessage, "lblMessage");
            this.lblMessage.Name = "lblMessage";
            // 
            // txtDescription
            // 
            resources.ApplyResources(this.txtDescription, "txtDescription");
            this.txtDescription.Name = "txtDescription";
            // 
            // lblDesc
            // 
            this.lblDesc.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.lblDesc, "lblDesc");
            this.lblDesc.Name = "lblDesc";
            // 
            // txtName
            // 
            resources.ApplyResources(this.txtName, "txtName");
            this.txtName.Name = "txtName";
            // 
            // lblName
            // 
            this.lblName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.lblName, "lblName");
            this.lblName.Name = "lblName";
            // 
            // cmdApply
            // 
            resources.ApplyResources(this.cmdApply, "cmdApply");
            this.cmdApply.Name = "cmdApply";
            this.cmdApply.Click += new System.EventHandler(this.cmdApply_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // frmActivityType
            // 
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.cmdCancel;
            this.ControlBox = false;
            this.Controls.Add(this.cmdApply);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.tabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmActivityType";
            this.ShowInTaskbar = false;
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmActivityType_Closing);
            this.tabControl1.ResumeLayout(false);
            this.tbpProfile.ResumeLayout(false);
            this.tbpProfile.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion

	    public IJTXActivityType ActivityType
		{
			get
			{
				return m_pActivityType;
			}
			set
			{
                // The hard cast throws if the value does not implement IJTXActivityTypeConfig.
                m_pActivityType = (IJTXActivityTypeConfig)value;
			}
		}

		public IJTXActivityType AddActivityType()
		{
			m_bEdit = false;
			this.txtName.Select();
			this.ShowDialog();

			// Null if nothing was created, or if the closing handler released an unsaved new type.
			// A type stored by Apply is returned even if the user then cancels.
			return m_pActivityType;
		}

		public void EditActivityType()
		{
		    // ActivityType must be set first; without it the dialog is not shown.
		    if (m_pActivityType == null)
				return;

			m_bEdit = true;
			this.txtDescription.Select();

			this.txtName.Text = m_pActivityType.Name;
			this.txtDescription.Text = m_pActivityType.Description;
			this.txtMessage.Text = m_pActivityType.Message;
			// The name is fixed while editing, so only the description and message can change.
			this.txtName.Enabled = false;

			this.ShowDialog();
		}

		#endregion

		#region Private Methods

		private void cmdOK_Click(object sender, System.EventArgs e)
		{
			// Save the information and close the dialog
			bool bResult = ApplyChanges();
			if (bResult)
			{
				this.DialogResult = DialogResult.OK;
				this.Hide();
			}
		}

		private bool ApplyChanges()
		{
			// The trimmed name is written back into the box, so a name of only spaces counts as
			// empty.
			txtName.Text = txtName.Text.Trim();
			if (txtName.Text == "")
			{
				MessageBox.Show(Resources.SpecifyName);
				return false;
			}

			if (m_pActivityType == null)
				m_bStoredSuccessfully = false;
			try
			{
				// A type created by an earlier failed attempt is reused here rather than created
				// again.
				if (!m_bEdit && m_pActivityType == null)
				{
                    m_pActivityType = (IJTXActivityTypeConfig)m_pConfigEdit.CreateActivityType();
				}

				m_pActivityType.Name = txtName.Text;
				m_pActivityType.Description = txtDescription.Text;
				m_pActivityType.Message = txtMessage.Text;
				m_pActivityType.Store();

				// Locking the name after the first successful Store means Apply followed by OK
				// updates the same record.
				txtName.Enabled = false;
			}
			catch (System.Runtime.InteropServices.COMException comExc)
			{
				if (comExc.ErrorCode == -2147216083) //INCLUDE_TOKENS_UNDEFINED 
				{
					MessageBox.Show(Resources.InvalidColumn, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				else
				{
					// Any other COM error is shown with its own message.
					MessageBox.Show(comExc.Message);
				}
				return false;
			}
			catch (Exception exc)
			{
				MessageBox.Show(exc.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return false;
			}
			m_bStoredSuccessfully = true;

			return true;
		}

		private void cmdApply_Click(object sender, System.EventArgs e)
		{
			// The result is ignored because the dialog stays open either way and errors were
			// already shown.
			ApplyChanges();
		}

		private void cmdCancel_Click(object sender, System.EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Hide();
		}

		private void frmActivityType_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (m_bStoredSuccessfully == false)
			{
				// Only a type this dialog created is released; a type handed in for editing stays
				// with its caller.
				if (m_pActivityType != null && m_bEdit == false)
				{
					System.Runtime.InteropServices.Marshal.ReleaseComObject(m_pActivityType);
					m_pActivityType = null;
				}
			}
		}

		private void OnKeyDown(object sender, KeyEventArgs e)
		{
			// Ctrl+Space opens the token builder for the focused box, and suppressing the key
			// press keeps a space from being typed.
			if (e.KeyCode == Keys.Space && e.Control)
			{
				TextBox textBox = sender as TextBox;

                TokenBuilderPopup tokenBuilderPopup = new TokenBuilderPopup(m_pDatabase, textBox);
                ControlPopupWrapper popup = new ControlPopupWrapper(tokenBuilderPopup);
				popup.Show(textBox);

				e.SuppressKeyPress = true;
			}
		}

		private void picTokens_Click(object sender, EventArgs e)
		{
			// ShowPicBeside sets Tag to the box that last received focus.
			if (picTokens.Tag != null && picTokens.Tag is TextBox)
			{
				TextBox textBox = picTokens.Tag as TextBox;

                TokenBuilderPopup popup = new TokenBuilderPopup(m_pDatabase, textBox);
			    ControlPopupWrapper wrapper = new ControlPopupWrapper(popup);
				wrapper.Show(textBox);
			}
		}

		private void ShowPicBeside(object sender, EventArgs e)
		{
			TextBox text = sender as TextBox;

			if (text != null)
			{
				picTokens.Visible = true;
				// Places the icon left of the box, minus the box's left margin. For example, box
				// Left 120, margin 3 and icon width 16 give an icon Left of 101.
				picTokens.Left = text.Left - text.Margin.Left - picTokens.Width;
				picTokens.Top = text.Top;

				picTokens.Tag = text;
			}
		}

		private void HidePic(object sender, EventArgs e)
		{
			picTokens.Visible = false;
		}

		#endregion
	}
}
