/*
 * Declares the services that toolbar commands receive through Attach: the current selection,
 * lookups between nodes and their databases, refresh of one object or of the whole database list,
 * and status bar text addressed by index.
 */
using System.Collections.Generic;

using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigManagerApplication.
    /// </summary>
    internal interface IJTXConfigManagerApplication
    {
        List<IJTXConfigManagerDatabase> CurrentDatabases { get; }
        void RefreshObject(IJTXConfigObject configObject);
        /// <summary>
        /// Commands read Count and index this list without a null check, so they expect it to be
        /// non-null and possibly empty.
        /// </summary>
        List<IJTXConfigObject> SelectedObjects { get;}
        IJTXConfigManagerDatabase GetDatabaseForCurrentObject(IJTXConfigObject configObject);
        IJTXConfigObject GetObjectForDatabase(IJTXConfigManagerDatabase configDB);
        IJTXDatabase GetCurrentDatabase();
        List<IJTXConfigObject> FindObjectsFromFullName(string name);
        IJTXConfigObject GetParent(IJTXConfigObject configObj);
        object ParentWindow { get; }
        void RefreshDatabaseList();
        void Shutdown();
        void SetStatusBarText(int index, string text);
        string GetStatusBarText(int index);
    }
}
