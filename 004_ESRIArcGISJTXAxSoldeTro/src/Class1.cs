/*
 * Two Windows Forms wrappers each host an ActiveX control, created from the GUID string passed to
 * the AxHost base constructor, and expose its COM properties as .NET properties. AxHost calls
 * AttachInterfaces to cast GetOcx() into the typed ocx field, CreateSink to connect an event
 * multicaster to the control's event interface through a connection point cookie, and DetachSink
 * to disconnect it. Every property accessor checks ocx first and throws
 * InvalidActiveXStateException while it is null, so properties only work once the control is
 * attached. Failures in the three lifecycle overrides are written to debug output and not
 * rethrown.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
    /// <summary>
    /// The Clsid attribute and the string passed to the base constructor carry the same GUID, and
    /// AxHost creates the control from the constructor value, so both must change together.
    /// </summary>
    [AxHost.Clsid("{8f355b75-2c8b-4ba6-9787-8efbb6e85c9a}")]
    [DesignTimeVisible(true)]
    [DefaultProperty("hWnd")]
    public class AxTSUnicodeObjectInspectorControl : AxHost
    {
        /// <summary>
        /// Typed reference to the hosted ActiveX object; it is null until AttachInterfaces
        /// succeeds, and each property below tests it before forwarding.
        /// </summary>
        private ESRI.ArcGIS.JTX.SoldeTro.TSExternalObjectInspector ocx;

        public AxTSUnicodeObjectInspectorControl()
            : base("8f355b75-2c8b-4ba6-9787-8efbb6e85c9a")
        {
        }
        /// <summary>
        /// DispId 0 makes hWnd the default member; it has only a getter, and Hidden keeps the
        /// designer from writing it into form code.
        /// </summary>
        [DispId(0x0)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.Int32")]
        public virtual int hWnd
        {
            get
            {
                // Reading the handle before the control is attached, or after the cast in
                // AttachInterfaces failed, throws here rather than dereferencing null.
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.hWnd;
            }
        }
        /// <summary>
        /// Get and set pass the value straight through to the ActiveX object with no checks beyond
        /// the null test.
        /// </summary>
        [DispId(0x60020001)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSInspectorCurrentPage currentPage
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "currentPage", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.currentPage;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "currentPage", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.currentPage = value;
            }
        }

        [DispId(0x60020003)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSInspectorShowPages showPages
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "showPages", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.showPages;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "showPages", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.showPages = value;
            }
        }

        /// <summary>
        /// The width is handed to the control unchanged, so any range limits are the control's own.
        /// </summary>
        [DispId(0x60020005)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int firstColumnWidth
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "firstColumnWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.firstColumnWidth;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "firstColumnWidth", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.firstColumnWidth = value;
            }
        }


        /// <summary>
        /// Sink object built in CreateSink with a reference to this wrapper; holding it in a field
        /// keeps it alive for as long as the connection lasts.
        /// </summary>
        private AxTSUnicodeObjectInspectorControlEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle to the connection made in CreateSink; DetachSink needs it to disconnect the sink.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Relies on ocx having already been set by AttachInterfaces, since the connection point is
        /// looked up on that object.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxTSUnicodeObjectInspectorControlEventMulticaster(this);
                // If ocx is null or the control has no connection point for this event interface,
                // the cookie constructor throws and the wrapper is left without events.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ESRI.ArcGIS.JTX.SoldeTro._DTSObjectInspectorEvents));
            }
            catch (Exception ex)
            {
                // Only the message is logged; the control stays usable for properties, just
                // without events.
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }
        
        protected override void DetachSink()
        {
            try
            {
                // Disconnecting stops the control from calling into the multicaster.
                this.cookie.Disconnect();
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if the hosted object lacks the expected interface;
        /// ocx then stays null and every property access throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((ESRI.ArcGIS.JTX.SoldeTro.TSExternalObjectInspector)(this.GetOcx()));
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }

    }

    /// <summary>
    /// Follows the same attach, sink and null-check pattern as the class above, with its own GUID,
    /// interface and event types.
    /// </summary>
    [AxHost.Clsid("{d70d65d4-639a-4fe4-aefe-7dae56c752f9}")]
    [DefaultProperty("hWnd")]
    [DesignTimeVisible(true)]
    public class AxTSUnicodeOverviewWindowControl : AxHost
    {
        private ESRI.ArcGIS.JTX.SoldeTro.TSExternalOverviewWindow ocx;
        
        public AxTSUnicodeOverviewWindowControl()
            : base("d70d65d4-639a-4fe4-aefe-7dae56c752f9")
        {
        }
        [DispId(0x0)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.Int32")]
        public virtual int hWnd
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.hWnd;
            }
        }

        /// <summary>
        /// Browsable(false) also hides this property from the property grid, not only from designer
        /// serialization.
        /// </summary>
        [DispId(0x60020001)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSDisplayPreferences displayPreferences
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "displayPreferences", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.displayPreferences;
            }
            set
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "displayPreferences", AxHost.ActiveXInvokeKind.PropertySet);
                ocx.displayPreferences = value;
            }
        }  

        /// <summary>
        /// Read-only: there is no setter, so the tool object can only be fetched from the control.
        /// </summary>
        [DispId(0x60020003)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSTool overviewTool
        {
            get
            {
                if (ocx == null)
                    throw new AxHost.InvalidActiveXStateException( "overviewTool", AxHost.ActiveXInvokeKind.PropertyGet);
                return ocx.overviewTool;
            }
        }


        private AxTSUnicodeOverviewWindowControlEventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxTSUnicodeOverviewWindowControlEventMulticaster(this);
                // The event interface here differs from the inspector's, so each wrapper needs its
                // own multicaster type.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ESRI.ArcGIS.JTX.SoldeTro._DTSOverviewWindowEvents));
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }
        
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }
        
        protected override void AttachInterfaces()
        {
            try
            {
                // A failed cast leaves ocx null, so CreateSink then fails too and is caught there.
                this.ocx = ((ESRI.ArcGIS.JTX.SoldeTro.TSExternalOverviewWindow)(this.GetOcx()));
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine(ex.Message);
            }
        }

    }
}
