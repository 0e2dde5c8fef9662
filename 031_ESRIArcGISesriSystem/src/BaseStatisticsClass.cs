/*
 * Wraps a creatable COM statistics object, and the runtime forwards each call to that single
 * instance. Values passed to AddValue, the Reset flag and FinalCompute all act on state kept
 * there, and nothing in this class checks the order of those calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("B9C4358C-78B8-11D2-AE60-080009EC732A"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class BaseStatisticsClass : BaseStatistics, IGenerateStatistics, IStatisticsResults, ESRI.ArcGIS.esriSystem.IFrequencyStatistics
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Reset([In]bool SimpleStats);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddValue([In]double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void FinalCompute();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ComputeAutoFrequencyIntervals();
    }
}
