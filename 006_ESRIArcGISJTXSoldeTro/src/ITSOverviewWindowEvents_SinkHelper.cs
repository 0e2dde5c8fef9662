/*
 * Sealed, hidden sink class for overview window events, holding a public cookie field set to zero
 * when constructed in-assembly.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ITSOverviewWindowEvents_SinkHelper : ITSOverviewWindowEvents
    {
        public int m_dwCookie;

        internal ITSOverviewWindowEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
