/*
 * A creatable COM class whose members all lack managed bodies, so the runtime forwards every call
 * to the COM object named by the Guid. One object answers through several interfaces at once.
 * These cover making an output data element, read-only descriptive properties, creating and
 * validating values, Gx filter arrays, and the IClone members. Nothing is stored on the managed
 * side, so any state the calls share lives in the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// With ClassInterfaceType.None no class interface is generated, so COM callers reach these
	/// members only through the interfaces listed on the class.
	/// </summary>
	[ComImport()]
	[Guid("F01AFA4E-875B-4E31-AEBF-184F924724BF")]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class DEDatasetTypeClass : DEDatasetType, ESRI.ArcGIS.Geodatabase.IDEDatasetType, ESRI.ArcGIS.Geodatabase.IDataElementType, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.esriSystem.IClone
	{
	    /// <summary>
	    /// CatalogPath and optionalWorkspace both go in as BSTRs. The returned interface pointer is
	    /// wrapped for managed use before the caller sees it.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement CreateOutputDataElement([In, MarshalAs(UnmanagedType.BStr)] string CatalogPath, [In, MarshalAs(UnmanagedType.BStr)] string optionalWorkspace);
	    /// <summary>
	    /// Like every property in this class, Name declares only a getter, so it cannot be assigned
	    /// from managed code.
	    /// </summary>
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
	    /// HelpContext is a plain int, so it needs no MarshalAs, unlike the string and interface
	    /// getters around it.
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
	    /// The text argument arrives as a BSTR. CreateValue returns an IGPValue, while the two
	    /// validation methods below return IGPMessage objects.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
	    /// <summary>
	    /// The domain is supplied on each call as its own interface argument, beside the value
	    /// being checked.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
	    /// <summary>
	    /// Both filter properties return IArray interface pointers and have no setter.
	    /// </summary>
	    public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters
	    {
	        [MethodImpl(MethodImplOptions.InternalCall)]
	        [return: MarshalAs(UnmanagedType.Interface)]
	        get;
	    }
	    public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters
	    {
	        [MethodImpl(MethodImplOptions.InternalCall)]
	        [return: MarshalAs(UnmanagedType.Interface)]
	        get;
	    }
        /// <summary>
        /// Clone hands back an IClone pointer. Assign, IsEqual and IsIdentical each take another
        /// IClone, so any argument passed must implement that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        /// <summary>
        /// IsIdentical has the same signature as IsEqual, so callers tell them apart only by name.
        /// The shown code states no link between their results.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
	}
}
