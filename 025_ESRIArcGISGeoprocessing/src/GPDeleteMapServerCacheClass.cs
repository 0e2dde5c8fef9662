using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Type-library wrapper for the geoprocessing tool that deletes a map server's tile cache. It
    /// is marked ComImport with a fixed Guid and FCanCreate, so "new" creates the native COM class
    /// registered under that Guid. Every member is an extern InternalCall with no managed body, and
    /// the work runs in the native object. The Guid must stay equal to the registered CLSID, or
    /// creation fails. The method order must follow the IGPFunction vtable, because calls are
    /// dispatched by slot. Paramvalues are an IArray of IGPValue objects in the tool's parameter
    /// order. The same array is passed to Validate and Execute. With updateValues true, Validate
    /// may also change the values it checks.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("D9BD0F46-BC3B-40B7-9FF8-93C521A589BF")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPDeleteMapServerCacheClass :
        GPDeleteMapServerCache,
        IGPFunction
    {
        /// <summary>
        /// Specifies if this function is licensed.
        /// </summary>
        /// <returns>bool</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();

        /// <summary>
        /// Returns the renderer object to edit a parameter with.
        /// </summary>
        /// <param name="pParam">
        /// Required <see cref="!:IGPParameter" />. IGPParameter reference 
        /// containing the parameter for which the renderer is to returned.
        /// </param>
        /// <returns>
        /// VARIANT - LPUNKNOWN.
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

        /// <summary>
        /// Validates the passed parameter values.
        /// </summary>
        /// <param name="paramvalues">
        /// Required <see cref="!:IArray" />. is an IArray of IGPValues 
        /// corresponding to the parameterinfo.
        /// </param>
        /// <param name="updateValues">
        /// Required boolean. Boolean to control whether to validate only or validate 
        /// and update.
        /// </param>
        /// <param name="envMgr">
        /// Required <see cref="!:IGPEnvironmentManager" />. Reference to the 
        /// current environment manager.
        /// </param>
        /// <returns>
        /// IGPMessages
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        /// Executes the function with the passed parameter values.
        /// </summary>
        /// <param name="paramvalues">
        /// Required <see cref="!:IArray" />. An IArray of the parameter values 
        /// as IGPValue objects.
        /// </param>
        /// <param name="TrackCancel">
        /// Required <see cref="!:ITrackCancel" />. Track cancelation object.
        /// </param>
        /// <param name="envMgr">
        /// Required <see cref="!:IGPEnvironmentManager" />. The environment manager.
        /// </param>
        /// <param name="message">
        /// Required <see cref="!:IGPMessages" />. The message object.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
