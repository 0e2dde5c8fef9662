using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Type-library wrapper for the geoprocessing tool that deletes land parcels in the background.
    /// It is declared ComImport with a fixed Guid and FCanCreate, so constructing it activates the
    /// native COM class registered under that Guid. Each member is an extern InternalCall, and
    /// every call crosses into the native object with no managed code in between. The Guid has to
    /// match the registered CLSID or construction throws. The members must stay in IGPFunction's
    /// vtable order, because COM binds them by position. Execute gets cancellation through
    /// TrackCancel and reports through the IGPMessages object it is handed. The IArray of parameter
    /// values has to match the tool's parameter list in both count and order.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("AD201BB1-4368-44A8-AB93-12D1B9748B6D")]
    public class GPDeleteParcelsAsyncClass :
        GPDeleteParcelsAsync,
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
