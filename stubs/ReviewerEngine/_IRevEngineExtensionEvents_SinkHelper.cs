// Stand-in for the host's ReviewerEngine library: the event sink that 019's _IRevEngineExtensionEvents_EventProvider advises.
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// Forwards each event call to its delegate field, skipping unset fields.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IRevEngineExtensionEvents_SinkHelper : _IRevEngineExtensionEvents
	{
		public _IRevEngineExtensionEvents_OnStartSessionEventHandler m_OnStartSessionDelegate;
		public _IRevEngineExtensionEvents_OnStopSessionEventHandler m_OnStopSessionDelegate;
		public int m_dwCookie;

		public void OnStartSession(IRevSession A_1)
		{
			if (m_OnStartSessionDelegate != null)
				m_OnStartSessionDelegate(A_1);
		}

		public void OnStopSession()
		{
			if (m_OnStopSessionDelegate != null)
				m_OnStopSessionDelegate();
		}
	}
}
