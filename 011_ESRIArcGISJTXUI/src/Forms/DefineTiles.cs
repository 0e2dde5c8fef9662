/*
 * A modal dialog that asks how an area should be cut into tiles, either as a count of columns and
 * rows or as a tile width and height. The two radio buttons pick the mode. Each radio change or
 * text edit calls CheckControlsEnabledState, which keeps the matching pair of boxes and the OK
 * button in step with that mode. Pressing OK runs IsInputValid and closes with DialogResult.OK
 * only when it passes. The caller then reads the mode and numbers through GetResults.
 */
namespace ESRI.ArcGIS.JTXUI.Forms
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using ESRI.ArcGIS.JTXUI.Properties;

    public class DefineTiles : Form
    {
        private IContainer components;
        private GroupBox groupBox1;
        private Button button_cancel;
        private RadioButton radioButton_byTileSize;
        private RadioButton radioButton_byTileNumber;
        private Button button_okay;
        private Label label2;
        private Label label1;
        private TextBox textBox_columns;
        private TextBox textBox_rows;
        private Label label4;
        private Label label3;
        private TextBox textBox_height;
        private TextBox textBox_width;

        public DefineTiles()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Reads straight from the controls, so it gives meaningful values after the dialog has
        /// closed with OK. In Number mode columns go to xvalue and rows to yvalue; in Size mode
        /// width goes to xvalue and height to yvalue.
        /// </summary>
        public void GetResults(out DefineTileMethod defineMethod, out double xvalue, out double yvalue)
        {
            try
            {
                if (this.radioButton_byTileNumber.Checked)
                {
                    defineMethod = DefineTileMethod.Number;
                    xvalue = double.Parse(this.textBox_columns.Text);
                    yvalue = double.Parse(this.textBox_rows.Text);
                }
                else
                {
                    defineMethod = DefineTileMethod.Size;
                    xvalue = double.Parse(this.textBox_width.Text);
                    yvalue = double.Parse(this.textBox_height.Text);
                }
            }
            catch (Exception)
            {
                // Any parse failure, such as empty or non-numeric text after Cancel, reports Size
                // with both values at -1, whichever mode was chosen. Callers can therefore test
                // for a negative value.
                defineMethod = DefineTileMethod.Size;
                xvalue = -1.0;
                yvalue = -1.0;
            }
        }

        /// <summary>
        /// Only the two boxes of the checked mode are editable, and OK is enabled only when both of
        /// those boxes hold some text.
        /// </summary>
        private void CheckControlsEnabledState()
        {
            this.textBox_rows.Enabled = this.radioButton_byTileNumber.Checked;
            this.textBox_columns.Enabled = this.radioButton_byTileNumber.Checked;
            this.textBox_width.Enabled = this.radioButton_byTileSize.Checked;
            this.textBox_height.Enabled = this.radioButton_byTileSize.Checked;
            if (this.radioButton_byTileNumber.Checked)
            {
                // Only emptiness is checked here. For example, "2.5" in rows enables OK, and
                // IsInputValid rejects it later on click.
                this.button_okay.Enabled = !string.IsNullOrEmpty(this.textBox_rows.Text) && !string.IsNullOrEmpty(this.textBox_columns.Text);
            }
            else
            {
                this.button_okay.Enabled = !string.IsNullOrEmpty(this.textBox_width.Text) && !string.IsNullOrEmpty(this.textBox_height.Text);
            }
        }

        /// <summary>
        /// Stops at the first bad field and shows one message that names it, checking rows before
        /// columns and width before height. Number mode needs whole numbers (int.TryParse), while
        /// Size mode accepts any double, so "12.5" passes as a width but fails as a row count.
        /// </summary>
        private bool IsInputValid()
        {
            if (this.radioButton_byTileNumber.Checked)
            {
                if (!int.TryParse(this.textBox_rows.Text, out _))
                {
                    MessageBox.Show(this, string.Format(Resources.IntegerValidation, Resources.RowsField), Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return false;
                }
                if (!int.TryParse(this.textBox_columns.Text, out _))
                {
                    MessageBox.Show(this, string.Format(Resources.IntegerValidation, Resources.ColumnsField), Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return false;
                }
                return true;
            }
            if (!double.TryParse(this.textBox_width.Text, out _))
            {
                MessageBox.Show(this, string.Format(Resources.DoubleValidation, Resources.WidthField), Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
            if (!double.TryParse(this.textBox_height.Text, out _))
            {
                MessageBox.Show(this, string.Format(Resources.DoubleValidation, Resources.HeightField), Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
            return true;
        }

        private void button_okay_Click(object sender, EventArgs e)
        {
            // When the input is rejected, the dialog stays open with the values intact so the user
            // can correct them.
            if (this.IsInputValid())
            {
                base.DialogResult = DialogResult.OK;
                base.Close();
            }
        }

        private void button_cancel_Click(object sender, EventArgs e)
        {
            base.DialogResult = DialogResult.Cancel;
            base.Close();
        }

        private void radioButton_byTileNumber_CheckedChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        private void radioButton_byTileSize_CheckedChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        private void textBox_rows_TextChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        private void textBox_columns_TextChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        private void textBox_width_TextChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        private void textBox_height_TextChanged(object sender, EventArgs e)
        {
            this.CheckControlsEnabledState();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the controls, applies localized layout from resources and wires every handler.
        /// Number mode starts checked, so it is the default mode.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager manager = new ComponentResourceManager(typeof(DefineTiles));
            this.groupBox1 = new GroupBox();
            this.label4 = new Label();
            this.label2 = new Label();
            this.label3 = new Label();
            this.label1 = new Label();
            this.textBox_height = new TextBox();
            this.textBox_width = new TextBox();
            this.textBox_columns = new TextBox();
            this.textBox_rows = new TextBox();
            this.radioButton_byTileSize = new RadioButton();
            this.radioButton_byTileNumber = new RadioButton();
            this.button_cancel = new Button();
            this.button_okay = new Button();
            this.groupBox1.SuspendLayout();
            base.SuspendLayout();
            manager.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.textBox_height);
            this.groupBox1.Controls.Add(this.textBox_width);
            this.groupBox1.Controls.Add(this.textBox_columns);
            this.groupBox1.Controls.Add(this.textBox_rows);
            this.groupBox1.Controls.Add(this.radioButton_byTileSize);
            this.groupBox1.Controls.Add(this.radioButton_byTileNumber);
            this.groupBox1.FlatStyle = FlatStyle.System;
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            this.label4.FlatStyle = FlatStyle.System;
            manager.ApplyResources(this.label4, "label4");
            this.label4.Name = "label4";
            this.label2.FlatStyle = FlatStyle.System;
            manager.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            this.label3.FlatStyle = FlatStyle.System;
            manager.ApplyResources(this.label3, "label3");
            this.label3.Name = "label3";
            this.label1.FlatStyle = FlatStyle.System;
            manager.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            manager.ApplyResources(this.textBox_height, "textBox_height");
            this.textBox_height.Name = "textBox_height";
            this.textBox_height.TextChanged += new EventHandler(this.textBox_height_TextChanged);
            manager.ApplyResources(this.textBox_width, "textBox_width");
            this.textBox_width.Name = "textBox_width";
            this.textBox_width.TextChanged += new EventHandler(this.textBox_width_TextChanged);
            manager.ApplyResources(this.textBox_columns, "textBox_columns");
            this.textBox_columns.Name = "textBox_columns";
            this.textBox_columns.TextChanged += new EventHandler(this.textBox_columns_TextChanged);
            manager.ApplyResources(this.textBox_rows, "textBox_rows");
            this.textBox_rows.Name = "textBox_rows";
            this.textBox_rows.TextChanged += new EventHandler(this.textBox_rows_TextChanged);
            manager.ApplyResources(this.radioButton_byTileSize, "radioButton_byTileSize");
            this.radioButton_byTileSize.Name = "radioButton_byTileSize";
            this.radioButton_byTileSize.UseVisualStyleBackColor = true;
            this.radioButton_byTileSize.CheckedChanged += new EventHandler(this.radioButton_byTileSize_CheckedChanged);
            manager.ApplyResources(this.radioButton_byTileNumber, "radioButton_byTileNumber");
            this.radioButton_byTileNumber.Checked = true;
            this.radioButton_byTileNumber.Name = "radioButton_byTileNumber";
            this.radioButton_byTileNumber.TabStop = true;
            this.radioButton_byTileNumber.UseVisualStyleBackColor = true;
            this.radioButton_byTileNumber.CheckedChanged += new EventHandler(this.radioButton_byTileNumber_CheckedChanged);
            manager.ApplyResources(this.button_cancel, "button_cancel");
            this.button_cancel.DialogResult = DialogResult.Cancel;
            this.button_cancel.Name = "button_cancel";
            this.button_cancel.UseVisualStyleBackColor = true;
            this.button_cancel.Click += new EventHandler(this.button_cancel_Click);
            manager.ApplyResources(this.button_okay, "button_okay");
            this.button_okay.Name = "button_okay";
            this.button_okay.UseVisualStyleBackColor = true;
            this.button_okay.Click += new EventHandler(this.button_okay_Click);
            base.AcceptButton = this.button_okay;
            manager.ApplyResources(this, "$this");
            base.AutoScaleMode = AutoScaleMode.Font;
            base.CancelButton = this.button_cancel;
            base.ControlBox = false;
            base.Controls.Add(this.button_okay);
            base.Controls.Add(this.button_cancel);
            base.Controls.Add(this.groupBox1);
            base.FormBorderStyle = FormBorderStyle.FixedDialog;
            base.MaximizeBox = false;
            base.MinimizeBox = false;
            base.Name = "DefineTiles";
            base.ShowIcon = false;
            base.ShowInTaskbar = false;
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            base.ResumeLayout(false);
        }

        /// <summary>
        /// Tells GetResults' caller how to read xvalue and yvalue: counts of columns and rows for
        /// Number, tile width and height for Size.
        /// </summary>
        public enum DefineTileMethod
        {
            Number,
            Size
        }
    }
}
