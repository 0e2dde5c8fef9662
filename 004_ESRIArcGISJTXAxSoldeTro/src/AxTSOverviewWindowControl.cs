/*
 * Hosts a COM ActiveX overview-window control in a Windows Forms AxHost so .NET code can read its
 * window handle and tool, and read or set its display preferences and marquee color and width.
 * AxHost creates the COM object from the class ID. It then calls AttachInterfaces, which casts the
 * object to ITSOverviewWindowControl, and CreateSink, which subscribes to ITSOverviewWindowEvents.
 * DetachSink ends that subscription on teardown. Each member forwards to the stored interface and
 * throws InvalidActiveXStateException until the cast has succeeded.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Security;
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
	[AxHost.ClsidAttribute("{fbeee521-0904-4f01-9587-13b5d935924d}")]
	[DesignTimeVisible(true)]
	[DefaultProperty("hWnd")]
	public class AxTSOverviewWindowControl : AxHost
	{
        /// <summary>
        /// Null until AttachInterfaces casts the created object, and it is checked by each member
        /// before forwarding.
        /// </summary>
        private ITSOverviewWindowControl ocx = null;
		/// <summary>
		/// Receives the control's events once CreateSink connects it, and holds a reference to this
		/// wrapper.
		/// </summary>
		private AxTSOverviewWindowControlEventMulticaster	eventMulticaster;
		private AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// Must match the ClsidAttribute ID, because AxHost creates the hosted COM object from it.
		/// </summary>
		public AxTSOverviewWindowControl() : base("fbeee521-0904-4f01-9587-13b5d935924d")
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

		[Browsable(false)] 
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743809)]
		public virtual ITSEDisplayPreferences displayPreferences
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("displayPreferences", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.displayPreferences;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("displayPreferences", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.displayPreferences = value;
			}
		}

		/// <summary>
		/// Has a getter only, so callers use the tool object the control supplies and cannot
		/// replace it through this wrapper.
		/// </summary>
		[Browsable(false)] 
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743811)]
		public virtual ITSETool overviewTool
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("overviewTool", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.overviewTool;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743812)]
		public virtual int marqueeColor
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("marqueeColor", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.marqueeColor;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("marqueeColor", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.marqueeColor = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)] 
		[DispId(1610743814)]
		public virtual int marqueeWidth
		{		
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("marqueeWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.marqueeWidth;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("marqueeWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.marqueeWidth = value;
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
		/// Needs ocx to be set first, because the cookie connects the multicaster to ocx's
		/// ITSOverviewWindowEvents connection point. If that fails, the exception is ignored and no
		/// events arrive.
		/// </summary>
		protected override void CreateSink()
		{
		    try 
		    {
				eventMulticaster = new AxTSOverviewWindowControlEventMulticaster(this);
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(ITSOverviewWindowEvents));
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Ignores any exception from Disconnect, including the case where CreateSink never stored
		/// a cookie.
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
		/// A failed cast leaves ocx null, and every later property or setRedraw call then throws
		/// InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try 
			{
				ocx = (ITSOverviewWindowControl) GetOcx();
			}
			catch (Exception)
			{
			}
		}
	
	}
}
