namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;


    /// <summary>
    /// A helper class used for dynamic segmentation checks, for example.
    /// </summary>
    [Guid("3492AD79-A772-4ED9-A19A-30571654EFC7")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class RevCheckAcrossTimeHelperClass : RevCheckAcrossTimeHelper, IRevCheckAcrossTimeHelper {
        /// <summary>
        /// Creates a where clause statement between the input two dates.
        /// </summary>
        /// <param name="ipWS">Specifies the input workspace used to query data.</param>
        /// <param name="bstrFromDateFieldName">Specifies the source start time.</param>
        /// <param name="bstrToDateFieldName">Specifies the source end time.</param>
        /// <param name="FromDateValue">Specifies the from date to use to compare the from/to dates with.</param>
        /// <param name="ToDateValue">Specifies the to date to use to compare the from/to dates with.</param>
        /// <param name="vblnIgnoreTime">Specifies if the time portion of the date should be ignored and not included.</param>
        /// <param name="pbstrWhereClauseString">Returns the where clause string or the empty string if it cannot be created.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GenerateWhereClauseBetweenDates([MarshalAs(UnmanagedType.Interface)] IWorkspace ipWS, [MarshalAs(UnmanagedType.BStr)] string bstrFromDateFieldName, [MarshalAs(UnmanagedType.BStr)] string bstrToDateFieldName, System.DateTime FromDateValue, System.DateTime ToDateValue, bool vblnIgnoreTime, [MarshalAs(UnmanagedType.BStr)] ref string pbstrWhereClauseString);
    }
}
