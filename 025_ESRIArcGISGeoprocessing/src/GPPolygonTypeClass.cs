/*
 * Describes the polygon data type rather than a polygon value, as extern members carried out by
 * the COM object named in the Guid attribute. Read-only properties report the type's names,
 * control class id, full name, and help and metadata locations. CreateValue builds an IGPValue
 * from text. ValidateDataType and ValidateValue check a data type, or a value against a domain,
 * and return an IGPMessage. The type object can also be cloned and compared through the esriSystem
 * IClone.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.Geodatabase;


    [Guid("213E3C7F-1CC9-4988-8F3F-A28740D1C6FB")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPPolygonTypeClass : GPPolygonType, IGPDataType, IGPPolygonType, ESRI.ArcGIS.esriSystem.IClone
    {
        public extern virtual string Name{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        public extern virtual string DisplayName{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        /// <summary>
        /// The control class id crosses as a UID interface pointer.
        /// </summary>
        public extern virtual UID ControlCLSID{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual IName FullName{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual string HelpFile{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        public extern virtual int HelpContext{get;}

        public extern virtual string MetadataFile{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        /// <summary>
        /// The text arrives as a BSTR, and the new value is returned as an IGPValue interface
        /// rather than a concrete class.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        /// <summary>
        /// Both the value and the domain are passed as interface pointers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
}
