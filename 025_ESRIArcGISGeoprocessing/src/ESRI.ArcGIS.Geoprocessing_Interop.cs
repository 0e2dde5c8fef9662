/*
 * Declares three COM-imported classes whose methods and properties are all extern stubs that the
 * runtime forwards to a native object, so the managed side holds no data or state of its own.
 * Constructing any of them with new creates the native object from the class identifier in its
 * Guid attribute, and callers then work through the interfaces the class lists. GPTableSchemaClass
 * and GPTableViewClass can be copied with Clone or Assign, written to and read back from a COM
 * stream, and written to and read back from XML. GPTableViewTypeClass builds values from text and
 * checks types and values. Strings cross as BSTRs, object references as interface pointers, and a
 * failing HRESULT from the native side surfaces as an exception rather than a return code.
 */
using System;
using System.Runtime.InteropServices;

using ESRI.ArcGIS;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.DataSourcesNetCDF;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.GeoDatabaseDistributed;
namespace ESRI.ArcGIS.Geoprocessing
{
/// <summary>
/// ComImport with this Guid makes new create the native object under that class identifier,
/// FCanCreate marks it creatable, and ClassInterfaceType.None generates no class interface, so the
/// listed interfaces are the whole contract; the virtual extern methods below carry no managed body
/// and run on the native object.
/// </summary>
[Guid("43B03A71-40C2-48D5-8DCD-817DED2BAAEB")]
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ComImport]
public class GPTableSchemaClass : GPTableSchema, IGPSchema, IGPTableSchema, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize
{
    // Methods
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void PopulateOutputValue([In, MarshalAs(UnmanagedType.BStr)] string baseName, [In, MarshalAs(UnmanagedType.Interface)] IGPParameter3 param, [In, MarshalAs(UnmanagedType.Interface)] IArray @params, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
    /// <summary>
    /// Returns the copy as an IClone wrapper around a new native object; to use it as a schema,
    /// cast it to the wanted interface, which performs a QueryInterface and throws
    /// InvalidCastException if that interface is unsupported.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IClone Clone();
    /// <summary>
    /// Copies state from src into this existing object, the opposite direction to Clone, which
    /// leaves the receiver as it is and hands back a new object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
    /// <summary>
    /// With no MarshalAs on the return, the bool crosses as a COM VARIANT_BOOL, where -1 means true
    /// and 0 means false.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// Checks whether other is this very object rather than an equal copy, so a fresh Clone result
    /// can compare equal under IsEqual and still not be identical.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// Writes the class identifier through the out parameter; stream readers use it to know which
    /// class to create before calling Load.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out Guid pClassID);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();
    /// <summary>
    /// Reads state from pstm starting at the stream's current position, so the stream must be
    /// positioned at data that Save wrote for a compatible object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
    /// <summary>
    /// fClearDirty is a COM BOOL carried as an int: 1 clears the dirty state once saving succeeds,
    /// 0 leaves it as it was.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
    /// <summary>
    /// Reports an upper bound, in bytes, on what Save would write, as a 64-bit unsigned count, so
    /// sizes beyond 4 GB still fit.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    /// <summary>
    /// XML counterpart of Save: state is written into the supplied IXMLSerializeData instead of a
    /// stream.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    /// <summary>
    /// Restores state from data that Serialize produced, the XML counterpart of Load.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
}
/// <summary>
/// Same creation mechanics as above under its own class identifier; the native object carries the
/// view's name string, DETable, field info, where clause, layer id, FIDSet, map and display names,
/// and definition and connection in both object and XML string form, plus value, describe, XML,
/// clone and stream-persistence behaviour.
/// </summary>
[Guid("CF0816ED-A6A0-4AC1-B8F1-192B3291A853")]
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ComImport]
public class GPTableViewClass : GPTableView, ESRI.ArcGIS.DataSourcesFile.IGPTableView, ESRI.ArcGIS.Geodatabase.IGPValue, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream
{
    // Methods
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_NameString();
    /// <summary>
    /// The managed string is converted to a freshly allocated BSTR for the duration of the call and
    /// freed afterwards; a null string passes a null BSTR.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
    /// <summary>
    /// The returned interface pointer is wrapped in a runtime callable wrapper that holds a COM
    /// reference on the native table until the wrapper is released or finalized.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IDETable get_DETable();
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_DETable([In, MarshalAs(UnmanagedType.Interface)] IDETable ppDETable);
    /// <summary>
    /// Returned as an IGPFieldInfo wrapper; changes made through it act on whatever native object
    /// the view hands out.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IGPFieldInfo get_FieldInfo();
    /// <summary>
    /// Passes the field info across as an interface pointer; the view keeps no managed copy.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_FieldInfo([In, MarshalAs(UnmanagedType.Interface)] IGPFieldInfo FieldMap);
    /// <summary>
    /// Returned BSTRs are copied into a managed string and the native buffer is freed by the
    /// marshaler.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_WhereClause();
    /// <summary>
    /// Stores the clause on the native object; nothing on the managed side parses or checks it.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_WhereClause([In, MarshalAs(UnmanagedType.BStr)] string pWhereClause);
    /// <summary>
    /// A plain int maps directly to a 32-bit COM long, so no MarshalAs is needed here.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern int get_LayerID();
    /// <summary>
    /// Accepts any value from -2,147,483,648 to 2,147,483,647; the managed side does no range
    /// check.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_LayerID([In] int LayerID);
    /// <summary>
    /// Returns the FIDSet as an interface wrapper; further reads and changes go through the native
    /// object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IFIDSet get_FIDSet();
    /// <summary>
    /// Replaces the FIDSet reference held by the native object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] IFIDSet ppFIDSet);
    /// <summary>
    /// The oid is a 32-bit int, so an object ID such as 3,000,000,000 exceeds int.MaxValue
    /// (2,147,483,647) and cannot be passed.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void AddToFIDSet([In] int oid);
    /// <summary>
    /// String form of the table definition; it sits beside the object form returned by
    /// get_TableDefinition.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_TableDefinitionXML();
    /// <summary>
    /// Sets the definition as XML text, carried as a BSTR.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_TableDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pTableDefinitionXML);
    /// <summary>
    /// String form of the data connection; it sits beside the object form returned by
    /// get_TableDataConnection.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_TableDataConnectionXML();
    /// <summary>
    /// Sets the connection as XML text, carried as a BSTR.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_TableDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pTableDataConnectionXML);
    /// <summary>
    /// Map name, returned as a managed copy of a BSTR.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_MapName();
    /// <summary>
    /// The map name crosses as a BSTR like the other string setters.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
    /// <summary>
    /// Display name, returned as a managed copy of a BSTR.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_DisplayName();
    /// <summary>
    /// The display name crosses as a BSTR.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
    /// <summary>
    /// Explicit interface implementations: calls made through an IGPTableView reference land on
    /// these extern accessors and reach the same native object as the public get_ and set_ methods
    /// above.
    /// </summary>
    extern string ESRI.ArcGIS.DataSourcesFile.IGPTableView.NameString { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    extern IGPFieldInfo ESRI.ArcGIS.DataSourcesFile.IGPTableView.FieldInfo { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    extern string ESRI.ArcGIS.DataSourcesFile.IGPTableView.WhereClause { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    /// <summary>
    /// LayerID needs no MarshalAs in either direction because int passes unchanged.
    /// </summary>
    extern int ESRI.ArcGIS.DataSourcesFile.IGPTableView.LayerID { get; [param: In] set; }
    /// <summary>
    /// Both accessors marshal the FIDSet as an interface pointer.
    /// </summary>
    extern IFIDSet ESRI.ArcGIS.DataSourcesFile.IGPTableView.FIDSet { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    extern string ESRI.ArcGIS.DataSourcesFile.IGPTableView.MapName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    extern string ESRI.ArcGIS.DataSourcesFile.IGPTableView.DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    /// <summary>
    /// Returns the raw IUnknown as object; the caller must cast it to a specific interface, which
    /// performs a QueryInterface, before it can be used.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IUnknown)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern object get_TableDefinition();
    /// <summary>
    /// Any object is accepted and marshaled as IUnknown, so the compiler cannot catch a wrong kind
    /// of object here.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_TableDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppTableDefinition);
    /// <summary>
    /// Like the definition getter, hands back an untyped IUnknown that the caller must cast.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IUnknown)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern object get_TableDataConnection();
    /// <summary>
    /// Marshaled as IUnknown, so any object type compiles.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern void set_TableDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppTableDataConnection);
    /// <summary>
    /// Returns the data type object that describes this value.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IGPDataType get_DataType();
    /// <summary>
    /// The bool crosses as a VARIANT_BOOL, -1 for true and 0 for false.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsEmpty();
    /// <summary>
    /// Clears the value held by the native object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Empty();
    /// <summary>
    /// Text form of the value, copied out of a BSTR.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern string GetAsText();
    /// <summary>
    /// Parse problems come back as an IGPMessage object that the caller has to inspect, while a
    /// failing HRESULT still throws a COMException.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
    /// <summary>
    /// UnmanagedType.Struct means the result is a VARIANT converted to object: a string, a boxed
    /// number, a COM wrapper, or null for an empty VARIANT, depending on which Name is asked for.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Struct)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
    /// <summary>
    /// Writes the view into IXMLSerializeData, the XML route alongside the stream methods below.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    /// <summary>
    /// Reads back data that Serialize wrote.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();
    /// <summary>
    /// Reads from the stream's current position, so several objects saved one after another must be
    /// loaded back in the same order.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
    /// <summary>
    /// fClearDirty is a COM BOOL as int: 1 clears the dirty state once saving succeeds, 0 keeps it.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
    /// <summary>
    /// Upper bound in bytes of Save's output as a 64-bit unsigned count, usable for sizing a stream
    /// before saving.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    /// <summary>
    /// The copy arrives typed as IClone and must be cast back to a view interface to read its
    /// properties.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IClone Clone();
    /// <summary>
    /// Overwrites this view's state from src instead of creating a new object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
    /// <summary>
    /// Value comparison, returned as a VARIANT_BOOL mapped to bool.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// Object identity test, stricter than IsEqual.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// Class identifier that stream readers need before they create an object and call Load.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out Guid pClassID);
}
/// <summary>
/// Creatable type-descriptor class under its own identifier; unlike the two classes above it lists
/// no stream or XML persistence, only the table-view type, filter info, data type and clone
/// interfaces.
/// </summary>
[ComImport]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[Guid("BEB0C568-681A-49B7-A104-99CF284501F4")]
[ClassInterface(ClassInterfaceType.None)]
public class GPTableViewTypeClass : GPTableViewType, ESRI.ArcGIS.DataSourcesFile.IGPTableViewType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone
{
    // Methods
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IArray get_OpenGxObjectFilters();
    /// <summary>
    /// Both filter getters return an IArray whose elements are COM objects the caller must cast to
    /// use.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IArray get_SaveGxObjectFilters();
    /// <summary>
    /// Name of the data type, copied out of a BSTR.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_Name();
    /// <summary>
    /// Read-only explicit implementation, so Name reached through IGPDataType goes to the same
    /// native call as get_Name.
    /// </summary>
    extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
    /// <summary>
    /// Getter only; this class declares no setter for the display name.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_DisplayName();
    /// <summary>
    /// Returns a UID object rather than a raw Guid, so the identifier is read through that object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern UID get_ControlCLSID();
    /// <summary>
    /// Returns an IName wrapper for the type's full name.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern IName get_FullName();
    /// <summary>
    /// Help file path as a BSTR copy; the paired context id comes from get_HelpContext.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_HelpFile();
    /// <summary>
    /// Plain 32-bit int, needing no marshaling attribute.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern int get_HelpContext();
    /// <summary>
    /// Metadata file path, returned as a managed copy of a BSTR.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
    public virtual extern string get_MetadataFile();
    /// <summary>
    /// Builds a new IGPValue from text; cast the result to a table-view interface to reach its view
    /// properties.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
    /// <summary>
    /// Checks another data type against this one and reports the outcome as an IGPMessage instead
    /// of a bool.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
    /// <summary>
    /// Checks a value against a domain, both passed as interface pointers, with the result again
    /// reported as an IGPMessage.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
    /// <summary>
    /// Copies state from src into this type object.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
    /// <summary>
    /// Value comparison returned as a VARIANT_BOOL mapped to bool.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// Identity comparison, stricter than IsEqual.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// New type object typed as IClone; cast it to IGPDataType to use it as a type.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern IClone Clone();
}

}
