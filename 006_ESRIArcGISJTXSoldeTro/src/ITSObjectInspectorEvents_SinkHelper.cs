/*
 * Sealed, hidden sink class for object inspector events, holding a public cookie field set to zero
 * when constructed in-assembly.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ITSObjectInspectorEvents_SinkHelper : ITSObjectInspectorEvents
    {
        public int m_dwCookie;

        internal ITSObjectInspectorEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }
}
