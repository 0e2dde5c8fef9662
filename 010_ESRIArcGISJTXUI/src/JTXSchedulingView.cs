/*
 * Provides a scheduling view that builds its view and contents panels in OnCreate, attaching each
 * to the given application and this view; both panel properties return null until then, and a null
 * application throws instead.
 */
using System;
using System.Drawing;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
	internal class JTXSchedulingView : IJTXView
	{
		private string				m_strViewName = "Scheduling";

		private IJTXContentsPanel	m_ipContentsPanel;
		private IJTXViewPanel		m_ipViewPanel;
		
		#region IJTXView Members

		public string Name
		{
			get{ return m_strViewName; }
			set { m_strViewName = value; }
		}

		public string ConfigurationXML
		{
			// Assigned XML is ignored; the view keeps no configuration.
			set {}
		}

		public IJTXContentsPanel ContentsPanel
		{
			get {	return m_ipContentsPanel; }
		}

		public IJTXViewPanel ViewPanel
		{
			get { return m_ipViewPanel; }
		}

		public Image Icon
		{
			get { 
				Bitmap Icon = Resources.view_scheduling;
				if (Icon != null)
				{
					// White in the resource bitmap is made transparent before it is returned.
					Icon.MakeTransparent(Color.White);
					return Icon;
				}
				return null;
			}
		}
		
		public void OnCreate(IJTXApplication ipApplication)
		{
			if (ipApplication != null)
			{
				m_ipViewPanel = new panelView();
                m_ipViewPanel.Attach(ipApplication, this);

                m_ipContentsPanel = new panelContents();
                m_ipContentsPanel.Attach(ipApplication, this);
			}
			else
			{
				throw new Exception("The OnCreate method of JTXJobView was passed a null application pointer.");
			}
			
		}

		#endregion
	}
}
