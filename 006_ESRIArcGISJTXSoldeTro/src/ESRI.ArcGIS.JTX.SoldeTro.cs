/*
 * Two COM event providers, each holding a weak reference to a connection point container so that
 * the provider does not keep the event source alive. Init looks up the connection point for one
 * fixed outgoing interface and creates the list for sink helpers. The constructor only stores the
 * container, so Init must run before m_ConnectionPoint or m_aEventSinkHelpers is used. Both
 * classes follow the same pattern and differ only in event interface and identifier.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
internal sealed partial class ITSObjectInspectorEvents_EventProvider :
		ITSObjectInspectorEvents_Event,System.IDisposable
	{
		
		// Use a weak reference to the source object
		private System.WeakReference m_wkConnectionPointContainer;
		
		// Store active event helpers in an ArrayList
		private System.Collections.ArrayList m_aEventSinkHelpers;
		
		/// <summary>
		/// Stays null until Init runs.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp=null;
			// Identifies the outgoing interface whose connection point is requested, built with
			// System.Guid's byte-array layout.
			System.Guid g=new System.Guid(new byte[]{203, 114, 72, 7, 137, 138,  241, 67, 138, 223, 146, 68, 221, 146, 247, 21});
			((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref g,out tmp);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
			// Each Init call replaces the list, dropping any earlier helpers.
			m_aEventSinkHelpers=new System.Collections.ArrayList();
		}
		public ITSObjectInspectorEvents_EventProvider(System.Object connectionPointContainer)
		{
			// The cast throws InvalidCastException for an object that is not an
			// IConnectionPointContainer, so wrong input fails here.
			m_wkConnectionPointContainer=new System.WeakReference(((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer));
		}
		public void Dispose()
		{
			// Only suppresses finalization of this provider.
			System.GC.SuppressFinalize(this);
		}
	}
internal sealed partial class ITSOverviewWindowEvents_EventProvider :
		ITSOverviewWindowEvents_Event,System.IDisposable
	{
		
		// Use a weak reference to the source object
		private System.WeakReference m_wkConnectionPointContainer;
		
		// Store active event helpers in an ArrayList
		private System.Collections.ArrayList m_aEventSinkHelpers;
		
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp=null;
			// Same lookup as the inspector provider, for a different event interface.
			System.Guid g=new System.Guid(new byte[]{114, 229, 113, 65, 228, 233,  67, 71, 176, 234, 46, 97, 150, 163, 186, 126});
			((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_wkConnectionPointContainer.Target).FindConnectionPoint(ref g,out tmp);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tmp;
			m_aEventSinkHelpers=new System.Collections.ArrayList();
		}
		public ITSOverviewWindowEvents_EventProvider(System.Object connectionPointContainer)
		{
			m_wkConnectionPointContainer=new System.WeakReference(((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer));
		}
		public void Dispose()
		{
			System.GC.SuppressFinalize(this);
		}
	}
}
