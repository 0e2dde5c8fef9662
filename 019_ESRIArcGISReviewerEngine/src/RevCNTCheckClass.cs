namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;


    /// <summary>
    /// Can Not Intersect Check
    /// </summary>
    [Guid("C4DD8F95-3346-49CE-BB7B-99F6321A64B9")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RevCNTCheckClass : RevCNTCheck, IRevCheckConfigUpdater {
        /// <summary>
        /// Updates a config from version 9.2.x to the version we are currently running.
        /// </summary>
        /// <param name="ipOldConfig">Specifies the input IPropertySet that contains the old configuration.</param>
        /// <param name="ipConfigToUpdate">Specifies the input IRevChckConfig updated.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Update_9_2_ToCurrent([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipOldConfig, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }
}
