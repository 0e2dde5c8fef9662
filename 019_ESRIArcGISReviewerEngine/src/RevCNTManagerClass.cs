namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;


    /// <summary>
    /// Provides information and generates information on the Can Not Intersect relationships.
    /// </summary>
    [Guid("7456187A-3073-4A01-A30E-93965BF1EFDE")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class RevCNTManagerClass : RevCNTManager, IRevCNTManager {
        /// <summary>
        /// Returns a boolean true value if the specified geodatabase workspace includes a PLTS table for processing Can Not Intersect configurations.
        /// </summary>
        /// <param name="Workspace">An instance of an IWorkspace interface that points to an data store that may or may not contain PLTS tables relevant to the Can Not Intersect conditions.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool WorkspaceIncludesPLTSTables([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);

        /// <summary>
        /// Returns all the relationship pair preferences.
        /// </summary>
        /// <param name="Workspace">Specifies the input data store to determine all the possible relationships for the Can Not Intersect environment.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCNTCollection GetCompleteCNTCollection([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);

        /// <summary>
        /// Returns all the relationship pair preferences for the specified feature class.
        /// </summary>
        /// <param name="Workspace">Specifies the input data store to determine all the possible relationships for the Can Not Intersect environment.</param>
        /// <param name="FCName">Specifies the named feature class used to filter the relationship pairs.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCNTCollection GetCNTCollectionForFeatureClass([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string FCName);

        /// <summary>
        /// Returns all the relationship pair preferences.
        /// </summary>
        /// <param name="Workspace">Specifies the input data store to determine all the possible relationships for the Can Not Intersect environment.</param>
        /// <param name="FCName">Specifies the named feature class used to filter the relationship pairs.</param>
        /// <param name="subtypeCode">Specifies the subtype code to filter on in the subtype domain.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCNTCollection GetCNTCollectionForFCAndSubtype([In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace, [In, MarshalAs(UnmanagedType.BStr)] string FCName, [In] int subtypeCode);
    }
}
