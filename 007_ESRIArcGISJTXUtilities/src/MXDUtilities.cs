/*
 * Wraps map-document operations for the running application. RepointSource forwards to the common
 * MXD utilities, while SaveMXD decides locally whether and how to save the open document. It asks
 * the user first unless JTXUtilities.IsServer reports a server context.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Framework;
using System.IO;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Default MXD utilities. Setters, Getters, etc.
    /// </summary>
    public static class MXDUtilities
    {
        public static bool RepointSource(IJTXDatabase2 database, IWorkspace newWS, IMap map, bool bChangeVersion, bool bSwitchDataWorkspace, bool bChangeUser)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.MXDUtilities.RepointSource(database, newWS, map, bChangeVersion, bSwitchDataWorkspace, bChangeUser);
        }
        /// <summary>
        /// Same as the previous overload plus bFireEvents, which is passed through to the common
        /// library.
        /// </summary>
        public static bool RepointSource(IJTXDatabase2 database, IWorkspace newWS, IMap map, bool bChangeVersion, bool bSwitchDataWorkspace, bool bChangeUser, bool bFireEvents)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.MXDUtilities.RepointSource(database, newWS, map, bChangeVersion, bSwitchDataWorkspace, bChangeUser, bFireEvents);
        }
        /// <summary>
        /// Returns 0 when the document was saved or had nothing to save, 1 when the user chose No
        /// and the document was marked clean without saving, and -1 when the user cancelled.
        /// </summary>
        public static int SaveMXD(ESRI.ArcGIS.Framework.IApplication application)
        {
            IDocument doc = application.Document;
            // IPersistFile.IsDirty returns S_OK (0) when there are unsaved changes, so any nonzero
            // value means there is nothing to save and the method returns 0 at once.
            if (((System.Runtime.InteropServices.ComTypes.IPersistFile)doc).IsDirty() != 0)
                return 0;

            ITemplates templates = application.Templates;

            string strDocumentName = "Unknown";
            // the MRU list is by document index with the current document listed last
            string strDocumentFullName = templates[templates.Count - 1];
            strDocumentFullName = System.IO.Path.GetFileName(strDocumentFullName);
            string strExtension = System.IO.Path.GetExtension(strDocumentFullName);
            // The prompt shows the bare file name only for an .mxd file, in any letter case;
            // otherwise it says Unknown.
            if (strExtension.Equals(".MXD", StringComparison.OrdinalIgnoreCase))
                strDocumentName = strDocumentFullName;

            if (JTXUtilities.IsServer())
            {
                application.SaveDocument(null);
                return 0;
            }
            else
            {
                // Button2 (No) is the default button, so pressing Enter does not save.
                DialogResult ret = MessageBox.Show(string.Format("Save changes to {0}?", strDocumentName),
                    application.Name, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (ret == DialogResult.Yes)
                {
                    application.SaveDocument(null);
                    return 0;
                }
                else
                {
                    if (ret == DialogResult.No)
                    {
                        IDocumentDirty2 docDirty = doc as IDocumentDirty2;
                        // SetClean clears the dirty flag so the document no longer reports the
                        // discarded changes as unsaved.
                        docDirty.SetClean();
                    }
                    else
                    {
                        // User clicked cancel
                        return -1;
                    }
                }
            }
            return 1;
        }

    }
}
