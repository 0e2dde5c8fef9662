namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;


    /// <summary>
    /// Change Slope Direction
    /// </summary>
    [Guid("D3F1A5D6-23D9-4B12-ABB0-1F98DDC5B276")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class RevChangeSlopeDirectionCheckClass : RevChangeSlopeDirectionCheck, IRevCheckConfigUpdater {
        /// <summary>
        /// Updates a config from version 9.2.x to the version we are currently running.
        /// </summary>
        /// <param name="ipOldConfig">Specifies the input IPropertySet that contains the old configuration.</param>
        /// <param name="ipConfigToUpdate">Specifies the input IRevChckConfig updated.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Update_9_2_ToCurrent([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipOldConfig, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }
}
