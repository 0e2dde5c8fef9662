/*
 * Declares a dual COM interface for an identifier object that can generate a value, compare itself
 * with another UID and carry a subtype.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Reflection;
    using System.Runtime.InteropServices;
    using API = ESRI.ArcGIS;
    
    
    [Guid("1714D59B-FB22-11D1-94A2-080009EEBECB")]
    [DefaultMemberAttribute("Value")]
    [TypeLibType(((short)(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)))]
    [ComImport()]
    public interface IUID {

        [DispId(1)]
        void Generate();

        [DispId(3)]
        bool Compare([In()] [MarshalAs(UnmanagedType.Interface)] API.esriSystem.UID otherID);

        /// <summary>
        /// DispId 0 together with DefaultMember makes Value the default member, and it crosses the
        /// boundary as a VARIANT.
        /// </summary>
        [DispId(0)]
        object Value { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In(), MarshalAs(UnmanagedType.Struct)] set; }

        int SubType { get; [param: In()] set; }
    }
}
