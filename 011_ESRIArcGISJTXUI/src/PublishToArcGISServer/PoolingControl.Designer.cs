namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
	partial class PoolingControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		#region Component Designer generated code

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PoolingControl));
			this.lblPooling = new System.Windows.Forms.Label();
			this.labelInstances = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.labelMin = new System.Windows.Forms.Label();
			this.labelMax = new System.Windows.Forms.Label();
			this.txt_MinInstances = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.txt_MaxInstances = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.labelTimeouts = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.labelUsageTimeout = new System.Windows.Forms.Label();
			this.txt_UsageTimeout = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.label2 = new System.Windows.Forms.Label();
			this.label4 = new System.Windows.Forms.Label();
			this.txt_WaitTimeout = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.labelWaitTimeout = new System.Windows.Forms.Label();
			this.label5 = new System.Windows.Forms.Label();
			this.txt_IdleTimeout = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.labelIdleTimeout = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.txt_MinInstances)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_MaxInstances)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_UsageTimeout)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_WaitTimeout)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_IdleTimeout)).BeginInit();
			this.SuspendLayout();
			// 
			// lblPooling
			// 
			resources.ApplyResources(this.lblPooling, "lblPooling");
			this.lblPooling.Name = "lblPooling";
			// 
			// labelInstances
			// 
			resources.ApplyResources(this.labelInstances, "labelInstances");
			this.labelInstances.Name = "labelInstances";
			// 
			// label1
			// 
			resources.ApplyResources(this.label1, "label1");
			this.label1.BackColor = System.Drawing.SystemColors.ControlDark;
			this.label1.Name = "label1";
			// 
			// labelMin
			// 
			resources.ApplyResources(this.labelMin, "labelMin");
			this.labelMin.Name = "labelMin";
			// 
			// labelMax
			// 
			resources.ApplyResources(this.labelMax, "labelMax");
			this.labelMax.Name = "labelMax";
			// 
			// txt_MinInstances
			// 
			resources.ApplyResources(this.txt_MinInstances, "txt_MinInstances");
			this.txt_MinInstances.Name = "txt_MinInstances";
			// 
			// txt_MaxInstances
			// 
			resources.ApplyResources(this.txt_MaxInstances, "txt_MaxInstances");
			this.txt_MaxInstances.Name = "txt_MaxInstances";
			// 
			// labelTimeouts
			// 
			resources.ApplyResources(this.labelTimeouts, "labelTimeouts");
			this.labelTimeouts.Name = "labelTimeouts";
			// 
			// label3
			// 
			resources.ApplyResources(this.label3, "label3");
			this.label3.BackColor = System.Drawing.SystemColors.ControlDark;
			this.label3.Name = "label3";
			// 
			// labelUsageTimeout
			// 
			resources.ApplyResources(this.labelUsageTimeout, "labelUsageTimeout");
			this.labelUsageTimeout.Name = "labelUsageTimeout";
			// 
			// txt_UsageTimeout
			// 
			resources.ApplyResources(this.txt_UsageTimeout, "txt_UsageTimeout");
			this.txt_UsageTimeout.Name = "txt_UsageTimeout";
			// 
			// label2
			// 
			resources.ApplyResources(this.label2, "label2");
			this.label2.Name = "label2";
			// 
			// label4
			// 
			resources.ApplyResources(this.label4, "label4");
			this.label4.Name = "label4";
			// 
			// txt_WaitTimeout
			// 
			resources.ApplyResources(this.txt_WaitTimeout, "txt_WaitTimeout");
			this.txt_WaitTimeout.Name = "txt_WaitTimeout";
			// 
			// labelWaitTimeout
			// 
			resources.ApplyResources(this.labelWaitTimeout, "labelWaitTimeout");
			this.labelWaitTimeout.Name = "labelWaitTimeout";
			// 
			// label5
			// 
			resources.ApplyResources(this.label5, "label5");
			this.label5.Name = "label5";
			// 
			// txt_IdleTimeout
			// 
			resources.ApplyResources(this.txt_IdleTimeout, "txt_IdleTimeout");
			this.txt_IdleTimeout.Name = "txt_IdleTimeout";
			// 
			// labelIdleTimeout
			// 
			resources.ApplyResources(this.labelIdleTimeout, "labelIdleTimeout");
			this.labelIdleTimeout.Name = "labelIdleTimeout";
			// 
			// PoolingControl
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Controls.Add(this.label5);
			this.Controls.Add(this.txt_IdleTimeout);
			this.Controls.Add(this.labelIdleTimeout);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.txt_WaitTimeout);
			this.Controls.Add(this.labelWaitTimeout);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.txt_UsageTimeout);
			this.Controls.Add(this.labelUsageTimeout);
			this.Controls.Add(this.labelTimeouts);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.txt_MaxInstances);
			this.Controls.Add(this.txt_MinInstances);
			this.Controls.Add(this.labelMax);
			this.Controls.Add(this.labelMin);
			this.Controls.Add(this.labelInstances);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.lblPooling);
			this.Name = "PoolingControl";
			((System.ComponentModel.ISupportInitialize)(this.txt_MinInstances)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_MaxInstances)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_UsageTimeout)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_WaitTimeout)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.txt_IdleTimeout)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}

		#endregion

		private System.Windows.Forms.Label lblPooling;
		private System.Windows.Forms.Label labelInstances;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label labelMin;
		private System.Windows.Forms.Label labelMax;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txt_MinInstances;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txt_MaxInstances;
		private System.Windows.Forms.Label labelTimeouts;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label labelUsageTimeout;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txt_UsageTimeout;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label4;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txt_WaitTimeout;
		private System.Windows.Forms.Label labelWaitTimeout;
		private System.Windows.Forms.Label label5;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txt_IdleTimeout;
		private System.Windows.Forms.Label labelIdleTimeout;
	}
}
