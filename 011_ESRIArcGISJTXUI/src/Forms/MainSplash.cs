using System;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{

	public class MainSplash : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Panel panel_backpanel;
		private System.Windows.Forms.PictureBox pictureBox_splashImage;
		private System.Windows.Forms.Label label_subcaption;
		private System.Windows.Forms.Label label_caption;
		private System.Windows.Forms.Label label_release;
		private System.Windows.Forms.Label label_productVersion;
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Progress range and value. All start at 0 and are read only when the panel repaints.
		/// </summary>
		private double m_dMax;
		private double m_dMin;
		private double m_dValue;
		private System.Windows.Forms.Timer timerRefresh;
		private System.Windows.Forms.Label lblCopyright;
		/// <summary>
		/// Gates the separator line in the panel paint; SetCaption clears it.
		/// </summary>
		private bool m_bDrawLine;

		public MainSplash()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

            // GetCallingAssembly gives the assembly of the code that called this constructor, so
            // that assembly's version supplies the build. For example, version 10.1.2500.0 yields
            // "Build: 2500".
            System.Reflection.Assembly assembly = System.Reflection.Assembly.GetCallingAssembly();
            int build = assembly.GetName().Version.Build;

            string sBuild = "Build: " + build.ToString();
            label_productVersion.Text = string.Format(Properties.Resources.Version, sBuild);
		}

		#region Component Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainSplash));
            this.panel_backpanel = new System.Windows.Forms.Panel();
            this.lblCopyright = new System.Windows.Forms.Label();
            this.label_productVersion = new System.Windows.Forms.Label();
            this.label_release = new System.Windows.Forms.Label();
            this.label_subcaption = new System.Windows.Forms.Label();
            this.label_caption = new System.Windows.Forms.Label();
            this.pictureBox_splashImage = new System.Windows.Forms.PictureBox();
            this.timerRefresh = new System.Windows.Forms.Timer(this.components);
            this.panel_backpanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_splashImage)).BeginInit();
            this.SuspendLayout();
            // 
            // panel_backpanel
            // 
            resources.ApplyResources(this.panel_backpanel, "panel_backpanel");
            this.panel_backpanel.BackColor = System.Drawing.Color.White;
            this.panel_backpanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel_backpanel.Controls.Add(this.lblCopyright);
            this.panel_backpanel.Controls.Add(this.label_productVersion);
            this.panel_backpanel.Controls.Add(this.label_release);
            this.panel_backpanel.Controls.Add(this.label_subcaption);
            this.panel_backpanel.Controls.Add(this.label_caption);
            this.panel_backpanel.Controls.Add(this.pictureBox_splashImage);
            this.panel_backpanel.Name = "panel_backpanel";
            this.panel_backpanel.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
            // 
            // lblCopyright
            // 
            resources.ApplyResources(this.lblCopyright, "lblCopyright");
            this.lblCopyright.BackColor = System.Drawing.Color.Transparent;
            this.lblCopyright.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblCopyright.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(185)))), ((int)(((byte)(224)))), ((int)(((byte)(247)))));
            this.lblCopyright.Name = "lblCopyright";
            // 
            // label_productVersion
            // 
            this.label_productVersion.BackColor = System.Drawing.Color.Transparent;
            this.label_productVersion.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_productVersion.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(153)))), ((int)(((byte)(153)))));
            resources.ApplyResources(this.label_productVersion, "label_productVersion");
            this.label_productVersion.Name = "label_productVersion";
            // 
            // label_release
            // 
            this.label_release.BackColor = System.Drawing.Color.Transparent;
            this.label_release.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.label_release, "label_release");
            this.label_release.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(153)))), ((int)(((byte)(153)))));
            this.label_release.Name = "label_release";
            // 
            // label_subcaption
            // 
            this.label_subcaption.BackColor = System.Drawing.Color.Transparent;
            this.label_subcaption.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.label_subcaption, "label_subcaption");
            this.label_subcaption.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(153)))), ((int)(((byte)(153)))));
            this.label_subcaption.Name = "label_subcaption";
            // 
            // label_caption
            // 
            this.label_caption.BackColor = System.Drawing.Color.Transparent;
            this.label_caption.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_caption.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(153)))), ((int)(((byte)(153)))), ((int)(((byte)(153)))));
            resources.ApplyResources(this.label_caption, "label_caption");
            this.label_caption.Name = "label_caption";
            // 
            // pictureBox_splashImage
            // 
            resources.ApplyResources(this.pictureBox_splashImage, "pictureBox_splashImage");
            this.pictureBox_splashImage.Name = "pictureBox_splashImage";
            this.pictureBox_splashImage.TabStop = false;
            this.pictureBox_splashImage.Paint += new System.Windows.Forms.PaintEventHandler(this.pictureBox_splashImage_Paint);
            // 
            // timerRefresh
            // 
            this.timerRefresh.Interval = 500;
            this.timerRefresh.Tick += new System.EventHandler(this.timerRefresh_Tick);
            // 
            // MainSplash
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.SystemColors.Window;
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.panel_backpanel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "MainSplash";
            this.ShowInTaskbar = false;
            this.panel_backpanel.ResumeLayout(false);
            this.panel_backpanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox_splashImage)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
		#endregion

		public void SetBitmap(System.Drawing.Bitmap pBitmap)
		{
			pictureBox_splashImage.Image = pBitmap;
		}

		public void SetCaption(string Caption)
		{
			label_subcaption.Text = Caption;
			m_bDrawLine = false;
		}

		private void panel1_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			int width = panel_backpanel.Width;
			int height = panel_backpanel.Height;
			// The layout numbers below are in a 480x304 frame. For example, a 960x608 panel gives
			// scale 2 and a bar at (78, 500) sized 786x50.
			double scaleX = ((double)width) / 480;
			double scaleY = ((double)height) / 304;
			int barLeft = (int) (39 * scaleX);
			int barTop = (int) (250 * scaleY);
			int barWidth = (int) (393 * scaleX);
			int barHeight = (int) (25 * scaleY);
			Rectangle  rectangle = new Rectangle(barLeft, barTop, barWidth, barHeight);
			Pen pen = new Pen(Color.Black);
			e.Graphics.DrawRectangle(pen, rectangle);
             
			if (m_bDrawLine)
			{
				e.Graphics.DrawLine(pen, new Point((int) (18 * scaleX), (int) (95 * scaleY)), new Point((int) (218 * scaleX), (int) (95 * scaleY)));
			}
            
			// The fraction is value / (max - min), with no offset by min. For example, min 0, max
			// 10, value 5 and barWidth 393 give 0.5 * 392 = 196 pixels. The -1 here and the +1
			// offsets keep the fill inside the outline.
			int fillWidth = (int) (((m_dValue / ((m_dMax - m_dMin))) * ((barWidth - 1))));

			// A zero or negative width draws nothing, leaving an empty outline.
			if (fillWidth > 0)
			{
				Rectangle rect = new Rectangle(barLeft + 1, barTop + 1, fillWidth, barHeight - 1);
				System.Drawing.Drawing2D.LinearGradientBrush brush = new System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.FromArgb(50, 50, 200), Color.FromArgb(150, 150, 255), System.Drawing.Drawing2D.LinearGradientMode.Horizontal);
				e.Graphics.FillRectangle(brush, rect);
			}
		}

		/// <summary>
		/// Draws a label's text onto the given Graphics according to its alignment. TopLeft uses
		/// the label's bounds, and TopCenter centres a measured box on the form's width at the
		/// label's top. TopRight or BottomRight anchors a measured box to the label's right edge
		/// and its top or bottom. Any other alignment draws nothing.
		/// </summary>
		private void DrawLabel (System.Windows.Forms.Label label, System.Drawing.Graphics grx )
		{
			if (label.TextAlign == System.Drawing.ContentAlignment.TopLeft)
			{
				grx.DrawString(label.Text, label.Font, new SolidBrush(label.ForeColor), label.Bounds);
			}
			else if (label.TextAlign == System.Drawing.ContentAlignment.TopCenter)
			{
				System.Drawing.SizeF size;
				size = grx.MeasureString(label.Text, label.Font);
				int left = this.Width/2 - (int)size.Width /2;
				Rectangle rect = new Rectangle(left, label.Top,(int)size.Width,label.Height);
				grx.DrawString(label.Text, label.Font, new SolidBrush(label.ForeColor), rect);
			}
			else if (label.TextAlign == System.Drawing.ContentAlignment.TopRight || label.TextAlign == System.Drawing.ContentAlignment.BottomRight)
			{
				System.Drawing.SizeF size;
				size = grx.MeasureString(label.Text, label.Font);
				// Ceiling rounds the measured float size up, so the rectangle is never smaller
				// than the measured text.
				int width = (int)(System.Math.Ceiling(size.Width));
				int height = (int)(System.Math.Ceiling(size.Height));
				int x = label.Right - width;
				int y;
				if (label.TextAlign == System.Drawing.ContentAlignment.BottomRight)
				{
					y = label.Bottom - height;
				}
				else
				{
					y = label.Top;
				}

				Rectangle rect = new Rectangle(x, y, width, height);
				grx.DrawString(label.Text, label.Font, new SolidBrush(label.ForeColor), rect);
			}
		}

		private void pictureBox_splashImage_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			DrawLabel(label_caption, e.Graphics);
			DrawLabel(lblCopyright, e.Graphics);
		}

		public string ProgressCaption
		{
			get
			{
				return label_caption.Text;
			}
			set
			{
				label_caption.Text = value;
			}
		}

		public double ProgressMax
		{
			get
			{
				return m_dMax;
			}
			set
			{
				m_dMax = value;
			}
		}

		public double ProgressMin
		{
			get
			{
				return m_dMin;
			}
			set
			{
				m_dMin = value;
			}
		}

		/// <summary>
		/// Stored only; the bar shows the new value at the next paint.
		/// </summary>
		public double ProgressValue
		{
			get
			{
				return m_dValue;
			}
			set
			{
				m_dValue = value;
			}
		}

        private void timerRefresh_Tick(object sender, System.EventArgs e)
        {
            // Refresh invalidates and repaints at once, redrawing the progress bar with the
            // current value.
            this.Refresh();
        }
    }
}
