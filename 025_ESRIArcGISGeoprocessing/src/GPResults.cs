/*
 * Declares COM interop wrappers for geoprocessing objects: result, field description, field info,
 * field map, field mappings, object array, point, random number generator and spatial reference.
 * Each class is marked ComImport with a CLSID, so `new` on it asks COM to create the native
 * object, and the managed class keeps no state of its own. Every method is extern with
 * InternalCall, so it has no managed body and the runtime sends each call to the COM object.
 * MarshalAs attributes set how each value crosses the boundary: strings as BSTR, interfaces as
 * interface pointers, untyped objects as IUnknown, and Object values as VARIANT.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// ClassInterfaceType.None stops the runtime from generating a class interface, so the native
	/// object is reached only through the interfaces listed here. The public virtual methods can be
	/// called on the class itself. The members declared with an `IGeoProcessorResult2.` prefix are
	/// explicit implementations and are reachable only after a cast to that interface.
	/// </summary>
	[ComImport]
	[Guid("867650FA-BD08-49F9-BA7A-BD4CEA917D78")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GeoProcessorResultClass : ESRI.ArcGIS.Geoprocessing.GeoProcessorResult, ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult, ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessages GetResultMessages();

		/// <summary>
		/// The returned BSTR is turned into a managed string by the marshaler. The Index goes in by
		/// value.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string GetMessage([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetSeverity([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetReturnCode([In] int Index);
		/// <summary>
		/// This one takes a severity value rather than an index, unlike the per-index GetMessage,
		/// GetSeverity and GetReturnCode above.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetMessages([In] int severity);
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue GetOutput([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue GetInput([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Cancel();
		/// <summary>
		/// pParamIndexes crosses as an ILongArray interface pointer. Height, Width and resolution
		/// are plain 32-bit integers passed by value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetMapImageURL([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ILongArray pParamIndexes, [In] Int32 Height, [In] Int32 Width, [In] Int32 resolution);

		/// <summary>
		/// Explicit counterpart with the same signature, reached for example as
		/// ((IGeoProcessorResult2)result).GetMapImageURL(...).
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGeoProcessorResult2.GetMapImageURL([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ILongArray pParamIndexes, [In] Int32 Height, [In] Int32 Width, [In] Int32 resolution);
		/// <summary>
		/// The getter's result is marshaled as a VARIANT, so the managed type of the object depends
		/// on what variant type the COM side fills in. Callers should test its runtime type before
		/// casting.
		/// </summary>
		extern Object IGeoProcessorResult2.ReturnValue { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPMessages ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetResultMessages();
		/// <summary>
		/// Because the property itself is extern, the InternalCall attribute sits on the get
		/// accessor. MessageCount has no setter and no public form on the class.
		/// </summary>
		extern Int32 IGeoProcessorResult2.MessageCount { [MethodImpl(MethodImplOptions.InternalCall)]get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetMessage([In] Int32 Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern Int32 ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetSeverity([In] Int32 Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern Int32 ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetReturnCode([In] Int32 Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetMessages([In] Int32 severity);
		/// <summary>
		/// The class declares no public count members, so code looping over GetOutput or GetInput
		/// indexes must cast to IGeoProcessorResult2 to read MaxSeverity, OutputCount or
		/// InputCount.
		/// </summary>
		extern Int32 IGeoProcessorResult2.MaxSeverity { [MethodImpl(MethodImplOptions.InternalCall)]get; }
		extern Int32 IGeoProcessorResult2.OutputCount { [MethodImpl(MethodImplOptions.InternalCall)]get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetOutput([In] Int32 Index);
		/// <summary>
		/// Read-only and interface-only, like OutputCount. It pairs with the explicit GetInput
		/// below.
		/// </summary>
		extern Int32 IGeoProcessorResult2.InputCount { [MethodImpl(MethodImplOptions.InternalCall)]get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.GetInput([In] Int32 Index);
		/// <summary>
		/// Explicit twin of the public Cancel above, reachable only through IGeoProcessorResult2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ESRI.ArcGIS.Geoprocessing.IGeoProcessorResult2.Cancel();
	}

	/// <summary>
	/// Holds an IField. SetField hands a geodatabase field in as an interface pointer, and GetField
	/// returns one back through the same kind of pointer.
	/// </summary>
	[ComImport]
	[Guid("540B9C6B-D49F-4218-B206-67789E19BE07")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpDescribeFieldClass : ESRI.ArcGIS.Geoprocessing.GpDescribeField, ESRI.ArcGIS.Geoprocessing.IGpDescribeField
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetField([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IField Field);
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IField GetField();
	}

	/// <summary>
	/// Entries are added by field name and then addressed by int index. Every value, including
	/// visible and splitRule, crosses as a BSTR string rather than a bool or enum. The whole set
	/// can also be written to or read from one string.
	/// </summary>
	[ComImport]
	[Guid("24472030-903C-4C0E-8F4E-2B652D6D8F53")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpFieldInfoObjectClass : ESRI.ArcGIS.Geoprocessing.GpFieldInfoObject, ESRI.ArcGIS.Geoprocessing.IGpFieldInfoObject
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddField([In] [MarshalAs(UnmanagedType.BStr)] string fieldName, [In] [MarshalAs(UnmanagedType.BStr)] string newFieldName, [In] [MarshalAs(UnmanagedType.BStr)] string visible, [In] [MarshalAs(UnmanagedType.BStr)] string splitRule);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetFieldName([In] int Index);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string GetNewName([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetSplitRule([In] int Index);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string GetVisible([In] int Index);
		/// <summary>
		/// The setters mirror the getters above. Each takes the entry index plus one BSTR value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetFieldName([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Name);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetNewName([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string Name);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetSplitRule([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string rule);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetVisible([In] int Index, [In] [MarshalAs(UnmanagedType.BStr)] string visible);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveField([In] int Index);
		/// <summary>
		/// Lookup works by the original field name. FindFieldByNewName below works by the
		/// replacement name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int FindFieldByName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int FindFieldByNewName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);
		/// <summary>
		/// LoadFromString and ExportToString move the whole contents as one string. The format is
		/// defined by the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void LoadFromString([In] [MarshalAs(UnmanagedType.BStr)] string Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string ExportToString();
	}

	/// <summary>
	/// AddInputField's two text values are optional VARIANTs passed by reference, so C# callers
	/// must pass `ref` object variables. To leave one out, they can pass a variable that holds
	/// Type.Missing.
	/// </summary>
	[ComImport]
	[Guid("878AA0CF-3BDE-42D3-B244-0CEAF6C785FF")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpFieldMapObjectClass : ESRI.ArcGIS.Geoprocessing.GpFieldMapObject, ESRI.ArcGIS.Geoprocessing.IGpFieldMapObject
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddInputField([In] [MarshalAs(UnmanagedType.BStr)] string Table, [In] [MarshalAs(UnmanagedType.BStr)] string Field, [Optional] [In] [MarshalAs(UnmanagedType.Struct)] ref Object pStartTextValue, [Optional] [In] [MarshalAs(UnmanagedType.Struct)] ref Object pEndTextValue);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetInputTableName([In] int Index);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string GetInputFieldName([In] int Index);
		/// <summary>
		/// Start and end text positions are plain ints read per input-field index. The matching
		/// setters come at the end of the class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetStartTextPosition([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetEndTextPosition([In] int Index);
		/// <summary>
		/// RemoveAll takes no arguments, while RemoveInputField drops one entry by index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveAll();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInputField([In] int Index);
		/// <summary>
		/// Lookup needs both the table name and the field name, matching the two strings given to
		/// AddInputField.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int FindInputFieldIndex([In] [MarshalAs(UnmanagedType.BStr)] string Table, [In] [MarshalAs(UnmanagedType.BStr)] string Field);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetStartTextPosition([In] int Index, [In] int Start);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetEndTextPosition([In] int Index, [In] int end);
	}

	/// <summary>
	/// Field maps go in and come out typed as object, marshaled as IUnknown. The compiler therefore
	/// does not check that a passed object is a field map.
	/// </summary>
	[ComImport]
	[Guid("73D95803-A962-4CE9-BAA2-C02B44062AE4")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpFieldMappingsObjectClass : ESRI.ArcGIS.Geoprocessing.GpFieldMappingsObject, ESRI.ArcGIS.Geoprocessing.IGpFieldMappingsObject
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddTable([In] [MarshalAs(UnmanagedType.BStr)] string Table);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveAll();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddFieldMap([In] [MarshalAs(UnmanagedType.IUnknown)] Object pFieldMap);
		/// <summary>
		/// The result arrives as a bare IUnknown wrapped in object. Callers cast it to whatever
		/// field-map interface they need.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual Object GetFieldMap([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ReplaceFieldMap([In] int Index, [In] [MarshalAs(UnmanagedType.IUnknown)] Object pFieldMap);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveFieldMap([In] int Index);
		/// <summary>
		/// Lookup by field name returns an int of the same type as the Index parameters used by
		/// GetFieldMap, ReplaceFieldMap and RemoveFieldMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int FindFieldMapIndex([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void LoadFromString([In] [MarshalAs(UnmanagedType.BStr)] string valueText);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string ExportToString();
	}

	/// <summary>
	/// Stores arbitrary COM objects, each passed and returned as IUnknown, so any element must be
	/// cast by the caller.
	/// </summary>
	[ComImport]
	[Guid("6400D6EC-7E55-429B-8806-1F9A7CA21D96")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpObjectArrayClass : ESRI.ArcGIS.Geoprocessing.GpObjectArray, ESRI.ArcGIS.Geoprocessing.IGpObjectArray
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Add([In] [MarshalAs(UnmanagedType.IUnknown)] Object pObject);
		[return: MarshalAs(UnmanagedType.IUnknown)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual Object GetObject([In] int Element);
		/// <summary>
		/// Reset and Next take no index. Since this class has no fields, any position they rely on
		/// is kept inside the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Reset();
		[return: MarshalAs(UnmanagedType.IUnknown)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual Object Next();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Remove([In] int Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveAll();
		/// <summary>
		/// Insert and Replace take the element index first, then the object to store.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Insert([In] int Element, [In] [MarshalAs(UnmanagedType.IUnknown)] Object pObject);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Replace([In] int Element, [In] [MarshalAs(UnmanagedType.IUnknown)] Object pObject);
		/// <summary>
		/// Clone takes another IGpObjectArray as its source, passed in as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Clone([In] [MarshalAs(UnmanagedType.Interface)] IGpObjectArray pSrcObj);
	}

	/// <summary>
	/// Lists both IGpPointObject and IGpPointObject2 but declares only SetPoint and Clone.
	/// </summary>
	[ComImport]
	[Guid("8E2E062C-DB4A-47A3-BEF8-571961643923")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpPointObjectClass : ESRI.ArcGIS.Geoprocessing.GpPointObject, ESRI.ArcGIS.Geoprocessing.IGpPointObject, ESRI.ArcGIS.Geoprocessing.IGpPointObject2
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetPoint([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IPoint pPoint);
		/// <summary>
		/// The source for Clone is typed as IGpPointObject, not IGpPointObject2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Clone([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGpPointObject pSrcObj);
	}

	/// <summary>
	/// Exposes only a string round trip. The object's settings are loaded from text and exported
	/// back to text.
	/// </summary>
	[ComImport]
	[Guid("19E2ACFC-ECC3-43BA-8E08-FCBB21AD39B3")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpRandomNumberGeneratorObjectClass : ESRI.ArcGIS.Geoprocessing.GpRandomNumberGeneratorObject, ESRI.ArcGIS.Geoprocessing.IGpRandomNumberGeneratorObject
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void LoadFromString([In] [MarshalAs(UnmanagedType.BStr)] string valueText);
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual string ExportToString();
	}

	/// <summary>
	/// get_Longitude and set_Longitude carry SpecialName, marking them as accessor-style methods.
	/// They are declared as plain methods and must be called by those names.
	/// </summary>
	[ComImport]
	[Guid("BAAF3EDA-4828-4F31-9240-091CC27AD380")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GpSpRefObjectClass : ESRI.ArcGIS.Geoprocessing.GpSpRefObject, ESRI.ArcGIS.Geoprocessing.IGpSpRefObject
	{
		// Methods 
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public extern virtual double get_Longitude();
		/// <summary>
		/// Sets the XY false origin and units with three doubles. The Z and M versions below take
		/// one origin and one units value each.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetFalseOriginAndUnits([In] double falseX, [In] double falseY, [In] double xyUnits);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetZFalseOriginAndUnits([In] double falseZ, [In] double zUnits);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMFalseOriginAndUnits([In] double falseM, [In] double mUnits);
		/// <summary>
		/// The argument order is XMin, YMin, XMax, YMax, so both minimums come before both maximums
		/// rather than the X range before the Y range.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetDomain([In] double XMin, [In] double YMin, [In] double XMax, [In] double YMax);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetZDomain([In] double ZMin, [In] double ZMax);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMDomain([In] double MMin, [In] double MMax);
		/// <summary>
		/// The setter takes a BSTR string while get_Longitude returns a double, so the value read
		/// back is not the same type as the value written.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public extern virtual void set_Longitude([In] [MarshalAs(UnmanagedType.BStr)] string Longitude);
		/// <summary>
		/// CreateFromFile takes a path string. Create below takes no arguments, so it relies on
		/// whatever the setters above have placed in the object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CreateFromFile([In] [MarshalAs(UnmanagedType.BStr)] string prjFile);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Create();
	}

}
