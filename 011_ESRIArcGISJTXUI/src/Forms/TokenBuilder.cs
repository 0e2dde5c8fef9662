/*
 * A modal dialog for editing an expression string and inserting tokens into it. The public
 * ShowDialog overload loads the expression into the text box and binds a token manager to the
 * given database. It lists each parser that implements IJTXTokenParser2 as a category, keeping the
 * parser in the item's Tag. Choosing a category asks that parser for its tokens and tooltips, and
 * double-clicking a token pastes it into the text. OK or Cancel sets DialogResult, and only an OK
 * result copies the edited text back to the caller's string.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.DataSourcesGDB;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Shows the supplied IJTXDatabase, and the JTXTokenManager to allow the user
    /// to pick valid token expressions to enter into the supplied text.
    /// </summary>
    public class TokenBuilder : System.Windows.Forms.Form
    {
        /// <summary>
        /// Kept so that lvwTokenCats_SelectedIndexChanged can pass the same database to
        /// GetSupportedTokens2 after ShowDialog has started.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXDatabase m_pDatabase;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.TextBox txtExpression;
        private System.Windows.Forms.ListView lvwTokenCats;
        private System.Windows.Forms.ColumnHeader clmCat;
        private System.Windows.Forms.Label lblExpression;
        private System.Windows.Forms.Label lblTokenCat;
        private System.Windows.Forms.ListView lvwTokens;
        private System.Windows.Forms.ColumnHeader clmToken;

        public TokenBuilder()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Shows the supplied IJTXDatabase, and the JTXTokenManager to allow the user
        /// to pick valid token expressions to enter into the supplied text.
        /// </summary>
        /// <param name="pDB"></param>
        /// <param name="strExpression"></param>
        /// <returns></returns>
        public DialogResult ShowDialog(ESRI.ArcGIS.JTX.IJTXDatabase pDB, ref string strExpression)
        {
            // Must be set before the modal loop begins, because the category selection handler
            // reads it.
            m_pDatabase = pDB;

            // initialize the expression
            //
            txtExpression.Text = strExpression;

            // Get the token managers token categories (parsers)
            //
            IJTXTokenManager pTokenManager = new JTXTokenManagerClass();
            // The manager is bound to the database before Parsers is read.
            pTokenManager.Database = pDB;
            
            IJTXTokenParserSet pTokenParsers;
            pTokenParsers = pTokenManager.Parsers;

            for (int i = 0; i < pTokenParsers.Count; i++)
            {
                // Parsers that do not implement IJTXTokenParser2 are left out, since the selection
                // handler casts each Tag to that interface.
                IJTXTokenParser2 pIParser = pTokenParsers[i] as IJTXTokenParser2;
                if (pIParser != null)
                {
                    // The Tag holds the parser itself, so selecting a category needs no lookup.
                    lvwTokenCats.Items.Add(pIParser.Caption).Tag = pIParser;
                }
            }

            // Blocks until cmdOK_Click or cmdCancel_Click sets DialogResult, or the window is
            // closed.
            this.ShowDialog();

            // Any result other than OK leaves the caller's string unchanged.
            if (this.DialogResult == System.Windows.Forms.DialogResult.OK)
                strExpression = txtExpression.Text;

            return this.DialogResult;
        }

        private void lvwTokenCats_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // populate the token list view with the tokens supported by the selected parser
            lvwTokens.Items.Clear();
            // SelectedIndexChanged also fires when an item is deselected; in that case the token
            // list stays empty.
            if (this.lvwTokenCats.SelectedItems.Count == 0)
                return;

            string[] keywords;
            string[] tooltips;
            ((IJTXTokenParser2)lvwTokenCats.SelectedItems[0].Tag).GetSupportedTokens2(m_pDatabase, out keywords, out tooltips);
            // The tooltip array may be shorter than the keyword array. For example, with 3
            // keywords and 2 tooltips, the third token gets no tooltip.
            for (int i = 0; i < keywords.Length; i++)
            {
                var item = lvwTokens.Items.Add(keywords[i]);
                if (i < tooltips.Length)
                    item.ToolTipText = tooltips[i];
            }
        }

        private void cmdOK_Click(object sender, System.EventArgs e)
        {
            // Setting DialogResult ends the modal ShowDialog call. AcceptButton routes Enter here
            // as well.
            DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Hide();
        }

        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Hide();
        }

        private void lvwTokens_SelectedIndexChanged(object sender, System.EventArgs e)
        {
        }

        private void lvwTokens_DoubleClick(object sender, System.EventArgs e)
        {
            if (this.lvwTokens.SelectedItems.Count == 0)
                return;

            // Paste replaces any selected text in the box, or inserts at the caret.
            txtExpression.Paste(this.lvwTokens.SelectedItems[0].Text);
        }

        private void UndoKeyPress(object sender, KeyEventArgs e)
        {
            // Wired to the form and both list views, so Ctrl+Z undoes the text box edit while
            // focus is on a list.
            if (e.KeyCode == Keys.Z && e.Control == true)
                txtExpression.Undo();
        }

        #region Windows Form Designer generated code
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
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TokenBuilder));
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.txtExpression = new System.Windows.Forms.TextBox();
            this.lvwTokenCats = new System.Windows.Forms.ListView();
            this.clmCat = new System.Windows.Forms.ColumnHeader();
            this.lblExpression = new System.Windows.Forms.Label();
            this.lblTokenCat = new System.Windows.Forms.Label();
            this.lvwTokens = new System.Windows.Forms.ListView();
            this.clmToken = new System.Windows.Forms.ColumnHeader();
            this.SuspendLayout();
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.UseVisualStyleBackColor = true;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // txtExpression
            // 
            resources.ApplyResources(this.txtExpression, "txtExpression");
            this.txtExpression.Name = "txtExpression";
            // 
            // lvwTokenCats
            // 
            resources.ApplyResources(this.lvwTokenCats, "lvwTokenCats");
            this.lvwTokenCats.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.clmCat});
            this.lvwTokenCats.MultiSelect = false;
            this.lvwTokenCats.Name = "lvwTokenCats";
            this.lvwTokenCats.UseCompatibleStateImageBehavior = false;
            this.lvwTokenCats.View = System.Windows.Forms.View.List;
            this.lvwTokenCats.SelectedIndexChanged += new System.EventHandler(this.lvwTokenCats_SelectedIndexChanged);
            this.lvwTokenCats.KeyDown += new System.Windows.Forms.KeyEventHandler(UndoKeyPress);
            // 
            // clmCat
            // 
            resources.ApplyResources(this.clmCat, "clmCat");
            // 
            // lblExpression
            // 
            resources.ApplyResources(this.lblExpression, "lblExpression");
            this.lblExpression.Name = "lblExpression";
            // 
            // lblTokenCat
            // 
            resources.ApplyResources(this.lblTokenCat, "lblTokenCat");
            this.lblTokenCat.Name = "lblTokenCat";
            // 
            // lvwTokens
            // 
            resources.ApplyResources(this.lvwTokens, "lvwTokens");
            this.lvwTokens.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.clmToken});
            this.lvwTokens.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None;
            this.lvwTokens.MultiSelect = false;
            this.lvwTokens.Name = "lvwTokens";
            this.lvwTokens.ShowItemToolTips = true;
            this.lvwTokens.UseCompatibleStateImageBehavior = false;
            this.lvwTokens.View = System.Windows.Forms.View.Details;
            this.lvwTokens.SelectedIndexChanged += new System.EventHandler(this.lvwTokens_SelectedIndexChanged);
            this.lvwTokens.DoubleClick += new System.EventHandler(this.lvwTokens_DoubleClick);
            this.lvwTokens.KeyDown += new System.Windows.Forms.KeyEventHandler(UndoKeyPress);
            // 
            // clmToken
            // 
            resources.ApplyResources(this.clmToken, "clmToken");
            // 
            // TokenBuilder
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.Controls.Add(this.lvwTokens);
            this.Controls.Add(this.lblTokenCat);
            this.Controls.Add(this.lblExpression);
            this.Controls.Add(this.lvwTokenCats);
            this.Controls.Add(this.txtExpression);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOK);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "TokenBuilder";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(UndoKeyPress);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
