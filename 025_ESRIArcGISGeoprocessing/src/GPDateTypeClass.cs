using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Represents a Date Type
    /// </summary>
    [ComImport()]
    [Guid("753BD649-CAEC-4594-A2A0-3D11070AB800")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPDateTypeClass :
        GPDateType,
        IGPDataType,
        IGPDateType,
        IClone
    {
        /// <summary>
        /// Returns the name of the pass-type
        /// </summary>
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Returns the Display name for the pass-type
        /// </summary>
        public virtual extern string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Returns the CLSID of the control associated with the pass-type
        /// </summary>
        public virtual extern UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Returns the IName of the Datatype
        /// </summary>
        public virtual extern IName FullName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Returns the name of the help file for this data type
        /// </summary>
        public virtual extern string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Returns the integer, within the helpfile, associated with this data type.
        /// </summary>
        public virtual extern int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Returns the full name of the metadata file (*.xml) that contains metadata 
        /// describing this data type.
        /// </summary>
        public virtual extern string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Creates a value of this data type from its text representation.
        /// </summary>
        /// <param name="text">
        /// A text representation of the new value, passed as a string.
        /// </param>
        /// <returns>
        /// A new value object that matches this DataType.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// Validates this DataType against the passed Type.
        /// </summary>
        /// <param name="Type">
        /// Required IGPDataType. IGPDataType type to compare to.
        /// </param>
        /// <returns>
        /// IGPMessage
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        /// <summary>
        /// Validates whether a value can be placed into this pass-type within the 
        /// given domain.
        /// </summary>
        /// <param name="Value">
        /// Required <see cref="!:IGPValue" />.
        /// </param>
        /// <param name="Domain">
        /// Required <see cref="!:IGPDomain" />.
        /// </param>
        /// <returns>
        /// IGPMessage
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

        /// <summary>
        /// Creates an equivalent copy of this pass-type object.
        /// </summary>
        /// <returns>
        /// IClone
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        /// <summary>
        /// Will make the current pass-object a copy of a given src pass-object.
        /// </summary>
        /// <param name="src">
        /// Required <see cref="!:IClone" />
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);

        /// <summary>
        /// Determines whether the object being referenced is equal in value to the 
        /// object being passed in.
        /// </summary>
        /// <param name="other">
        /// Required <see cref="!:IClone" />. Reference to an object to compare 
        /// to
        /// </param>
        /// <returns>
        /// boolean
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Determines whether the object being passed in, is the same object (same 
        /// instance).
        /// </summary>
        /// <param name="other">
        /// Required <see cref="!:IClone" />. Reference to an object to compare 
        /// to
        /// </param>
        /// <returns>
        /// boolean
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
