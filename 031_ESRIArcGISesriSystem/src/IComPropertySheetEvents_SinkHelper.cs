/*
 * Receives OnApply from the COM source and forwards it to the stored delegate, doing nothing while
 * none is set. m_dwCookie holds the Advise cookie that the provider sets and later passes to
 * Unadvise.
 */
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
	[global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
[global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
public sealed class IComPropertySheetEvents_SinkHelper : IComPropertySheetEvents
{
	public IComPropertySheetEvents_OnApplyEventHandler m_OnApplyDelegate;

	public int m_dwCookie;

	public void OnApply()
	{
		if (m_OnApplyDelegate != null)
		{
			m_OnApplyDelegate();
			return;
		}
	}

	internal IComPropertySheetEvents_SinkHelper()
	{
		m_dwCookie = 0;
		m_OnApplyDelegate = null;
	}
}
}
