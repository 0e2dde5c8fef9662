/*
 * Wraps the COM data-type object that goes with GPMDomain values: it gives names, help and
 * metadata details, the control CLSID and the full name. It also creates values from text and
 * validates data types and values against a domain. Every member is an extern InternalCall
 * forwarded to the COM object. IClone gives copy and compare support.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// The Guid matches GPMDomainType, so new GPMDomainType() creates this class.
    /// </summary>
    [ComImport]
    [Guid("F8319703-04D0-4FA7-809D-62367E7AA8DE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPMDomainTypeClass : GPMDomainType, IGPDataType, IGPMDomainType, IClone
    {
		/// <summary>
		/// This is the public getter for Name; the explicit IGPDataType.Name below serves callers
		/// that hold the object as IGPDataType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// An explicit interface implementation, reachable only through an IGPDataType reference,
		/// not through a GPMDomainTypeClass variable.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		/// <summary>
		/// The CLSID comes back as a UID interface, not a Guid struct.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern UID get_ControlCLSID();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IName get_FullName();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern int get_HelpContext();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();
		/// <summary>
		/// Parses the BSTR text into a new IGPValue created by the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);
		/// <summary>
		/// Problems come back as an IGPMessage describing the result, not as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
		/// <summary>
		/// Checks a value against a domain; both are passed as COM interface pointers, and the
		/// outcome is returned as an IGPMessage.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
