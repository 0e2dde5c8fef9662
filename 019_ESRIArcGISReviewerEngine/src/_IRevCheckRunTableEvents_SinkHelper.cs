/*
 * Receives the four _IRevCheckRunTableEvents callbacks and passes each call's arguments unchanged
 * to the matching public delegate field. Callers assign those delegates after construction, and
 * m_dwCookie is an int that starts at zero.
 */
using System.Runtime.InteropServices;
using stdole;
using ESRI.ArcGIS;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IRevCheckRunTableEvents_SinkHelper: _IRevCheckRunTableEvents
	{
		public _IRevCheckRunTableEvents_InitTableEventHandler m_InitTableDelegate;
		public _IRevCheckRunTableEvents_OnRowAddEventHandler m_OnRowAddDelegate;
		public _IRevCheckRunTableEvents_OnRowDeleteEventHandler m_OnRowDeleteDelegate;
		public _IRevCheckRunTableEvents_OnRowUpdateEventHandler m_OnRowUpdateDelegate;
		public int m_dwCookie;
		
		#region _IRevCheckRunTableEvents_Members

		public void InitTable(ESRI.ArcGIS.Geodatabase.ITable A_1)
		{
			// With no handler assigned, the call returns without effect, so an unwired event is
			// dropped rather than raising an error.
			if (m_InitTableDelegate != null)
			{
				m_InitTableDelegate(A_1);
				return;
			}
		}

		public void OnRowAdd(ESRI.ArcGIS.Geodatabase.IRowBuffer A_1, int A_2)
		{
			if (m_OnRowAddDelegate != null)
			{
				m_OnRowAddDelegate(A_1, A_2);
				return;
			}
		}

		public void OnRowDelete(string A_1)
		{
			if (m_OnRowDeleteDelegate != null)
			{
				m_OnRowDeleteDelegate(A_1);
				return;
			}
		}

		public void OnRowUpdate(string A_1, ESRI.ArcGIS.Geodatabase.IRowBuffer A_2)
		{
			if (m_OnRowUpdateDelegate != null)
			{
				m_OnRowUpdateDelegate(A_1, A_2);
				return;
			}
		}

		#endregion

		/// <summary>
		/// Internal, so only this assembly creates sinks; all four delegates start null, making
		/// every event a no-op until a handler is assigned.
		/// </summary>
		internal _IRevCheckRunTableEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_InitTableDelegate = null;
			m_OnRowAddDelegate = null;
			m_OnRowDeleteDelegate = null;
			m_OnRowUpdateDelegate = null;
		}
	}
}
