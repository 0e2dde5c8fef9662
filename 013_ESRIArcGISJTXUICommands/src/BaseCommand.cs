/*
 * Common base for toolbar commands. A derived constructor fills the protected name, caption,
 * tooltip and state fields and calls SetIcon, and these virtual properties report them to the
 * toolbar. Attach stores the application so that derived OnClick and Enabled code can reach it.
 */
using System.Drawing;

using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	public abstract class BaseCommand : IJTXToolbarButton, IJTXToolbarItem
	{
		#region Members
		protected string m_strName = "";
		protected string m_strCaption = "";
		protected string m_strToolTip = "";
		/// <summary>
		/// Reported as-is by Enabled unless a derived class overrides that property.
		/// </summary>
		protected bool m_bEnabled = true;
		protected bool m_bVisible = true;
		private System.Drawing.Bitmap m_pIcon;
		protected IJTXApplication m_pApplication;
		protected bool m_bChecked = false;
        #endregion

        /// <summary>
        /// Occurs when this command is clicked
        /// </summary>
        public abstract void OnClick();

        protected void SetIcon(Bitmap pIcon)
		{
			m_pIcon = pIcon;
		}

        #region IJTXToolbarItem Members

        public virtual void Attach(object initData)
		{
			// Any other initData leaves m_pApplication as it was, which is null if no application
			// was ever passed.
			if (initData is IJTXApplication)
				m_pApplication = (IJTXApplication) initData;
		}

		public virtual string Name
		{
			get
			{
				return m_strName;
			}
		}

		public virtual string Caption
		{
			get
			{
				return m_strCaption;
			}
		}

		public virtual string ToolTip
		{
			get
			{
				return m_strToolTip;
			}
		}

		public virtual bool Enabled
		{
			get
			{
				return m_bEnabled;
			}
		}

		public virtual bool Visible
		{
			get
			{
				return m_bVisible;
			}
		}

		public virtual System.Drawing.Image Icon
		{
			get
			{
				return m_pIcon;
			}
		}
		#endregion

	}
}
