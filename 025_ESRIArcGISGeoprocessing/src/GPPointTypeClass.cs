/*
 * Describes the point data type itself rather than a point value, again as extern members served
 * by the COM object named in the Guid attribute. Read-only properties give the type's names,
 * control class id, full name, and help and metadata locations. CreateValue turns text into an
 * IGPValue. ValidateDataType checks another data type, and ValidateValue checks a value against a
 * domain; each hands back an IGPMessage. The type object can itself be cloned and compared.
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


    [Guid("43CF63E5-CED0-4921-90C4-64283BA1E87C")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPPointTypeClass : GPPointType, IGPDataType, IGPPointType, ESRI.ArcGIS.esriSystem.IClone
    {
        public extern virtual string Name{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        public extern virtual string DisplayName{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        /// <summary>
        /// The control class id comes back as a UID interface pointer, not as a managed Guid.
        /// </summary>
        public extern virtual UID ControlCLSID{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual IName FullName{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual string HelpFile{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        /// <summary>
        /// HelpContext is the only property returned as a plain integer; the others cross as BSTRs
        /// or interface pointers.
        /// </summary>
        public extern virtual int HelpContext{get;}

        public extern virtual string MetadataFile{ [return: MarshalAs(UnmanagedType.BStr)] get;}

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        /// <summary>
        /// The value and the domain are both passed in as COM interface pointers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

        /// <summary>
        /// The fully qualified name pins IClone to esriSystem, whatever the using directives above
        /// bring in.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
}
