/*
 * Hosts a COM ActiveX control in a Windows Forms AxHost so .NET code can read its window handle,
 * change its current and shown pages and first column width, and turn its redrawing on or off.
 * AxHost creates the COM object from the class ID. It then calls AttachInterfaces to cast that
 * object to ITSObjectInspectorControl, and CreateSink to subscribe to its
 * ITSObjectInspectorEvents. DetachSink ends that subscription. Each wrapper member forwards to the
 * stored interface and throws InvalidActiveXStateException while that interface is still null.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Security;
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
	[AxHost.ClsidAttribute("{619de4de-ced7-4eff-a1ba-3a247683ed55}")]
	[DesignTimeVisible(true)]
	[DefaultProperty("hWnd")]
	public class AxTSObjectInspectorControl : AxHost
	{
        /// <summary>
        /// Stays null until AttachInterfaces succeeds, and every property and method checks it
        /// before forwarding.
        /// </summary>
        private ITSObjectInspectorControl ocx = null;
		/// <summary>
		/// Built in CreateSink with a reference back to this control, and registered as the
		/// receiver of the control's events.
		/// </summary>
		private AxTSObjectInspectorControlEventMulticaster	eventMulticaster;
		/// <summary>
		/// Kept only so that DetachSink can disconnect the connection made in CreateSink.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Passes the same class ID as ClsidAttribute, and AxHost uses this ID to create the
		/// ActiveX object.
		/// </summary>
		public AxTSObjectInspectorControl() : base("619de4de-ced7-4eff-a1ba-3a247683ed55")
		{		
		}

		[Browsable(false)] 
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(0)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.hWnd;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743809)]
		public virtual ITSEInspectorCurrentPage currentPage
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("currentPage", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.currentPage;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("currentPage", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.currentPage = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743811)]
		public virtual ITSEInspectorShowPages showPages
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("showPages", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.showPages;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("showPages", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.showPages = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743813)]
		public virtual int firstColumnWidth
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("firstColumnWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.firstColumnWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("firstColumnWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.firstColumnWidth = value;
			}
		}

        public virtual void setRedraw(bool redraw)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setRedraw", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.setRedraw(redraw);
        }

		/// <summary>
		/// Connects the sink to the control's ITSObjectInspectorEvents connection point, so ocx
		/// must already be set by AttachInterfaces. Any exception is swallowed, and the control
		/// then runs without events.
		/// </summary>
		protected override void CreateSink()
		{
		    try 
		    {
				eventMulticaster = new AxTSObjectInspectorControlEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(ITSObjectInspectorEvents));
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Disconnects through the cookie saved by CreateSink, and ignores any exception, including
		/// one raised when no cookie was created.
		/// </summary>
		protected override void DetachSink()
		{
			try 
			{			
				cookie.Disconnect();
			}
			catch	(Exception)
			{
			}
		}

		/// <summary>
		/// If the cast throws, ocx stays null, so every later member call raises
		/// InvalidActiveXStateException instead of reaching the COM object.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try 
			{
				ocx = (ITSObjectInspectorControl) GetOcx();
			}
			catch (Exception)
			{
			}
		}
	
	}
}
