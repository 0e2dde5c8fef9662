namespace ESRI.ArcGIS.ReviewerEngine {

    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Carto;
  
// The ESRI.ArcGIS.ReviewerEngine.ISystemUtilities Interface: 
[System.Runtime.InteropServices.ComImport()]
[System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
[System.Runtime.InteropServices.Guid("4DD4837E-9573-46DF-A574-067560A067C0")]
[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
public interface ISystemUtilities 
{

		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetVersion"
		// Get the product version.
		// This method returns only the major release number. Use the GetRealVersion to get the product version.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetVersion();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetArcGISVersion"
		// Get the current ArcGIS release version.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetArcGISVersion();
				
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetDirectoryPath"
		// Get paths to well known product directory or file.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetDirectoryPath([System.Runtime.InteropServices.In()] ESRI.ArcGIS.ReviewerEngine.reviewerDirectoryPath enumDirectoryPath);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetNamespace"
		// Get product namespace
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetNamespace();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetBuildNumber"
		// Get the current ESRI.ArcGIS.ReviewerEngine build number
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetBuildNumber();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetRealVersion"
		// Get the product "real" version.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetRealVersion();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetCurrentUICulture"
		// Gets the current user interface (UI) culture used by the Resource Manager to look up culture-specific resources at run time.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCurrentUICulture();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "CreateTempDir"
		// Create a temporary directory.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CreateTempDir();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "RemoveTempDir"
		// Temporary directory removal utility method.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveTempDir([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strDestroyDir);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "CreateObjectFromCLSIDString"
		// Create a component using a valid GUID (string) of the actual Object Class.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object CreateObjectFromCLSIDString([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCoClassGUID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Registry_CreateComponentCategory"
		// Creates the Registry entries for a component category.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Registry_CreateComponentCategory(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCategoryGUID,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCategoryName);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Registry_DestroyComponentCategory"
		// Destroys the Registry entries for a component category.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Registry_DestroyComponentCategory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCategoryGUID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Registry_RegisterCLSIDInComponentCategory"
		// Registers a CLSID within a Category.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Registry_RegisterCLSIDInComponentCategory(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCoClassGUID,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strComponentCategoryGUID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Registry_UnRegisterCLSIDInComponentCategory"
		// Unregisters a CLSID within a Category.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Registry_UnRegisterCLSIDInComponentCategory(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strCoClassGUID,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strComponentCategoryGUID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "BSTR_SaveToMemoryBlobStream"
		// Convert a Unicode string to a Memory based Blob Stream.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IMemoryBlobStream BSTR_SaveToMemoryBlobStream([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sString);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "BSTR_LoadFromMemoryBlobStream"
		// Convert a Memory based Blob Stream to a Unicode string.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string BSTR_LoadFromMemoryBlobStream([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IMemoryBlobStream ipMemBlobStream);
				
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "IXMLSerialize_ToMemoryBlobStream"
		// Helper function to serialize and object to a Memory based Blob Stream.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IMemoryBlobStream IXMLSerialize_ToMemoryBlobStream([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerialize ipXMLSerialize);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "IXMLSerialize_FromMemoryBlobStream"
		// Helper function to serialize and object from a Memory based Blob Stream.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IXMLSerialize IXMLSerialize_FromMemoryBlobStream([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IMemoryBlobStream ipMemBlobStream);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "System_GetUser"
		//  Thin wrapper for getting the current user name.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string System_GetUser();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "System_CreateGUID"
		// Make a GUID.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string System_CreateGUID([System.Runtime.InteropServices.In()] bool bWithCurlyBrackets);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "String_CalculateRelativePath"
		// Calculate the relative path from an anchor directory to a target directory.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string String_CalculateRelativePath(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrAnchorDirectory,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrTargetDirectory);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "String_GetPath"
		// Return the path from a full file / directory path.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string String_GetPath([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrFullPath);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Stream_GetStreamSize"
		// Gets the size of the memory to allocate for the stream.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int Stream_GetStreamSize([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream ipStream);
				
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetCopyrightInfo"
		// Get the product copyright.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCopyrightInfo();
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "DoEvents"
		// Calls DoEvents for windows.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DoEvents([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")] int olehWnd);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "ExtensionManager_IsExtensionEnabled"
		// Determine if a specific ESRI extension is enabled (vice just checked out) or not.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ExtensionManager_IsExtensionEnabled(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IExtensionManager ipExtensionManager,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrCLSIDorName);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "System_LoadPNGDataFromResource"
		// Load the PNG icon resource into a safearray of bytes.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        byte[] System_LoadPNGDataFromResource([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")] int hHandle);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Envelope_GetPolygon"
		// Build a polygon from the extents of an envelope.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Geometry.IPolygon Envelope_GetPolygon([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope ipEnvelope);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Polygon_BuildPolygon"
		// Build a polygon from a bounding region.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Geometry.IPolygon Polygon_BuildPolygon(
			[System.Runtime.InteropServices.In()] double dXMin,
			[System.Runtime.InteropServices.In()] double dYMin,
			[System.Runtime.InteropServices.In()] double dWidth,
			[System.Runtime.InteropServices.In()] double dHeight);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Symbol_BuildFillSymbol"
		// Helper to build a color fill symbol.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Display.ISimpleFillSymbol Symbol_BuildFillSymbol(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Display.ILineSymbol pOutlineSymbol,
			[System.Runtime.InteropServices.In()] ESRI.ArcGIS.Display.esriSimpleFillStyle eStyle,
			[System.Runtime.InteropServices.In()] int lRed,
			[System.Runtime.InteropServices.In()] int lGreen,
			[System.Runtime.InteropServices.In()] int lBlue);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "Color_BuildRGB"
		// Helper to build a RGB color.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Display.IRgbColor Color_BuildRGB(
			[System.Runtime.InteropServices.In()] int lRed,
			[System.Runtime.InteropServices.In()] int lGreen,
			[System.Runtime.InteropServices.In()] int lBlue);
		
}
    
    
// The ESRI.ArcGIS.ReviewerEngine Interface: "IVBCloneHelper"
// Used to clone objects from the VB guys - their IClone is baggy
[System.Runtime.InteropServices.ComImport()]
[System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
[System.Runtime.InteropServices.Guid("33660897-A93E-40C5-9167-B39C3C0360DF")]
[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
public interface IVBCloneHelper 
{

		
		// The ESRI.ArcGIS.ReviewerEngine Function: "VBClone"
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object VBClone([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipCloner);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "VBAssign"
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void VBAssign([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipSource, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipTarget);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "VBIsEqual"
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool VBIsEqual([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipSource, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipTarget);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "VBIsIdentical"
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool VBIsIdentical([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipSource, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object ipTarget);
}

// The ESRI.ArcGIS.ReviewerEngine Interface: "IValidationEnvironPropertiesHelper"
// Common all possible members of properties sets used in Quality Assurance environments manipulation
[System.Runtime.InteropServices.ComImport()]
[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
[System.Runtime.InteropServices.Guid("8CC1104F-4CD0-4B19-BDB1-9CB76735F24C")]
[System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
public interface IValidationEnvironPropertiesHelper 
{

		
		// The ESRI.ArcGIS.ReviewerEngine Function: "AddFilterSet"
		// Add the resource filters.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFilterSet(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResourceFilterSet ipResourceFilterSet);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetFilterSet"
		// Get the resource filters.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IRevResourceFilterSet GetFilterSet([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "AddStoreGeometryFlag"
		// Add environment to signal whether or not to store any output geometry within the results database.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddStoreGeometryFlag(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams,
			[System.Runtime.InteropServices.In()] bool bStoreGeometry);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetStoreGeometryFlag"
		// Get environment that signals whether or not to store any output geometry within the results database.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetStoreGeometryFlag([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetOverrideGeometry"
		// Add environment to signal the runtime engine to override a geometry of interest.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetOverrideGeometry(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IGeometry ipGeometry);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetOverrideGeometry"
		// Get the geometry the engine is overriding.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Geometry.IGeometry GetOverrideGeometry([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "RemoveOverrideGeometry"
		// Remove environment to signal the runtime engine to no longer override a geometry of interest.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveOverrideGeometry([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetDefaultCheckGuids"
		// Get the QA methods to default check when a Quality Assurance configurations are created by the user.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IStringArray GetDefaultCheckGuids([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetDefaultCheckGuids"
		// Set the QA methods to default check when a Quality Assurance configuration is created by the user.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetDefaultCheckGuids(
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams,
			[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray ipGUIDS);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetHaltOnDefaultFailure"
		// Get the value indicating if the background execution should halt when a default check fails.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetHaltOnDefaultFailure([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetHaltOnDefaultFailure"
		// Sets the value indicating if the execution should halt when a default check fails.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetHaltOnDefaultFailure([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] bool bHalt);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetUserSelection"
		// Get the object selection type.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        reviewerFeaturesSelection GetUserSelection([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetUserSelection"
		// Set the object selection type.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetUserSelection([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] reviewerFeaturesSelection eRevUserSelection);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetRevBatchJobInfoID"
		// Get the Reviewer Batch Job ID from the info table.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetRevBatchJobInfoID([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetRevBatchJobInfoID"
		// Set the Reviewer Batch Job ID to the info table.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetRevBatchJobInfoID([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string GlobalID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetBatchJobID"
		// Get the Quality Assurance batch job ID from the Quality Assurance info table.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetBatchJobID([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetBatchJobID"
		// Set the Quality Assurance batch job ID from the Quality Assurance info table.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBatchJobID([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string BatchJobID);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetBatchJobFileName"
		// Get the QA batch job configuration name from the Quality Assurance environment.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetBatchJobFileName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetBatchJobFileName"
		// Set the QA batch job configuration name to the Quality Assurance environment.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBatchJobFileName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string BatchJobName);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetStartTime"
		// Get the start time of the batch job.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        System.DateTime GetStartTime([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetStartTime"
		// Set the start time of the batch job.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetStartTime([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] System.DateTime StartTime);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetStopTime"
		// Get the stop (final) time of the batch job.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        System.DateTime GetStopTime([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetStopTime"
		// Set the stop (final) time of the batch job.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetStopTime([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] System.DateTime EndTime);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetExecutionContext"
		// Get the execution context of the quality assurance engine.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        reviewerExecutionContext GetExecutionContext([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetExecutionContext"
		// Set the execution context of the quality assurance engine.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetExecutionContext([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] reviewerExecutionContext eExecutionContext);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetBatchJobStatus"
		// Get the execution status of the quality assurance engine.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        reviewerBatchJobStatus GetBatchJobStatus([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "SetBatchJobStatus"
		// Set the execution status of the quality assurance engine.
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBatchJobStatus([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams, [System.Runtime.InteropServices.In()] reviewerBatchJobStatus eRevBatchJobStatus);
		
		
		
		// The ESRI.ArcGIS.ReviewerEngine Function: "GetCustomFieldEnum"
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IRevCustomFieldEnum GetCustomFieldEnum([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ipEnvironmentParams);
}
}
