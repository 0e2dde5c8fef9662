/*
 * Declares managed wrappers for four COM classes in the geoprocessing namespace: a tracker that
 * implements ITrackCancel, IProgressor and IStepProgressor, an IGPFunction class, an IGPValue
 * class for spatial references, and the IGPDataType that goes with it. Each class is a ComImport
 * coclass, and its Guid is the CLSID. Creating one with new makes the runtime create the COM
 * object. Every extern member then forwards to that object. No state is held on the managed side:
 * values, ranges, timers and messages all live in the COM object. The marshaling attributes fix
 * how strings (BSTR), interface pointers and VARIANTs cross the boundary.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// One COM object combines cancel tracking, both progressor interfaces, the message callback
    /// and the job-tracking interfaces. Because it implements ITrackCancel, the same instance can
    /// be passed as the TrackCancel argument of IGPFunction.Execute further down, while other code
    /// reads progress from it.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("f6fab3c2-2427-4f83-8a20-cac94b817975")]
    public class GPServerTrackCancelClass : GPServerTrackCancel, ESRI.ArcGIS.esriSystem.ITrackCancel, ESRI.ArcGIS.esriSystem.IProgressor, ESRI.ArcGIS.esriSystem.IStepProgressor, ESRI.ArcGIS.Geodatabase.IGPMessagesCallback, IGPServerTrackCancel, IGPServerTrackCancel2
    {
        /// <summary>
        /// Get and set both forward to the COM object. The setter's value is marked In, so it is
        /// only copied into the call and nothing is written back.
        /// </summary>
        public virtual extern int CheckTime
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Both accessors exchange a raw COM interface pointer. Whatever IProgressor is assigned
        /// must therefore be an object the runtime can expose to COM.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IProgressor Progressor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Cancel();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();

        /// <summary>
        /// The boolean comes back from the COM call. The managed side computes nothing itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Continue();

        public virtual extern bool ProcessMessages
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// The window handle travels as a plain 32-bit int under the OLE_HANDLE alias. Both
        /// arguments are passed in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StartTimer([In, ComAliasName("esriSystem.OLE_HANDLE")] int hWnd, [In] int Milliseconds);

        /// <summary>
        /// Read-only on the managed side, so only the COM object changes this flag.
        /// </summary>
        public virtual extern bool TimerFired
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StopTimer();

        public virtual extern bool CancelOnClick
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        public virtual extern bool CancelOnKeyPress
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Public Message accessors implicitly implement every listed interface whose Message
        /// member matches, except IStepProgressor, which is bound explicitly below. Values cross as
        /// BSTRs.
        /// </summary>
        public virtual extern string Message
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Show();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Step();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Hide();

        /// <summary>
        /// Because IStepProgressor.Message is implemented explicitly, calls made through an
        /// IStepProgressor reference go to these accessors, not to the public property. Code that
        /// casts to IStepProgressor must expect to reach this member.
        /// </summary>
        extern string ESRI.ArcGIS.esriSystem.IStepProgressor.Message
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// The explicit Show, Step and Hide route IStepProgressor calls separately from the public
        /// methods of the same names, which serve the other interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IStepProgressor.Show();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IStepProgressor.Step();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IStepProgressor.Hide();

        /// <summary>
        /// MinRange, MaxRange, StepValue and Position are separate plain int properties. Any
        /// relation between them, such as Position lying within the range, is left to the COM
        /// object and is not checked here.
        /// </summary>
        public virtual extern int MinRange
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        public virtual extern int MaxRange
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        public virtual extern int StepValue
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        public virtual extern int Position
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }

        /// <summary>
        /// Takes an int in and returns an int from the COM object. The meaning of the returned
        /// value is decided on the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int OffsetPosition([In] int offsetValue);

        /// <summary>
        /// Callback entry from IGPMessagesCallback. Each incoming message arrives as an IGPMessage
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MessageAdded([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage Message);

        /// <summary>
        /// The job tracker is marshaled as a bare IUnknown. The managed signature therefore accepts
        /// any object, and the compiler puts no type constraint on it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Init([In, MarshalAs(UnmanagedType.IUnknown)] object pJobTracker);

        /// <summary>
        /// Returns an IJobMessages interface pointer obtained from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IJobMessages GetJobMessages();

        /// <summary>
        /// Calls made through an IGPServerTrackCancel2 reference land on these explicit members.
        /// Calls on the class itself, or through another interface with a matching signature, reach
        /// the public Init and GetJobMessages above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPServerTrackCancel2.Init([In, MarshalAs(UnmanagedType.IUnknown)] object pJobTracker);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern ESRI.ArcGIS.esriSystem.IJobMessages IGPServerTrackCancel2.GetJobMessages();
    }

    /// <summary>
    /// Exposes only IGPFunction. Callers reach every member either on the class or through that one
    /// interface.
    /// </summary>
    [ComImport, Guid("fa179ee7-ab3f-4866-98af-c89062653090"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class GPSetParcelLineLabelPositionAsyncClass : GPSetParcelLineLabelPositionAsync, IGPFunction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();

        /// <summary>
        /// The result is marshaled as a VARIANT, so the managed object's runtime type depends on
        /// the variant the COM side fills. An empty variant arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

        /// <summary>
        /// The parameter array, updateValues flag and environment manager go in as interface
        /// pointers and a bool. Findings come back as an IGPMessages collection rather than as an
        /// exception signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        /// Execute returns void, so outcomes reach the caller only through the objects passed in:
        /// the parameter array, the TrackCancel tracker (for example GPServerTrackCancelClass), the
        /// environment manager and the message collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }

    /// <summary>
    /// A single COM object acts as a geoprocessing value, a coordinate system, an XY domain, a Z
    /// domain and a tooltip source. It also supports cloning, XML serialization and stream
    /// persistence, so a cast to any of these interfaces reaches the same object.
    /// </summary>
    [ComImport, Guid("503307ea-4131-456b-9b9a-15989534be4d"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class GPSpatialReferenceClass : GPSpatialReference, ESRI.ArcGIS.Geodatabase.IGPValue, IGPSpatialReference, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, IGPCoordinateSystem, IGPXYDomain, IGPZDomain, ESRI.ArcGIS.Geodatabase.IGPToolTip
    {
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType DataType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();

        /// <summary>
        /// Parsing the text reports its outcome through the returned IGPMessage object rather than
        /// through a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// Returns IClone. A caller that needs another interface casts the result, which queries
        /// the COM object for it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        /// <summary>
        /// The class identifier is written to the out Guid. Nothing is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// Load and Save exchange data through an IStream interface pointer. fClearDirty is a plain
        /// int, not a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// The size is written into an _ULARGE_INTEGER struct passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        /// <summary>
        /// Arguments are positional in the order XMin, XMax, YMin, YMax. Passing envelope-style
        /// min, min, max, max order would put YMin into the XMax slot and XMax into YMin.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetDomain([In] double XMin, [In] double XMax, [In] double YMin, [In] double YMax);

        /// <summary>
        /// The out parameters come back in the same X pair, then Y pair order as SetDomain.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetDomain(out double XMin, out double XMax, out double YMin, out double YMax);

        /// <summary>
        /// The false origin and the XY units are set together in one call. The getter below returns
        /// them in the same order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFalseOriginAndUnits([In] double falseX, [In] double falseY, [In] double xyUnits);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetFalseOriginAndUnits(out double falseX, out double falseY, out double xyUnits);

        /// <summary>
        /// Two other ways to set the same XY domain: copy it from a spatial reference, or derive it
        /// from an envelope. Both objects pass as interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetDomainFromSpatialReference([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSpRef);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetDomainFromExtent([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pExtent);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope GetExtent();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geometry.ISpatialReference GetSpatialReference();

        /// <summary>
        /// The Z counterpart of the false origin pair takes only falseZ and zUnits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetZFalseOriginAndUnits([In] double falseZ, [In] double zUnits);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetZFalseOriginAndUnits(out double falseZ, out double zUnits);

        /// <summary>
        /// Returns min first, then max, into the two out parameters. SetZDomain takes the same
        /// order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetZDomain(out double outZMin, out double outZMax);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetZDomain([In] double inZMin, [In] double inZMax);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetZDomainFromSpatialReference([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSpRef);

        /// <summary>
        /// Calls through an IGPZDomain reference reach this explicit member. Calls on the class or
        /// through other interfaces reach the public GetSpatialReference above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern ESRI.ArcGIS.Geometry.ISpatialReference IGPZDomain.GetSpatialReference();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetToolTip();
    }

    /// <summary>
    /// The data type companion to the spatial reference value. It describes itself through
    /// read-only properties and builds and validates values of its type.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("b58872ac-834d-443c-b05a-e4cbdea4e3a1"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPSpatialReferenceTypeClass : GPSpatialReferenceType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPSpatialReferenceType, ESRI.ArcGIS.esriSystem.IClone, IGPCoordinateSystemType, IGPXYDomainType, IGPZDomainType
    {
        public virtual extern string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        public virtual extern string DisplayName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// ControlCLSID and FullName return COM interface objects (UID and IName), not strings.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern string HelpFile
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// HelpContext is an int read straight from the COM object. The help file it pairs with is
        /// the HelpFile string above.
        /// </summary>
        public virtual extern int HelpContext
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        public virtual extern string MetadataFile
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Builds an IGPValue from a text string that crosses as a BSTR. The returned object is
        /// owned by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);

        /// <summary>
        /// Takes a candidate value and a domain, both as interface pointers. The verdict comes back
        /// as an IGPMessage object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);

        /// <summary>
        /// Returns IClone, so callers cast to IGPDataType or another listed interface to use the
        /// copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }

}
