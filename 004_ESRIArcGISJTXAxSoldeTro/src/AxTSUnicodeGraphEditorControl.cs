/*
 * Hosts a COM graph editor control (TSGraphEditor) as a Windows Forms AxHost so it can sit on a
 * form. Property gets and sets and method calls are forwarded directly to the COM object held in
 * ocx. AttachInterfaces fills ocx from GetOcx. CreateSink then connects a multicaster to the
 * object's _DTSGraphEditorEvents connection point, and DetachSink disconnects it through the saved
 * cookie. Every forwarding member checks ocx first and throws InvalidActiveXStateException while
 * it is null, so nothing reaches the COM object before attach. Short overloads supply fixed
 * default arguments, either by a direct call or through reflection with a prefilled object array,
 * and COM events reach .NET subscribers through one internal RaiseOn method per public event.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.SoldeTro;

namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
    /// <summary>
    /// DefaultEvent names leftMouseDownOnObject as the event the designer offers first, and
    /// DefaultProperty names hWnd. ClsidAttribute carries the same CLSID string that the
    /// constructor passes to AxHost, so if one is edited the other must be edited to match.
    /// DesignTimeVisible(true) lets the control appear on design surfaces.
    /// </summary>
    [DesignTimeVisible(true),
    DefaultEvent("leftMouseDownOnObject"),
    DefaultProperty("hWnd"),
    AxHost.ClsidAttribute("{afad63fe-4bfe-4db9-a83f-e888f3fabd2d}")]
    public class AxTSUnicodeGraphEditorControl : AxHost
    {
        /// <summary>
        /// The COM object that this wrapper forwards to. It is null until AttachInterfaces
        /// succeeds, and every property and method below tests it before use. If the cast in
        /// AttachInterfaces throws, the exception is swallowed and this field keeps its old value,
        /// so the failure only shows up later as InvalidActiveXStateException.
        /// </summary>
        private ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor ocx = null;
        /// <summary>
        /// Sink object created in CreateSink and registered with the COM connection point. It
        /// receives this control in its constructor, which gives it a route to the internal RaiseOn
        /// methods at the bottom of the class.
        /// </summary>
        private AxTSUnicodeGraphEditorControlEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Connection handle returned when the sink is connected; DetachSink disconnects through
        /// it. It stays null if CreateSink fails before or while creating it, and in that case
        /// DetachSink's call on it throws inside that method's catch.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie = null;

        /// <summary>
        /// Hands the CLSID string to AxHost, which uses it to create the COM control. The
        /// constructor does not set ocx; that happens later in AttachInterfaces, so no forwarding
        /// member can be used from here.
        /// </summary>
        public AxTSUnicodeGraphEditorControl()
            : base("afad63fe-4bfe-4db9-a83f-e888f3fabd2d")
        {
            // Registers AboutBox as the handler for AxHost's about-box command. Because AboutBox
            // checks ocx like every other member, invoking that command before the COM object is
            // attached raises InvalidActiveXStateException.
            SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Read-only pass-through. Browsable(false) hides it from the property grid, and
        /// DesignerSerializationVisibility.Hidden stops the designer from writing it into generated
        /// code. DispId is the COM dispatch number for the member; the getter throws until the COM
        /// object is attached.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020000)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraphDisplay graphDisplay
        {
            get
            {
                // This guard recurs in every member. The first argument names the member that was
                // attempted, and ActiveXInvokeKind records whether it was a property get, a
                // property set or a method call.
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("graphDisplay", ActiveXInvokeKind.PropertyGet);
                }
                // Returns the COM property directly; the wrapper keeps no cached copy, so each
                // read goes to the control.
                return this.ocx.graphDisplay;
            }
        }

        /// <summary>
        /// Read-write. Both accessors forward to the COM property of the same name and throw when
        /// ocx is null. The setter hands value over unchanged and stores nothing on the .NET side,
        /// so reading the property back returns whatever the COM control now reports.
        /// </summary>
        [DispId(0x60020001),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraph mainDisplayGraph
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("mainDisplayGraph", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.mainDisplayGraph;
            }

            set
            {
                if (this.ocx == null)
                {
                    // The setter's guard reports PropertySet rather than PropertyGet, so the
                    // exception shows which direction failed.
                    throw new AxHost.InvalidActiveXStateException("mainDisplayGraph", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.mainDisplayGraph = value;
            }
        }

        /// <summary>
        /// Get-only here, unlike mainDisplayGraph and graph, so this wrapper offers no way to
        /// assign it.
        /// </summary>
        [DispId(0x60020003),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraph selectedGraph
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("selectedGraph", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.selectedGraph;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM tool manager object. The guard on each accessor
        /// reports its own invoke kind.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020004)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSToolManager toolManager
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("toolManager", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.toolManager;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("toolManager", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.toolManager = value;
            }
        }

        /// <summary>
        /// Get-only pass-through. It returns the COM range model object as reported by the control.
        /// </summary>
        [DispId(0x60020006),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSRangeModel rangeModel
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("rangeModel", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.rangeModel;
            }
        }

        /// <summary>
        /// Get-only: the wrapper exposes no setter for the transform object.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020007)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSTransform transform
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("transform", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.transform;
            }
        }

        /// <summary>
        /// Read-write pass-through; assigning it replaces the value held by the COM control, and
        /// nothing is stored in this wrapper.
        /// </summary>
        [DispId(0x60020008),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSDisplayPreferences displayPreferences
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("displayPreferences", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.displayPreferences;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("displayPreferences", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.displayPreferences = value;
            }
        }

        /// <summary>
        /// Write-only: there is no getter. Code that needs the current value must keep track of
        /// what it last assigned, because it cannot be read back through this class.
        /// </summary>
        [DispId(0x6002000A),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)]
        public virtual bool updateImmediatelyOnScroll
        {
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("updateImmediatelyOnScroll", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.updateImmediatelyOnScroll = value;
            }
        }

        /// <summary>
        /// Write-only, like updateImmediatelyOnScroll. The flag goes straight to the COM control.
        /// It is separate from the mouseMoveOnObject and MouseMoveEvent events below, and any
        /// effect it has on them is decided by the control.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020024)]
        public virtual bool disableMouseMoveEvents
        {
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("disableMouseMoveEvents", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.disableMouseMoveEvents = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM graph manager object.
        /// </summary>
        [DispId(0x60020026),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraphManager graphManager
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("graphManager", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.graphManager;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("graphManager", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.graphManager = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM object factory.
        /// </summary>
        [DispId(0x60020030),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSObjectFactory factory
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("factory", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.factory;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("factory", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.factory = value;
            }
        }

        /// <summary>
        /// Window handle reported by the COM control as a 32-bit integer; ComAliasName marks the
        /// COM type as System.Int32. DispId 0 is COM's DISPID_VALUE, the object's default member.
        /// This is the class's DefaultProperty even though Browsable(false) hides it from the
        /// property grid.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        ComAliasName("System.Int32"),
        DispId(0)]
        public virtual int hWnd
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("hWnd", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hWnd;
            }
        }

        /// <summary>
        /// Get-only. This is one of the few members here not marked Browsable(false), so it shows
        /// in the property grid, although Hidden still keeps it out of generated designer code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020035)]
        public virtual object nothingVariant
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("nothingVariant", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.nothingVariant;
            }
        }

        /// <summary>
        /// Write-only integer handed to the COM control, typed as System.Int32 by ComAliasName. It
        /// is a different member from the objectInspector property below, which carries an object
        /// rather than an integer.
        /// </summary>
        [ComAliasName("System.Int32"),
        Browsable(false),
        DispId(0x60020037),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int externalObjectInspector
        {
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("externalObjectInspector", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.externalObjectInspector = value;
            }
        }

        /// <summary>
        /// Write-only integer, the integer counterpart to the overviewWindow object property
        /// further down; the two go to different COM members.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        ComAliasName("System.Int32"),
        Browsable(false),
        DispId(0x60020038)]
        public virtual int externalOverviewWindow
        {
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("externalOverviewWindow", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.externalOverviewWindow = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM layout properties dialog object.
        /// </summary>
        [DispId(0x60020039),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSLayoutPropertiesDialog layoutPropertiesDialog
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("layoutPropertiesDialog", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.layoutPropertiesDialog;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("layoutPropertiesDialog", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.layoutPropertiesDialog = value;
            }
        }

        /// <summary>
        /// Read-write object property. The setter replaces the inspector object on the COM side,
        /// and this wrapper keeps no link to the write-only externalObjectInspector integer.
        /// </summary>
        [DispId(0x6002003B),
        Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSObjectInspector objectInspector
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("objectInspector", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.objectInspector;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("objectInspector", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.objectInspector = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM layout constraints dialog object.
        /// </summary>
        [Browsable(false),
        DispId(0x6002003D),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSLayoutConstraintsDialog layoutConstraintsDialog
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("layoutConstraintsDialog", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.layoutConstraintsDialog;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("layoutConstraintsDialog", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.layoutConstraintsDialog = value;
            }
        }

        /// <summary>
        /// Read-write object property, separate from the write-only externalOverviewWindow integer
        /// above.
        /// </summary>
        [Browsable(false),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x6002003F)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSOverviewWindow overviewWindow
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("overviewWindow", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.overviewWindow;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("overviewWindow", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.overviewWindow = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM display preferences dialog, distinct from the
        /// displayPreferences object further up.
        /// </summary>
        [Browsable(false),
        DispId(0x60020041),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSDisplayPreferencesDialog displayPreferencesDialog
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("displayPreferencesDialog", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.displayPreferencesDialog;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("displayPreferencesDialog", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.displayPreferencesDialog = value;
            }
        }

        /// <summary>
        /// Get-only integer typed as System.Int32. The tooltip colour, delay, margin and width
        /// methods near the end of the class work on the same COM control.
        /// </summary>
        [ComAliasName("System.Int32"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false),
        DispId(0x6002004C)]
        public virtual int toolTipControl
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("toolTipControl", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.toolTipControl;
            }
        }

        /// <summary>
        /// Browsable in the property grid because it has no Browsable(false), but Hidden still
        /// applies, so a value set in the grid is not written into generated designer code and must
        /// be assigned in code at run time.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x60020057)]
        public virtual bool disableWarningOnDelete
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("disableWarningOnDelete", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.disableWarningOnDelete;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("disableWarningOnDelete", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.disableWarningOnDelete = value;
            }
        }

        /// <summary>
        /// Read-write pass-through to the COM cut, copy and paste control object.
        /// </summary>
        [DispId(0x60020059),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSCutCopyPasteControl cutCopyPasteControl
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("cutCopyPasteControl", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.cutCopyPasteControl;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("cutCopyPasteControl", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.cutCopyPasteControl = value;
            }
        }

        /// <summary>
        /// Visible in the property grid like disableWarningOnDelete, and likewise left out of
        /// designer serialization.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(0x6002005C)]
        public virtual bool catchAllKeys
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("catchAllKeys", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.catchAllKeys;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("catchAllKeys", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.catchAllKeys = value;
            }
        }

        /// <summary>
        /// Read-write. The wrapper keeps no link between graph, mainDisplayGraph and selectedGraph;
        /// each accessor goes to its own COM member, and any relation among them is maintained by
        /// the control.
        /// </summary>
        [Browsable(false),
        DispId(0x6002005E),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraph graph
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("graph", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.graph;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("graph", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.graph = value;
            }
        }

        /// <summary>
        /// Grid-visible, non-serialized boolean forwarded in both directions.
        /// </summary>
        [DispId(0x60020061),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool enableKeyEventsDuringDrag
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("enableKeyEventsDuringDrag", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.enableKeyEventsDuringDrag;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("enableKeyEventsDuringDrag", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.enableKeyEventsDuringDrag = value;
            }
        }

        /// <summary>
        /// Read-write string. Both accessors hand the text through unchanged; checkLicense,
        /// addLicense and clearLicenses below act on the same COM object.
        /// </summary>
        [DispId(0x60020066),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string licenseErrorText
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("licenseErrorText", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.licenseErrorText;
            }

            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("licenseErrorText", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.licenseErrorText = value;
            }
        }

        /// <summary>
        /// The 44 events declared from here down use the argument types of the COM
        /// _DTSGraphEditorEvents interface that CreateSink connects. Each one is invoked only by
        /// its matching RaiseOn method at the bottom of the class, and that method does nothing
        /// when the event has no subscribers. This first one is the class's DefaultEvent.
        /// </summary>
        public event _DTSGraphEditorEvents_leftMouseDownOnObjectEventHandler leftMouseDownOnObject;

        public event _DTSGraphEditorEvents_leftMouseUpOnObjectEventHandler leftMouseUpOnObject;

        public event _DTSGraphEditorEvents_rightMouseDownOnObjectEventHandler rightMouseDownOnObject;

        public event _DTSGraphEditorEvents_rightMouseUpOnObjectEventHandler rightMouseUpOnObject;

        public event _DTSGraphEditorEvents_doubleClickOnObjectEventHandler doubleClickOnObject;

        public event _DTSGraphEditorEvents_mouseMoveOnObjectEventHandler mouseMoveOnObject;

        public event _DTSGraphEditorEvents_layoutPropertyChangeEventHandler layoutPropertyChange;

        /// <summary>
        /// Pre and post events are forwarded independently. This wrapper keeps no state between a
        /// pre event and the post event that follows it, so any pairing logic belongs to
        /// subscribers.
        /// </summary>
        public event _DTSGraphEditorEvents_preLayoutEventHandler preLayout;

        public event _DTSGraphEditorEvents_postLayoutEventHandler postLayout;

        public event _DTSGraphEditorEvents_preSelectEventHandler preSelect;

        public event _DTSGraphEditorEvents_postSelectEventHandler postSelect;

        public event _DTSGraphEditorEvents_preScrollZoomEventHandler preScrollZoom;

        public event _DTSGraphEditorEvents_postScrollZoomEventHandler postScrollZoom;

        public event _DTSGraphEditorEvents_postDrawMarqueeEventHandler postDrawMarquee;

        public event _DTSGraphEditorEvents_switchToStandardToolEventHandler switchToStandardTool;

        public event _DTSGraphEditorEvents_dialogCloseEventHandler dialogClose;

        public event _DTSGraphEditorEvents_postAddObjectEventHandler postAddObject;

        public event _DTSGraphEditorEvents_preAddEdgeEventHandler preAddEdge;

        public event _DTSGraphEditorEvents_preDeleteObjectEventHandler preDeleteObject;

        public event _DTSGraphEditorEvents_postDeleteObjectsEventHandler postDeleteObjects;

        public event _DTSGraphEditorEvents_postPasteEventHandler postPaste;

        public event _DTSGraphEditorEvents_preTransferObjectsEventHandler preTransferObjects;

        public event _DTSGraphEditorEvents_postTransferObjectsEventHandler postTransferObjects;

        public event _DTSGraphEditorEvents_preMoveObjectsEventHandler preMoveObjects;

        public event _DTSGraphEditorEvents_postMoveObjectsEventHandler postMoveObjects;

        public event _DTSGraphEditorEvents_preResizeObjectEventHandler preResizeObject;

        public event _DTSGraphEditorEvents_postResizeObjectEventHandler postResizeObject;

        public event _DTSGraphEditorEvents_preReconnectEdgeEventHandler preReconnectEdge;

        public event _DTSGraphEditorEvents_postReconnectEdgeEventHandler postReconnectEdge;

        public event _DTSGraphEditorEvents_postDropObjectsEventHandler postDropObjects;

        public event _DTSGraphEditorEvents_graphBoundsChangeEventHandler graphBoundsChange;

        /// <summary>
        /// readData and writeData are passed on like the other events, with whatever argument
        /// object the COM side produces.
        /// </summary>
        public event _DTSGraphEditorEvents_readDataEventHandler readData;

        public event _DTSGraphEditorEvents_writeDataEventHandler writeData;

        public event _DTSGraphEditorEvents_postInPlaceEditEventHandler postInPlaceEdit;

        /// <summary>
        /// The OLE drag events come from the COM control's own event interface and are separate
        /// members from the drag events inherited from Control.
        /// </summary>
        public event _DTSGraphEditorEvents_OLEDragDropEventHandler OLEDragDrop;

        public event _DTSGraphEditorEvents_OLEDragEnterEventHandler OLEDragEnter;

        /// <summary>
        /// The only event declared with plain EventHandler; its RaiseOn method takes EventArgs
        /// instead of a typed argument object.
        /// </summary>
        public event EventHandler OLEDragLeave;

        public event _DTSGraphEditorEvents_OLEDragOverEventHandler OLEDragOver;

        /// <summary>
        /// The Event suffix makes these separate members from the KeyDown, KeyPress, KeyUp,
        /// MouseDown, MouseMove and MouseUp events inherited through AxHost. Subscribers must use
        /// these names to receive the COM-side key and mouse events.
        /// </summary>
        public event _DTSGraphEditorEvents_KeyDownEventHandler KeyDownEvent;

        public event _DTSGraphEditorEvents_KeyPressEventHandler KeyPressEvent;

        public event _DTSGraphEditorEvents_KeyUpEventHandler KeyUpEvent;

        public event _DTSGraphEditorEvents_MouseDownEventHandler MouseDownEvent;

        public event _DTSGraphEditorEvents_MouseMoveEventHandler MouseMoveEvent;

        public event _DTSGraphEditorEvents_MouseUpEventHandler MouseUpEvent;
        /// <summary>
        /// Tooltip colours are plain ints read from and written to the COM control. The wrapper
        /// does no conversion to or from System.Drawing.Color.
        /// </summary>
        public virtual int getToolTipTextColor()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getToolTipTextColor", ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.getToolTipTextColor();
            return retVal;
        }

        /// <summary>
        /// Passes textColor to the COM call unchanged; there is no range check here.
        /// </summary>
        public virtual void setToolTipTextColor(int textColor)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setToolTipTextColor", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setToolTipTextColor(textColor);
        }

        /// <summary>
        /// Runs the COM delete on the current selection. The method takes no arguments, so the
        /// selection must be set up before the call.
        /// </summary>
        public virtual void deleteSelected()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("deleteSelected", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.deleteSelected();
        }

        /// <summary>
        /// Both arguments go to the COM call unchanged. logicalPoint is a TSPoint object, whereas
        /// the AtPoint lookups below take plain integer x and y.
        /// </summary>
        public virtual void inPlaceTextEdit(ESRI.ArcGIS.JTX.SoldeTro.TSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.TSPoint logicalPoint)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("inPlaceTextEdit", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.inPlaceTextEdit(graphObject, logicalPoint);
        }

        /// <summary>
        /// Returns the COM result for featureName unchanged.
        /// </summary>
        public virtual bool checkLicense(ESRI.ArcGIS.JTX.SoldeTro.TSLicenseFeature featureName)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("checkLicense", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.checkLicense(featureName);
            return retVal;
        }

        /// <summary>
        /// keyString is forwarded as is; the wrapper neither checks nor stores it.
        /// </summary>
        public virtual void addLicense(string keyString)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("addLicense", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.addLicense(keyString);
        }

        /// <summary>
        /// Forwards the clear to the COM control; licenseErrorText and checkLicense read from the
        /// same object afterwards.
        /// </summary>
        public virtual void clearLicenses()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("clearLicenses", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.clearLicenses();
        }

        /// <summary>
        /// This and the three string getters that follow return the COM string as is. Nothing is
        /// cached, so each call goes to the control and throws if it is not attached.
        /// </summary>
        public virtual string getVersionString()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getVersionString", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.getVersionString();
            return retVal;
        }

        public virtual string getBuildString()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getBuildString", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.getBuildString();
            return retVal;
        }

        public virtual string getTierString()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getTierString", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.getTierString();
            return retVal;
        }

        public virtual string getTrackString()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getTrackString", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.getTrackString();
            return retVal;
        }

        /// <summary>
        /// Short overload. It passes 0 for imageWidth and imageHeight, false for
        /// selectedObjectsOnly, and 0 for both biBits and biCompression, cast to short to match the
        /// COM signature. For example, saveAsBMP(f, r) behaves like saveAsBMP(f, r, 0, 0, false, 0,
        /// 0).
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsBMP(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsBMP", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = this.ocx.saveAsBMP(fileName, logicalGraphRect, 0, 0, false, (short)0, (short)0);
            return retVal;
        }
        /// <summary>
        /// Full overload. All seven arguments go straight to the COM call, and its
        /// TSSaveImageErrorCode is returned unchanged instead of being turned into an exception.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsBMP(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect, int imageWidth, int imageHeight, bool selectedObjectsOnly, short biBits, short biCompression)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsBMP", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = this.ocx.saveAsBMP(fileName, logicalGraphRect, imageWidth, imageHeight, selectedObjectsOnly, biBits, biCompression);
            return retVal;
        }

        /// <summary>
        /// Short overload with the same size and selection defaults as saveAsBMP, plus
        /// qualityPercent 100. saveAsJPG(f, r) behaves like saveAsJPG(f, r, 0, 0, false, 100).
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsJPG(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsJPG", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = this.ocx.saveAsJPG(fileName, logicalGraphRect, 0, 0, false, (short)100);
            return retVal;
        }

        /// <summary>
        /// Full overload; qualityPercent is a short passed through without range checking.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsJPG(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect, int imageWidth, int imageHeight, bool selectedObjectsOnly, short qualityPercent)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsJPG", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = this.ocx.saveAsJPG(fileName, logicalGraphRect, imageWidth, imageHeight, selectedObjectsOnly, qualityPercent);
            return retVal;
        }

        /// <summary>
        /// Builds the ten arguments of the full COM method and calls it through reflection rather
        /// than through this.ocx directly. The defaults are width 0, height 0, selectedObjectsOnly
        /// false and quality 100. They are followed by "border=0" for imageAttributes, an empty
        /// mapAttributes, "target=_blank" for areaAttributes, and addHTTP true.
        /// </summary>
        public virtual string saveAsJPGWithHTML(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsJPGWithHTML", ActiveXInvokeKind.MethodInvoke);
            }
            // Array positions must follow the COM method's parameter order exactly. Values are
            // boxed, and MethodInfo.Invoke does not narrow an int into a short parameter, which is
            // why the quality is written as (short)100.
            object[] paramsArray = new object[10];
            paramsArray[0] = fileName;
            paramsArray[1] = logicalGraphRect;
            paramsArray[2] = 0;
            paramsArray[3] = 0;
            paramsArray[4] = false;
            paramsArray[5] = (short)100;
            paramsArray[6] = "border=0";
            paramsArray[7] = "";
            paramsArray[8] = "target=_blank";
            paramsArray[9] = true;
            // GetMethod looks the member up by name on the TSGraphEditor interface type.
            // MethodInfo.Invoke wraps any exception thrown by the COM call in
            // TargetInvocationException, unlike the direct calls used elsewhere in this class.
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("saveAsJPGWithHTML");
            // Invoke returns object, so the string result is cast back here.
            string retVal = (string)method.Invoke(this.ocx, paramsArray);
            return retVal;
        }

        /// <summary>
        /// Full overload: a direct call with all ten arguments, returning the COM string unchanged.
        /// </summary>
        public virtual string saveAsJPGWithHTML(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect, int imageWidth, int imageHeight, bool selectedObjectsOnly, short qualityPercent, string imageAttributes, string mapAttributes, string areaAttributes, bool addHTTP)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsJPGWithHTML", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.saveAsJPGWithHTML(fileName, logicalGraphRect, imageWidth, imageHeight, selectedObjectsOnly, qualityPercent, imageAttributes, mapAttributes, areaAttributes, addHTTP);
            return retVal;
        }

        /// <summary>
        /// Reflection path with defaults width 0, height 0, selectedObjectsOnly false, transparent
        /// true and an empty emfDescription. The seven slots follow the full overload's parameter
        /// order.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsEMF(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsEMF", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[7];
            paramsArray[0] = fileName;
            paramsArray[1] = logicalGraphRect;
            paramsArray[2] = 0;
            paramsArray[3] = 0;
            paramsArray[4] = false;
            paramsArray[5] = true;
            paramsArray[6] = "";
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("saveAsEMF");
            // The boxed enum returned by Invoke is unboxed straight to TSSaveImageErrorCode.
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = (ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode)method.Invoke(this.ocx, paramsArray);
            return retVal;
        }

        /// <summary>
        /// Full overload, forwarded directly; transparent and emfDescription go to the COM call
        /// unchanged.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode saveAsEMF(string fileName, ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect, int imageWidth, int imageHeight, bool selectedObjectsOnly, bool transparent, string emfDescription)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("saveAsEMF", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSSaveImageErrorCode retVal = this.ocx.saveAsEMF(fileName, logicalGraphRect, imageWidth, imageHeight, selectedObjectsOnly, transparent, emfDescription);
            return retVal;
        }

        /// <summary>
        /// The defaults here differ from the save overloads: width and height 0,
        /// selectedObjectsOnly true, enhancedMetafile false and transparent true. For example,
        /// copyToClipboard(r) sets selectedObjectsOnly, whereas saveAsBMP(f, r) passes false for
        /// the same flag.
        /// </summary>
        public virtual bool copyToClipboard(ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("copyToClipboard", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.copyToClipboard(logicalGraphRect, 0, 0, true, false, true);
            return retVal;
        }

        /// <summary>
        /// Full overload; returns the COM bool unchanged.
        /// </summary>
        public virtual bool copyToClipboard(ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalGraphRect, int imageWidth, int imageHeight, bool selectedObjectsOnly, bool enhancedMetafile, bool transparent)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("copyToClipboard", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.copyToClipboard(logicalGraphRect, imageWidth, imageHeight, selectedObjectsOnly, enhancedMetafile, transparent);
            return retVal;
        }

        /// <summary>
        /// Returns the TSDList from the COM call for rect within graph, without changing it.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSDList buildListTouchingRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect rect, ESRI.ArcGIS.JTX.SoldeTro.TSGraph graph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("buildListTouchingRect", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSDList retVal = this.ocx.buildListTouchingRect(rect, graph);
            return retVal;
        }

        /// <summary>
        /// The three-argument hit tests pass deep = false; use the four-argument overloads to pass
        /// true. The effect of deep is decided by the COM control.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSEdge edgeAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("edgeAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSEdge retVal = this.ocx.edgeAtPoint(x, y, startGraph, false);
            return retVal;
        }

        /// <summary>
        /// Full hit test with deep passed through as given.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSEdge edgeAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph, bool deep)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("edgeAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSEdge retVal = this.ocx.edgeAtPoint(x, y, startGraph, deep);
            return retVal;
        }

        /// <summary>
        /// Unlike the other hit tests, this one takes no startGraph or deep argument.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraph graphAtPoint(int x, int y)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("graphAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSGraph retVal = this.ocx.graphAtPoint(x, y);
            return retVal;
        }

        /// <summary>
        /// Short overload with deep = false, like edgeAtPoint.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraphObject graphObjectAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("graphObjectAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSGraphObject retVal = this.ocx.graphObjectAtPoint(x, y, startGraph, false);
            return retVal;
        }

        /// <summary>
        /// Full overload; the result type is the general TSGraphObject rather than a specific kind
        /// such as node or edge.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSGraphObject graphObjectAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph, bool deep)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("graphObjectAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSGraphObject retVal = this.ocx.graphObjectAtPoint(x, y, startGraph, deep);
            return retVal;
        }

        /// <summary>
        /// Short overload with deep = false.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSLabel labelAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("labelAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSLabel retVal = this.ocx.labelAtPoint(x, y, startGraph, false);
            return retVal;
        }

        /// <summary>
        /// Full overload with deep passed through.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSLabel labelAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph, bool deep)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("labelAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSLabel retVal = this.ocx.labelAtPoint(x, y, startGraph, deep);
            return retVal;
        }

        /// <summary>
        /// Short overload with deep = false.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSNode nodeAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("nodeAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSNode retVal = this.ocx.nodeAtPoint(x, y, startGraph, false);
            return retVal;
        }

        /// <summary>
        /// Full overload with deep passed through.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSNode nodeAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph, bool deep)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("nodeAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSNode retVal = this.ocx.nodeAtPoint(x, y, startGraph, deep);
            return retVal;
        }

        /// <summary>
        /// Short overload with deep = false.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSConnector connectorAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("connectorAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSConnector retVal = this.ocx.connectorAtPoint(x, y, startGraph, false);
            return retVal;
        }

        /// <summary>
        /// Full overload with deep passed through.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSConnector connectorAtPoint(int x, int y, ESRI.ArcGIS.JTX.SoldeTro.TSGraph startGraph, bool deep)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("connectorAtPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSConnector retVal = this.ocx.connectorAtPoint(x, y, startGraph, deep);
            return retVal;
        }

        /// <summary>
        /// Passes immediateUpdate = false. The invalidate overloads differ only in that flag and in
        /// which rectangle, if any, they pass.
        /// </summary>
        public virtual void invalidate()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidate", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidate(false);
        }

        /// <summary>
        /// immediateUpdate goes to the COM call unchanged.
        /// </summary>
        public virtual void invalidate(bool immediateUpdate)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidate", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidate(immediateUpdate);
        }

        /// <summary>
        /// Takes a device-coordinate rectangle, unlike invalidateLogicalRect below; both short
        /// forms default immediateUpdate to false.
        /// </summary>
        public virtual void invalidateDeviceRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect rect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidateDeviceRect", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidateDeviceRect(rect, false);
        }

        /// <summary>
        /// Full overload; rect and the flag are forwarded as given.
        /// </summary>
        public virtual void invalidateDeviceRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect rect, bool immediateUpdate)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidateDeviceRect", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidateDeviceRect(rect, immediateUpdate);
        }

        /// <summary>
        /// Same pattern as invalidateDeviceRect, but with a rectangle in logical coordinates.
        /// </summary>
        public virtual void invalidateLogicalRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalRect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidateLogicalRect", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidateLogicalRect(logicalRect, false);
        }

        /// <summary>
        /// Full overload; logicalRect and the flag are forwarded as given.
        /// </summary>
        public virtual void invalidateLogicalRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect logicalRect, bool immediateUpdate)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("invalidateLogicalRect", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.invalidateLogicalRect(logicalRect, immediateUpdate);
        }

        /// <summary>
        /// Takes no arguments and returns whatever point the COM control currently reports in
        /// device terms.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSPoint devicePoint()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("devicePoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSPoint retVal = this.ocx.devicePoint();
            return retVal;
        }

        /// <summary>
        /// Logical-coordinate counterpart of devicePoint, also taken straight from the COM control.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSPoint logicalPoint()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("logicalPoint", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSPoint retVal = this.ocx.logicalPoint();
            return retVal;
        }

        /// <summary>
        /// Coordinates are doubles passed unchanged; compare getPageCenter, which reads the centre
        /// back.
        /// </summary>
        public virtual void centerPageAt(double x, double y)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("centerPageAt", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.centerPageAt(x, y);
        }

        /// <summary>
        /// Forwarded with no arguments; the zoom and scroll that result are decided by the COM
        /// control.
        /// </summary>
        public virtual void fitInWindow()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("fitInWindow", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.fitInWindow();
        }

        /// <summary>
        /// x and y act as output slots passed by ref, and the COM call writes the page centre into
        /// them. This wrapper never reads their incoming values.
        /// </summary>
        public virtual void getPageCenter(ref double x, ref double y)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getPageCenter", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.getPageCenter(ref x, ref y);
        }

        /// <summary>
        /// dx and dy are doubles forwarded unchanged.
        /// </summary>
        public virtual void scrollBy(double dx, double dy)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("scrollBy", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.scrollBy(dx, dy);
        }

        /// <summary>
        /// Passes fitRangeToGraph = true, the opposite of the false defaults used by invalidate and
        /// the hit tests.
        /// </summary>
        public virtual void updateScrollRanges()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("updateScrollRanges", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.updateScrollRanges(true);
        }

        /// <summary>
        /// The flag is forwarded as given.
        /// </summary>
        public virtual void updateScrollRanges(bool fitRangeToGraph)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("updateScrollRanges", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.updateScrollRanges(fitRangeToGraph);
        }

        /// <summary>
        /// Reads the current zoom as a double. The zoom method below sets it; its parameter is also
        /// named zoomLevel and hides this method's name only inside that method.
        /// </summary>
        public virtual double zoomLevel()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("zoomLevel", ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = this.ocx.zoomLevel();
            return retVal;
        }

        /// <summary>
        /// The value is passed to the COM control without range checking.
        /// </summary>
        public virtual void zoom(double zoomLevel)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("zoom", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.zoom(zoomLevel);
        }

        /// <summary>
        /// rect is forwarded unchanged to the COM zoom call.
        /// </summary>
        public virtual void zoomToRect(ESRI.ArcGIS.JTX.SoldeTro.TSRect rect)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("zoomToRect", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.zoomToRect(rect);
        }

        /// <summary>
        /// Forwarded with no arguments; it acts on whatever the COM control has selected.
        /// </summary>
        public virtual void blinkSelectedObjects()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("blinkSelectedObjects", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.blinkSelectedObjects();
        }

        /// <summary>
        /// eventType is passed unchanged to the COM call.
        /// </summary>
        public virtual void sendMouseEvent(ESRI.ArcGIS.JTX.SoldeTro.TSMouseEventType eventType)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("sendMouseEvent", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.sendMouseEvent(eventType);
        }

        /// <summary>
        /// Colours are ints. isTransparent only asks the COM control, while makeOpaque and
        /// makeTransparent change the caller's variable through ref.
        /// </summary>
        public virtual bool isTransparent(int color)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("isTransparent", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.isTransparent(color);
            return retVal;
        }

        /// <summary>
        /// color is passed by ref, so the COM call rewrites the caller's variable in place; there
        /// is no return value.
        /// </summary>
        public virtual void makeOpaque(ref int color)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("makeOpaque", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.makeOpaque(ref color);
        }

        /// <summary>
        /// Same ref pattern as makeOpaque: the caller's int is updated in place.
        /// </summary>
        public virtual void makeTransparent(ref int color)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("makeTransparent", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.makeTransparent(ref color);
        }

        /// <summary>
        /// Short overload that enables both scroll bars by passing tsBoth and true.
        /// </summary>
        public virtual void enableScrollBars()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("enableScrollBars", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.enableScrollBars(ESRI.ArcGIS.JTX.SoldeTro.TSScrollBarType.tsBoth, true);
        }

        /// <summary>
        /// Full overload; scrollBarType and bEnable are forwarded as given.
        /// </summary>
        public virtual void enableScrollBars(ESRI.ArcGIS.JTX.SoldeTro.TSScrollBarType scrollBarType, bool bEnable)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("enableScrollBars", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.enableScrollBars(scrollBarType, bEnable);
        }

        /// <summary>
        /// Queries with tsBoth; the one-argument overload below asks about a chosen bar.
        /// </summary>
        public virtual bool isScrollBarEnabled()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("isScrollBarEnabled", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.isScrollBarEnabled(ESRI.ArcGIS.JTX.SoldeTro.TSScrollBarType.tsBoth);
            return retVal;
        }

        /// <summary>
        /// Returns the COM answer for scrollBarType unchanged.
        /// </summary>
        public virtual bool isScrollBarEnabled(ESRI.ArcGIS.JTX.SoldeTro.TSScrollBarType scrollBarType)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("isScrollBarEnabled", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.isScrollBarEnabled(scrollBarType);
            return retVal;
        }

        /// <summary>
        /// Reflection path with an empty documentTitle and both showPrintDialog and
        /// showProgressDialog set to true. Invoke's return value is discarded.
        /// </summary>
        public virtual void printGraph()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("printGraph", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[3];
            paramsArray[0] = "";
            paramsArray[1] = true;
            paramsArray[2] = true;
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("printGraph");
            method.Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Full overload, called directly with the three arguments as given.
        /// </summary>
        public virtual void printGraph(string documentTitle, bool showPrintDialog, bool showProgressDialog)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("printGraph", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.printGraph(documentTitle, showPrintDialog, showProgressDialog);
        }

        /// <summary>
        /// Keeps windowTitle, and passes an empty documentTitle and canMoveParent true through
        /// reflection.
        /// </summary>
        public virtual void printPreview(string windowTitle)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("printPreview", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[3];
            paramsArray[0] = windowTitle;
            paramsArray[1] = "";
            paramsArray[2] = true;
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("printPreview");
            method.Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Full overload, forwarded directly.
        /// </summary>
        public virtual void printPreview(string windowTitle, string documentTitle, bool canMoveParent)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("printPreview", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.printPreview(windowTitle, documentTitle, canMoveParent);
        }

        /// <summary>
        /// Reads the name from the COM control; setAppName below writes it, and this wrapper stores
        /// no copy.
        /// </summary>
        public virtual string getAppName()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getAppName", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.getAppName();
            return retVal;
        }

        /// <summary>
        /// appName goes to the COM control unchanged.
        /// </summary>
        public virtual void setAppName(string appName)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setAppName", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setAppName(appName);
        }

        /// <summary>
        /// The flag goes straight to the COM control. Nothing in this wrapper records whether
        /// redraw is currently off.
        /// </summary>
        public virtual void setRedraw(bool redraw)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setRedraw", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setRedraw(redraw);
        }

        /// <summary>
        /// Reflection path that shows both help buttons and passes tsedialog.chm then
        /// tsedialog.hlp, in the order helpFileName, contextHelpFileName used by the full overload.
        /// </summary>
        public virtual void loadPrintSetupDialog()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadPrintSetupDialog", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[4];
            paramsArray[0] = true;
            paramsArray[1] = true;
            paramsArray[2] = "tsedialog.chm";
            paramsArray[3] = "tsedialog.hlp";
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("loadPrintSetupDialog");
            method.Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Full overload; all four arguments are forwarded directly.
        /// </summary>
        public virtual void loadPrintSetupDialog(bool showHelpButton, bool showContextHelpButton, string helpFileName, string contextHelpFileName)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadPrintSetupDialog", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.loadPrintSetupDialog(showHelpButton, showContextHelpButton, helpFileName, contextHelpFileName);
        }

        /// <summary>
        /// Fills all 21 arguments of the full COM method and invokes it through reflection. Any
        /// change to that COM signature has to be mirrored in this array's length and order.
        /// </summary>
        public virtual void loadPrintSetupDialogWithDefaults()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadPrintSetupDialogWithDefaults", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[21];
            // Slots 0 to 3 match the help arguments of loadPrintSetupDialog: both buttons on, then
            // the two help file names.
            paramsArray[0] = true;
            paramsArray[1] = true;
            paramsArray[2] = "tsedialog.chm";
            paramsArray[3] = "tsedialog.hlp";
            // Slots 4 to 8: print area tsCurrentGraphLogicalContents, scale by tsPageSize, 1 page
            // column, 1 page row, and caption printing on.
            paramsArray[4] = ESRI.ArcGIS.JTX.SoldeTro.TSPrintArea.tsCurrentGraphLogicalContents;
            paramsArray[5] = ESRI.ArcGIS.JTX.SoldeTro.TSPrintScaleBy.tsPageSize;
            paramsArray[6] = 1;
            paramsArray[7] = 1;
            paramsArray[8] = true;
            // Slots 9 to 12: caption Untitled, caption colour 0, caption font null and caption
            // position tsCenterTop. The null font is passed as is, whereas the full overload
            // converts a Font through GetIFontFromFont.
            paramsArray[9] = "Untitled";
            paramsArray[10] = 0;
            paramsArray[11] = null;
            paramsArray[12] = ESRI.ArcGIS.JTX.SoldeTro.TSPrintCaptionPosition.tsCenterTop;
            // Slots 13 to 20: border on, margin 0.5, border width 1.0, border colour 0, crop marks
            // and page numbers on, background and grid off. The margin and width are double
            // literals so that they match double parameters under Invoke.
            paramsArray[13] = true;
            paramsArray[14] = 0.5;
            paramsArray[15] = 1.0;
            paramsArray[16] = 0;
            paramsArray[17] = true;
            paramsArray[18] = true;
            paramsArray[19] = false;
            paramsArray[20] = false;
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("loadPrintSetupDialogWithDefaults");
            method.Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Same 21 parameters in the same order as the reflection path above. Only
        /// defaultCaptionLogFont is converted before the direct call.
        /// </summary>
        public virtual void loadPrintSetupDialogWithDefaults(bool showHelpButton, bool showContextHelpButton, string helpFileName, string contextHelpFileName, TSPrintArea defaultPrintArea, TSPrintScaleBy defaultScaleBy, int defaultNumberOfPageColumns, int defaultNumberOfPageRows, bool defaultPrintCaption, string defaultCaption, int defaultCaptionColor, System.Drawing.Font defaultCaptionLogFont, TSPrintCaptionPosition defaultCaptionPosition, bool defaultPrintBorder, double defaultMarginSize, double defaultBorderWidth, int defaultBorderColor, bool defaultPrintCropMarks, bool defaultPrintPageNumbers, bool defaultPrintBackground, bool defaultPrintGrid)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadPrintSetupDialogWithDefaults", ActiveXInvokeKind.MethodInvoke);
            }
            // AxHost.GetIFontFromFont turns the .NET Font into a COM font object. The cast to
            // stdole.StdFont throws InvalidCastException if the returned object does not support
            // that interface.
            stdole.StdFont z_defaultCaptionLogFont = (stdole.StdFont)AxHost.GetIFontFromFont(defaultCaptionLogFont);
            this.ocx.loadPrintSetupDialogWithDefaults(showHelpButton, showContextHelpButton, helpFileName, contextHelpFileName, defaultPrintArea, defaultScaleBy, defaultNumberOfPageColumns, defaultNumberOfPageRows, defaultPrintCaption, defaultCaption, defaultCaptionColor, z_defaultCaptionLogFont, defaultCaptionPosition, defaultPrintBorder, defaultMarginSize, defaultBorderWidth, defaultBorderColor, defaultPrintCropMarks, defaultPrintPageNumbers, defaultPrintBackground, defaultPrintGrid);
        }

        /// <summary>
        /// Forwarded with no arguments; unlike the other print dialogs it has no help-file
        /// parameters.
        /// </summary>
        public virtual void loadSystemPrintDialog()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadSystemPrintDialog", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.loadSystemPrintDialog();
        }

        /// <summary>
        /// Reflection path with an empty initialFilename, both help buttons on and the tsedialog
        /// help files. Returns the string from the call, cast from Invoke's object result.
        /// </summary>
        public virtual string loadSaveAsImageDialog()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadSaveAsImageDialog", ActiveXInvokeKind.MethodInvoke);
            }
            object[] paramsArray = new object[5];
            paramsArray[0] = "";
            paramsArray[1] = true;
            paramsArray[2] = true;
            paramsArray[3] = "tsedialog.chm";
            paramsArray[4] = "tsedialog.hlp";
            Type type = typeof(ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor);
            System.Reflection.MethodInfo method = type.GetMethod("loadSaveAsImageDialog");
            string retVal = (string)method.Invoke(this.ocx, paramsArray);
            return retVal;
        }

        /// <summary>
        /// Full overload; returns the COM string unchanged.
        /// </summary>
        public virtual string loadSaveAsImageDialog(string initialFilename, bool showHelpButton, bool showContextHelpButton, string helpFileName, string contextHelpFileName)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadSaveAsImageDialog", ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.loadSaveAsImageDialog(initialFilename, showHelpButton, showContextHelpButton, helpFileName, contextHelpFileName);
            return retVal;
        }

        /// <summary>
        /// Passes min -999999 and max 999999. buffer is by ref, so the caller's string is replaced
        /// by whatever the COM dialog writes back, and the bool result comes from the same call.
        /// </summary>
        public virtual bool loadInputDialog(string caption, string prompt, ref string buffer, ESRI.ArcGIS.JTX.SoldeTro.TSInputDialogType dialogType)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadInputDialog", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.loadInputDialog(caption, prompt, ref buffer, dialogType, -999999, 999999);
            return retVal;
        }

        /// <summary>
        /// Full overload; min and max are doubles forwarded without checking that min is not
        /// greater than max.
        /// </summary>
        public virtual bool loadInputDialog(string caption, string prompt, ref string buffer, ESRI.ArcGIS.JTX.SoldeTro.TSInputDialogType dialogType, double min, double max)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("loadInputDialog", ActiveXInvokeKind.MethodInvoke);
            }
            bool retVal = this.ocx.loadInputDialog(caption, prompt, ref buffer, dialogType, min, max);
            return retVal;
        }

        /// <summary>
        /// Also the target of the delegate registered in the constructor, so AxHost's about-box
        /// command fails with InvalidActiveXStateException until the COM object is attached.
        /// </summary>
        public virtual void AboutBox()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// key and modKeys are ref slots that the COM call fills in for action; their incoming
        /// values are not read here.
        /// </summary>
        public virtual void getQuickKey(ESRI.ArcGIS.JTX.SoldeTro.TSQuickKeyAction action, ref int key, ref ESRI.ArcGIS.JTX.SoldeTro.TSModKey modKeys)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getQuickKey", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.getQuickKey(action, ref key, ref modKeys);
        }

        /// <summary>
        /// Forwards the binding for action; this wrapper does not check it against bindings made
        /// for other actions.
        /// </summary>
        public virtual void setQuickKey(ESRI.ArcGIS.JTX.SoldeTro.TSQuickKeyAction action, int key, ESRI.ArcGIS.JTX.SoldeTro.TSModKey modKeys)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setQuickKey", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setQuickKey(action, key, modKeys);
        }

        /// <summary>
        /// A separate COM call from setQuickKey with the same argument shape; the wrapper does not
        /// compare the two bindings.
        /// </summary>
        public virtual void setAlternateQuickKey(ESRI.ArcGIS.JTX.SoldeTro.TSQuickKeyAction action, int key, ESRI.ArcGIS.JTX.SoldeTro.TSModKey modKeys)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setAlternateQuickKey", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setAlternateQuickKey(action, key, modKeys);
        }

        /// <summary>
        /// Returns the delay as an int from the COM control.
        /// </summary>
        public virtual int getToolTipInitialDelayTime()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getToolTipInitialDelayTime", ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.getToolTipInitialDelayTime();
            return retVal;
        }

        /// <summary>
        /// The value is forwarded in milliseconds, as the parameter name states, with no range
        /// check.
        /// </summary>
        public virtual void setToolTipInitialDelayTime(int milliseconds)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setToolTipInitialDelayTime", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setToolTipInitialDelayTime(milliseconds);
        }

        /// <summary>
        /// Returns the margins packed in a TSRect from the COM control.
        /// </summary>
        public virtual ESRI.ArcGIS.JTX.SoldeTro.TSRect getToolTipMargins()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getToolTipMargins", ActiveXInvokeKind.MethodInvoke);
            }
            ESRI.ArcGIS.JTX.SoldeTro.TSRect retVal = this.ocx.getToolTipMargins();
            return retVal;
        }

        /// <summary>
        /// Takes four ints in left, top, right, bottom order, while getToolTipMargins returns them
        /// packed in a TSRect.
        /// </summary>
        public virtual void setToolTipMargins(int left, int top, int right, int bottom)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setToolTipMargins", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setToolTipMargins(left, top, right, bottom);
        }

        /// <summary>
        /// Returns the COM maximum width unchanged.
        /// </summary>
        public virtual int getToolTipMaxWidth()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getToolTipMaxWidth", ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.getToolTipMaxWidth();
            return retVal;
        }

        /// <summary>
        /// maxWidth is forwarded without validation.
        /// </summary>
        public virtual void setToolTipMaxWidth(int maxWidth)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setToolTipMaxWidth", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setToolTipMaxWidth(maxWidth);
        }

        /// <summary>
        /// Background colour as an int, read straight from the COM control.
        /// </summary>
        public virtual int getToolTipBkColor()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getToolTipBkColor", ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.getToolTipBkColor();
            return retVal;
        }

        /// <summary>
        /// backgroundColor is forwarded as a plain int, with no Color conversion.
        /// </summary>
        public virtual void setToolTipBkColor(int backgroundColor)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("setToolTipBkColor", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setToolTipBkColor(backgroundColor);
        }

        /// <summary>
        /// Connects the COM control's _DTSGraphEditorEvents connection point to a new multicaster
        /// built around this control. It reads this.ocx, so it relies on AttachInterfaces having
        /// set it. If ocx is null or the connection fails, the exception is swallowed, cookie stays
        /// null, and no COM events reach the public events.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The sink is created before the cookie because the connection call needs a live
                // sink object. It receives this control as its way back to the RaiseOn methods.
                this.eventMulticaster = new AxTSUnicodeGraphEditorControlEventMulticaster(this);
                // typeof(_DTSGraphEditorEvents) selects which COM event interface to connect. The
                // returned cookie is what DetachSink later disconnects.
                cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ESRI.ArcGIS.JTX.SoldeTro._DTSGraphEditorEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Disconnects through the cookie. If CreateSink never produced one, the call on null
        /// throws and the catch absorbs it, so detaching does not raise an error to the caller.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Casts the object from GetOcx to the TSGraphEditor interface and stores it in ocx, which
        /// every wrapper member depends on. A failed cast is caught and leaves ocx as it was, so if
        /// it was null the failure only appears later as InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = (ESRI.ArcGIS.JTX.SoldeTro.TSGraphEditor)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Each RaiseOn method tests its event for subscribers and calls them with the sender and
        /// argument object it was given. With no subscribers the call does nothing. The sender is
        /// passed through, so handlers see whatever the caller supplied, not necessarily this
        /// control.
        /// </summary>
        internal void RaiseOnleftMouseDownOnObject(object sender, _DTSGraphEditorEvents_leftMouseDownOnObjectEvent e)
        {
            if (leftMouseDownOnObject != null)
                leftMouseDownOnObject(sender, e);
        }
        /// <summary>
        /// Same pattern; the argument type matches the COM event of the same name.
        /// </summary>
        internal void RaiseOnleftMouseUpOnObject(object sender, _DTSGraphEditorEvents_leftMouseUpOnObjectEvent e)
        {
            if (leftMouseUpOnObject != null)
                leftMouseUpOnObject(sender, e);
        }
        internal void RaiseOnrightMouseDownOnObject(object sender, _DTSGraphEditorEvents_rightMouseDownOnObjectEvent e)
        {
            if (rightMouseDownOnObject != null)
                rightMouseDownOnObject(sender, e);
        }
        internal void RaiseOnrightMouseUpOnObject(object sender, _DTSGraphEditorEvents_rightMouseUpOnObjectEvent e)
        {
            if (rightMouseUpOnObject != null)
                rightMouseUpOnObject(sender, e);
        }
        internal void RaiseOndoubleClickOnObject(object sender, _DTSGraphEditorEvents_doubleClickOnObjectEvent e)
        {
            if (doubleClickOnObject != null)
                doubleClickOnObject(sender, e);
        }
        internal void RaiseOnmouseMoveOnObject(object sender, _DTSGraphEditorEvents_mouseMoveOnObjectEvent e)
        {
            if (mouseMoveOnObject != null)
                mouseMoveOnObject(sender, e);
        }
        /// <summary>
        /// Handlers run synchronously inside this call, so a slow handler delays whatever code
        /// invoked the RaiseOn method.
        /// </summary>
        internal void RaiseOnlayoutPropertyChange(object sender, _DTSGraphEditorEvents_layoutPropertyChangeEvent e)
        {
            if (layoutPropertyChange != null)
                layoutPropertyChange(sender, e);
        }
        /// <summary>
        /// Forwards preLayout exactly as received; the matching postLayout comes through its own
        /// method with no shared state.
        /// </summary>
        internal void RaiseOnpreLayout(object sender, _DTSGraphEditorEvents_preLayoutEvent e)
        {
            if (preLayout != null)
                preLayout(sender, e);
        }
        internal void RaiseOnpostLayout(object sender, _DTSGraphEditorEvents_postLayoutEvent e)
        {
            if (postLayout != null)
                postLayout(sender, e);
        }
        /// <summary>
        /// preSelect and postSelect are raised separately; nothing here links one call to the
        /// other.
        /// </summary>
        internal void RaiseOnpreSelect(object sender, _DTSGraphEditorEvents_preSelectEvent e)
        {
            if (preSelect != null)
                preSelect(sender, e);
        }
        internal void RaiseOnpostSelect(object sender, _DTSGraphEditorEvents_postSelectEvent e)
        {
            if (postSelect != null)
                postSelect(sender, e);
        }
        /// <summary>
        /// Scroll and zoom notifications follow the same null-checked forwarding.
        /// </summary>
        internal void RaiseOnpreScrollZoom(object sender, _DTSGraphEditorEvents_preScrollZoomEvent e)
        {
            if (preScrollZoom != null)
                preScrollZoom(sender, e);
        }
        internal void RaiseOnpostScrollZoom(object sender, _DTSGraphEditorEvents_postScrollZoomEvent e)
        {
            if (postScrollZoom != null)
                postScrollZoom(sender, e);
        }
        internal void RaiseOnpostDrawMarquee(object sender, _DTSGraphEditorEvents_postDrawMarqueeEvent e)
        {
            if (postDrawMarquee != null)
                postDrawMarquee(sender, e);
        }
        internal void RaiseOnswitchToStandardTool(object sender, _DTSGraphEditorEvents_switchToStandardToolEvent e)
        {
            if (switchToStandardTool != null)
                switchToStandardTool(sender, e);
        }
        internal void RaiseOndialogClose(object sender, _DTSGraphEditorEvents_dialogCloseEvent e)
        {
            if (dialogClose != null)
                dialogClose(sender, e);
        }
        internal void RaiseOnpostAddObject(object sender, _DTSGraphEditorEvents_postAddObjectEvent e)
        {
            if (postAddObject != null)
                postAddObject(sender, e);
        }
        internal void RaiseOnpreAddEdge(object sender, _DTSGraphEditorEvents_preAddEdgeEvent e)
        {
            if (preAddEdge != null)
                preAddEdge(sender, e);
        }
        /// <summary>
        /// The e object goes to subscribers as received. This method reads nothing from it and
        /// returns nothing, so any result a handler sets stays on e for the code that passed it in.
        /// </summary>
        internal void RaiseOnpreDeleteObject(object sender, _DTSGraphEditorEvents_preDeleteObjectEvent e)
        {
            if (preDeleteObject != null)
                preDeleteObject(sender, e);
        }
        internal void RaiseOnpostDeleteObjects(object sender, _DTSGraphEditorEvents_postDeleteObjectsEvent e)
        {
            if (postDeleteObjects != null)
                postDeleteObjects(sender, e);
        }
        internal void RaiseOnpostPaste(object sender, _DTSGraphEditorEvents_postPasteEvent e)
        {
            if (postPaste != null)
                postPaste(sender, e);
        }
        internal void RaiseOnpreTransferObjects(object sender, _DTSGraphEditorEvents_preTransferObjectsEvent e)
        {
            if (preTransferObjects != null)
                preTransferObjects(sender, e);
        }
        internal void RaiseOnpostTransferObjects(object sender, _DTSGraphEditorEvents_postTransferObjectsEvent e)
        {
            if (postTransferObjects != null)
                postTransferObjects(sender, e);
        }
        internal void RaiseOnpreMoveObjects(object sender, _DTSGraphEditorEvents_preMoveObjectsEvent e)
        {
            if (preMoveObjects != null)
                preMoveObjects(sender, e);
        }
        internal void RaiseOnpostMoveObjects(object sender, _DTSGraphEditorEvents_postMoveObjectsEvent e)
        {
            if (postMoveObjects != null)
                postMoveObjects(sender, e);
        }
        internal void RaiseOnpreResizeObject(object sender, _DTSGraphEditorEvents_preResizeObjectEvent e)
        {
            if (preResizeObject != null)
                preResizeObject(sender, e);
        }
        internal void RaiseOnpostResizeObject(object sender, _DTSGraphEditorEvents_postResizeObjectEvent e)
        {
            if (postResizeObject != null)
                postResizeObject(sender, e);
        }
        internal void RaiseOnpreReconnectEdge(object sender, _DTSGraphEditorEvents_preReconnectEdgeEvent e)
        {
            if (preReconnectEdge != null)
                preReconnectEdge(sender, e);
        }
        internal void RaiseOnpostReconnectEdge(object sender, _DTSGraphEditorEvents_postReconnectEdgeEvent e)
        {
            if (postReconnectEdge != null)
                postReconnectEdge(sender, e);
        }
        internal void RaiseOnpostDropObjects(object sender, _DTSGraphEditorEvents_postDropObjectsEvent e)
        {
            if (postDropObjects != null)
                postDropObjects(sender, e);
        }
        internal void RaiseOngraphBoundsChange(object sender, _DTSGraphEditorEvents_graphBoundsChangeEvent e)
        {
            if (graphBoundsChange != null)
                graphBoundsChange(sender, e);
        }
        /// <summary>
        /// readData and writeData use the same pattern as the rest, with typed argument objects
        /// from the COM interface.
        /// </summary>
        internal void RaiseOnreadData(object sender, _DTSGraphEditorEvents_readDataEvent e)
        {
            if (readData != null)
                readData(sender, e);
        }
        internal void RaiseOnwriteData(object sender, _DTSGraphEditorEvents_writeDataEvent e)
        {
            if (writeData != null)
                writeData(sender, e);
        }
        internal void RaiseOnpostInPlaceEdit(object sender, _DTSGraphEditorEvents_postInPlaceEditEvent e)
        {
            if (postInPlaceEdit != null)
                postInPlaceEdit(sender, e);
        }
        internal void RaiseOnOLEDragDrop(object sender, _DTSGraphEditorEvents_OLEDragDropEvent e)
        {
            if (OLEDragDrop != null)
                OLEDragDrop(sender, e);
        }
        internal void RaiseOnOLEDragEnter(object sender, _DTSGraphEditorEvents_OLEDragEnterEvent e)
        {
            if (OLEDragEnter != null)
                OLEDragEnter(sender, e);
        }
        /// <summary>
        /// Takes plain EventArgs to match the EventHandler type of OLEDragLeave.
        /// </summary>
        internal void RaiseOnOLEDragLeave(object sender, EventArgs e)
        {
            if (OLEDragLeave != null)
                OLEDragLeave(sender, e);
        }
        internal void RaiseOnOLEDragOver(object sender, _DTSGraphEditorEvents_OLEDragOverEvent e)
        {
            if (OLEDragOver != null)
                OLEDragOver(sender, e);
        }
        /// <summary>
        /// Raises the COM-side key event, which is a separate member from the KeyDown event
        /// inherited through AxHost.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, _DTSGraphEditorEvents_KeyDownEvent e)
        {
            if (KeyDownEvent != null)
                KeyDownEvent(sender, e);
        }
        internal void RaiseOnKeyPressEvent(object sender, _DTSGraphEditorEvents_KeyPressEvent e)
        {
            if (KeyPressEvent != null)
                KeyPressEvent(sender, e);
        }
        internal void RaiseOnKeyUpEvent(object sender, _DTSGraphEditorEvents_KeyUpEvent e)
        {
            if (KeyUpEvent != null)
                KeyUpEvent(sender, e);
        }
        /// <summary>
        /// Raises the COM-side mouse event; the inherited MouseDown event is not involved.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, _DTSGraphEditorEvents_MouseDownEvent e)
        {
            if (MouseDownEvent != null)
                MouseDownEvent(sender, e);
        }
        internal void RaiseOnMouseMoveEvent(object sender, _DTSGraphEditorEvents_MouseMoveEvent e)
        {
            if (MouseMoveEvent != null)
                MouseMoveEvent(sender, e);
        }
        /// <summary>
        /// Last of the 44 forwarding methods, one for each public event above.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _DTSGraphEditorEvents_MouseUpEvent e)
        {
            if (MouseUpEvent != null)
                MouseUpEvent(sender, e);
        }
    }
}
