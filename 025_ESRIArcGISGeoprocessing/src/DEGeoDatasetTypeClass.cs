/*
 * Wraps a creatable COM class for managed callers. Every member is an extern forwarded by the
 * runtime to the object with the Guid below, and none has a managed body. Its member list matches
 * DEDatasetTypeClass, but the class also lists IDEGeoDatasetType among its interfaces. Its members
 * cover output data element creation, read-only descriptive getters, value creation and
 * validation, filter arrays, and cloning and comparison through IClone.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// ClassInterfaceType.None stops a class interface from being generated. COM clients therefore
	/// reach the members only through the interfaces named on the class line.
	/// </summary>
	[ComImport()]
	[Guid("7F964ACD-0FEE-4A5C-882D-3591FE2AD780")]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class DEGeoDatasetTypeClass : DEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IDEDatasetType, ESRI.ArcGIS.Geodatabase.IDataElementType, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.esriSystem.IClone
	{
	    /// <summary>
	    /// Both path strings are passed as BSTRs in the callee's direction only, and the
	    /// IDataElement that comes back is wrapped for managed use.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement CreateOutputDataElement([In, MarshalAs(UnmanagedType.BStr)] string CatalogPath, [In, MarshalAs(UnmanagedType.BStr)] string optionalWorkspace);
	    /// <summary>
	    /// Name, like every property here, has a getter and no setter, so managed code can only
	    /// read it.
	    /// </summary>
	    public virtual extern string Name
	    {
	        [return: MarshalAs(UnmanagedType.BStr)]
	        [MethodImpl(MethodImplOptions.InternalCall)]
	        get;
	    }
	    public virtual extern string DisplayName
	    {
	        [MethodImpl(MethodImplOptions.InternalCall)]
	        [return: MarshalAs(UnmanagedType.BStr)]
	        get;
	    }
	    /// <summary>
	    /// ControlCLSID returns a UID interface pointer rather than a string, unlike the BSTR
	    /// getters next to it.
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
	    /// HelpContext returns a blittable int, so it carries no marshalling attribute.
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
	    /// CreateValue takes text as a BSTR and returns an IGPValue pointer, which can then be
	    /// given to ValidateValue.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
	    /// <summary>
	    /// ValidateValue takes the value and the domain as separate interface arguments and reports
	    /// through a returned IGPMessage.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
	    /// <summary>
	    /// OpenGxObjectFilters and SaveGxObjectFilters are read-only and each return an IArray
	    /// interface pointer.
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
	    /// Clone returns an IClone pointer, and the three methods below all take an IClone
	    /// argument.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
	    public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
	    /// <summary>
	    /// IsIdentical shares its signature with IsEqual, so the two differ only by name here.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
	}
}
