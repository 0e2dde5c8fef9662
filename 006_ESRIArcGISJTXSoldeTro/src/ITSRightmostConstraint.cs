/*
 * Declares a COM layout constraint that holds a list of nodes, exposed as a dual interface with a
 * native implementation. Callers change the list through addNode, removeNode and clear, and read
 * it through nodeList. They can also pass a graph to valid, which returns a bool. name and
 * priority are read-write settings, and type is read-only.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComVisible(true), 
    ComImport, 
    Guid("9CEB419A-BF81-4AE3-8CE2-1480F9DED24E"), 
    InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITSRightmostConstraint : ESRI.ArcGIS.JTX.SoldeTro.ITSSingleNodeListLayoutConstraint
    {
        [DispId(1610743808)]
        int ID { [DispId(1610743808)]get; }
        [DispId(1610809344)]
        string name { [DispId(1610809344)][return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1610809344)]set; }
        [DispId(1610809346)]
        int priority { [DispId(1610809346)]get; 
            [DispId(1610809346)]
            set;
        }
        [DispId(1610874880)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType type { [DispId(1610874880)]get; }
        [DispId(1610874881)]
        bool valid(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph);
        /// <summary>
        /// addNode and removeNode each return an ITSDNode interface pointer rather than void.
        /// Member order here must match the native vtable.
        /// </summary>
        [DispId(1610940416)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode addNode(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
        [DispId(1610940417)]
        void clear();
        [DispId(1610940418)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList { [DispId(1610940418)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940419)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode removeNode(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
    }
}
