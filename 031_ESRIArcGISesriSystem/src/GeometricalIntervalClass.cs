/*
 * Wraps a creatable COM classifier so .NET code can call it through IClassifyGEN and IClassify,
 * with the runtime forwarding each extern stub to the native object. Values and frequencies cross
 * as VARIANTs holding arrays, and the class breaks come back as a VARIANT as well.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("C79EB120-E98E-4AF9-903D-70273E0C140E"), ClassInterface(ClassInterfaceType.None)]
    public class GeometricalIntervalClass : GeometricalInterval, IClassifyGEN, IClassify
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Classify([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In, Out] ref int numClasses);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetHistogramData([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies);
        /// <summary>
        /// This overload takes no data, so it classifies whatever the native object already holds,
        /// such as data handed to SetHistogramData earlier. numClasses is in-out, so the count read
        /// after the call can differ from the one requested.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Classify([In, Out] ref int numClasses);

        /// <summary>
        /// The three IClassify properties are explicit implementations, so they are reachable only
        /// through an IClassify-typed reference and not through the class type.
        /// </summary>
        extern object IClassify.ClassBreaks
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
            get;
        }

        extern string IClassify.MethodName
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        extern UID IClassify.ClassID
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
