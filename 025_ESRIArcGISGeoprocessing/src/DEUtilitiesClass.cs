/*
 * Wraps a native COM object for catalog and data-element operations. Every method is an extern
 * InternalCall stub, so a call goes straight to the COM object created from the Guid above, and no
 * managed logic runs. String paths cross as BSTRs, and interface arguments cross as pointers that
 * the runtime wraps on return. Because no method uses PreserveSig, a failing HRESULT reaches the
 * caller as a COMException rather than as a return code. Callers create it with new
 * DEUtilitiesClass() and may hold it as IDEUtilities or DEUtilities.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport class for interface IDEUtilities
    /// </summary>
    [Guid("F0C2AA3E-B2F1-4208-9843-6A3C70A4680A")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DEUtilitiesClass : IDEUtilities, DEUtilities
    {
        #region Adapted methods
    
        /// <summary>
        /// Both pointers are marked In, so only the references travel inward, and any effect
        /// appears on the objects the caller already holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AssignTinProperties([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.ITin pTin, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
    
        /// <summary>
        /// The bool result uses the COM interop default, VARIANT_BOOL, and is converted to a
        /// managed true or false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqualArray([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IArray pObjects1, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IArray pObjects2);
    
        /// <summary>
        /// catalogPath is converted to a BSTR for the call. The IDataElement that comes back is
        /// wrapped in a runtime callable wrapper, which the caller may release with
        /// Marshal.ReleaseComObject.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElement([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
    
        /// <summary>
        /// Takes an IName where GetNameObject below returns one, so the two signatures form a round
        /// trip between IDataElement and IName.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElementFromNameObject([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IName Name);
    
        /// <summary>
        /// Returns nothing, so whatever it produces can only be observed on pInDE after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ExpandDataElement([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pInDE, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);
    
        /// <summary>
        /// The other open methods below take a catalog path string instead of a data element, and
        /// all of them return IDataset.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenDataset([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
    
        /// <summary>
        /// Takes only the path, unlike OpenDatasetFromLocation, which also takes an IGPDataType.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenLayerFromLocation([MarshalAs(UnmanagedType.BStr), In] string catalogPath);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenStandaloneTableFromLocation([MarshalAs(UnmanagedType.BStr), In] string catalogPath);
    
        /// <summary>
        /// Takes a path plus an IGPDataType. Compare the two path-only open methods above it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenDatasetFromLocation([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void RefreshCatalog([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);
    
        /// <summary>
        /// The void methods from here down report failure only through the COMException that
        /// interop raises from a failing HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Delete([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
    
        /// <summary>
        /// The source comes first and the target second, the same order Copy uses.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Rename([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Copy([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);
    
        /// <summary>
        /// Returns VARIANT_BOOL, converted to a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool Exists([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
    
        /// <summary>
        /// The pattern comes first and the text second; both are passed as BSTRs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool CompareWildCard([MarshalAs(UnmanagedType.BStr), In] string wildCard, [MarshalAs(UnmanagedType.BStr), In] string Data);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IName GetNameObject([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
    
        /// <summary>
        /// The string parameter here is named locationMoniker, while the other path methods use
        /// catalogPath.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IName GetNameObjectFromLocation([MarshalAs(UnmanagedType.BStr), In] string locationMoniker, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
    
        /// <summary>
        /// The result is marshaled as a raw IUnknown into object, so the caller must cast it to a
        /// specific interface. If the native QueryInterface fails, the cast throws
        /// InvalidCastException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object GetGxObjectFromLocation([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
    
        /// <summary>
        /// Because pName is a ref BSTR, C# requires the caller to assign it before the call. Its
        /// value is passed in and replaced by the native result on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ParseName([MarshalAs(UnmanagedType.BStr)] string catalogPath, [MarshalAs(UnmanagedType.BStr)] ref string pName);
    
        /// <summary>
        /// Uses the same ref BSTR pattern as ParseName, with the output written into pContainer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ParseContainer([MarshalAs(UnmanagedType.BStr)] string catalogPath, [MarshalAs(UnmanagedType.BStr)] ref string pContainer);
    
        /// <summary>
        /// Takes no arguments and returns nothing, so its only effect is inside the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ReleaseInternals();
    
        /// <summary>
        /// Like GetGxObjectFromLocation, it returns a raw IUnknown that must be cast, but it starts
        /// from a data element instead of a path.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object GetGxObject([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDataElement pDataTlement);
    
        /// <summary>
        /// Returns an IArray whose get_Element yields untyped objects, so each element needs a
        /// cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IArray GetGxObjects([MarshalAs(UnmanagedType.BStr), In] string catalogPath);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IArray MakeDataElements([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);
    
        /// <summary>
        /// Takes the same inputs as MakeDataElement plus allowCIMServer. That bool has no MarshalAs
        /// attribute and therefore crosses as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElementCIMOptional([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] bool allowCIMServer);
    
        #endregion
    }
}
