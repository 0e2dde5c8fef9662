using System;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Lays out the small dialogs: label and control rows from the top, OK and Cancel at the bottom.
	/// </summary>
	internal static class DialogLayout
	{
		public const int Width = 420;

		/// <summary>
		/// Starts a fixed dialog with the title.
		/// </summary>
		public static void Begin(Form form, string title)
		{
			form.Text = title;
			form.FormBorderStyle = FormBorderStyle.FixedDialog;
			form.StartPosition = FormStartPosition.CenterParent;
			form.MaximizeBox = form.MinimizeBox = form.ShowInTaskbar = false;
			form.ClientSize = new Size(Width, 10);
		}

		/// <summary>
		/// Adds a label above the control, below what the form already holds.
		/// </summary>
		public static T Row<T>(Form form, string label, T control, int height = 23) where T : Control
		{
			int y = form.ClientSize.Height;
			if (!string.IsNullOrEmpty(label))
			{
				form.Controls.Add(new Label { Text = label, Location = new Point(10, y), AutoSize = true });
				y += 18;
			}
			control.Location = new Point(10, y);
			control.Size = new Size(Width - 20, height);
			form.Controls.Add(control);
			form.ClientSize = new Size(Width, y + height + 8);
			return control;
		}

		/// <summary>
		/// Adds OK and Cancel; OK closes the dialog when accept returns true.
		/// </summary>
		public static void Buttons(Form form, Func<bool> accept)
		{
			int y = form.ClientSize.Height + 4;
			Button ok = new Button { Text = Properties.Resources.OK, Location = new Point(Width - 170, y), Size = new Size(75, 25) };
			Button cancel = new Button { Text = Properties.Resources.Cancel, Location = new Point(Width - 85, y), Size = new Size(75, 25), DialogResult = DialogResult.Cancel };
			ok.Click += (s, e) =>
			{
				try
				{
					if (accept == null || accept())
						form.DialogResult = DialogResult.OK;
				}
				catch (Exception ex)
				{
					MessageBox.Show(form, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			};
			form.Controls.Add(ok);
			form.Controls.Add(cancel);
			form.AcceptButton = ok;
			form.CancelButton = cancel;
			form.ClientSize = new Size(Width, y + 35);
		}
	}
}
