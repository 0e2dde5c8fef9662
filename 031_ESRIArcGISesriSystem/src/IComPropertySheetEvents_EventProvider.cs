/*
 * Bridges OnApply calls from a COM connection point container to .NET delegates. The container is
 * held only weakly, and the first add looks up its connection point. Each added delegate gets its
 * own sink helper, advised separately, with its cookie kept so it can be removed later. Removing
 * the last sink releases the connection point and clears the list, so the next add looks it up
 * again.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
	internal sealed partial class IComPropertySheetEvents_EventProvider : IComPropertySheetEvents_Event, IDisposable
{
	private WeakReference m_wkConnectionPointContainer;

	private ArrayList m_aEventSinkHelpers;

	private IConnectionPoint m_ConnectionPoint;

	private void Init()
	{
		IConnectionPoint connectionPoint = null;
		Guid g = new Guid("6b7b57f8-5765-11d0-92d9-00805f7c28b0");
		((IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref g, out connectionPoint);
		m_ConnectionPoint = (IConnectionPoint)connectionPoint;
		m_aEventSinkHelpers = new ArrayList();
	}

	public void add_OnApply(IComPropertySheetEvents_OnApplyEventHandler TheDelegate)
	{
		lock (this)
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			IComPropertySheetEvents_SinkHelper iComPropertySheetEvents_SinkHelper = new IComPropertySheetEvents_SinkHelper();
			int pdwCookie = 0;
			// Each add advises a fresh sink, so adding the same delegate twice gives two sinks,
			// and that delegate runs twice per event.
			m_ConnectionPoint.Advise(iComPropertySheetEvents_SinkHelper, out pdwCookie);
			iComPropertySheetEvents_SinkHelper.m_dwCookie = pdwCookie;
			iComPropertySheetEvents_SinkHelper.m_OnApplyDelegate = TheDelegate;
			m_aEventSinkHelpers.Add(iComPropertySheetEvents_SinkHelper);
		}
	}

	public void remove_OnApply(IComPropertySheetEvents_OnApplyEventHandler TheDelegate)
	{
		lock (this)
		{
			int num;
			if (m_aEventSinkHelpers != null && (num = m_aEventSinkHelpers.Count) > 0)
			{
				for (int i = 0; i < num; i++)
				{
					IComPropertySheetEvents_SinkHelper iComPropertySheetEvents_SinkHelper = (IComPropertySheetEvents_SinkHelper)m_aEventSinkHelpers[i];
					if (iComPropertySheetEvents_SinkHelper.m_OnApplyDelegate != null && iComPropertySheetEvents_SinkHelper.m_OnApplyDelegate.Equals(TheDelegate))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(iComPropertySheetEvents_SinkHelper.m_dwCookie);
						// num is the count before RemoveAt, so num 1 means the list is now empty:
						// with two sinks, the first removal keeps the connection point and the
						// second releases it. Only the first matching sink goes, because of the
						// break.
						if (num <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
	}

	public IComPropertySheetEvents_EventProvider(object ContainerObject)
	{
		m_wkConnectionPointContainer = new WeakReference((IConnectionPointContainer)ContainerObject);
	}

	/// <summary>
	/// Only finalization is suppressed here; any sinks still advised stay connected until they are
	/// removed.
	/// </summary>
	public void Dispose()
	{
		GC.SuppressFinalize(this);
	}
}
}
