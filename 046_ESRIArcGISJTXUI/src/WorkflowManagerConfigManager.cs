/*
 * Lets a Catalog browser show and pick only tables from the Workflow Manager database's own
 * workspace, hiding its system tables, and builds and imports zip packages of configuration text.
 * Every packaging method works in a randomly named folder under the temp path and deletes it in a
 * finally block, after the archive has been closed. Create either exports the whole database
 * configuration as one .jxl, or serializes each given object to its own .jxl with an optional
 * iteminfo.xml. ImportToDatabase extracts each archive entry, imports the .jxl entries one by one,
 * and raises a single error at the end if any entry failed.
 */
using System;
using System.Collections.Generic;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI {
    /// <summary>
    /// TableReation object filter, used for only dispaly object with same workspace as the database.
    /// </summary>
    class TableRelObjectFilter : IGxObjectFilter {
        /// <summary>
        /// Table filter that this class defers to for non-dataset objects while browsing and for
        /// every save check.
        /// </summary>
        private IGxObjectFilter m_pBaseFilter = new GxFilterTablesClass();
        /// <summary>
        /// Holds the database whose workspace object each dataset's workspace must match.
        /// </summary>
        private IJTXDatabase m_pDatabase;
        private string m_strPath;
        /// <summary>
        /// Table names that are never displayed or chosen, compared ignoring case.
        /// </summary>
        private string[] m_jtxSystemTables;
        public TableRelObjectFilter(IJTXDatabase pDatabase, string strPath) {
            m_pDatabase = pDatabase;
            m_strPath = strPath;
            m_jtxSystemTables = ESRI.ArcGIS.JTX.CommonUtilities.Constants.JTX_SYSTEM_TABLES;
        }

        #region IGxObjectFilter Members

        /// <summary>
        /// Only a dataset can be chosen, and its workspace must be the database's own. The name is
        /// split into database, schema and table parts, and only the table part is checked. For
        /// example, "owner.sometable" gives "sometable", and the object is refused if that matches
        /// any system table name. Non-dataset objects always return false here, although
        /// CanDisplayObject may still show them.
        /// </summary>
        public bool CanChooseObject(ESRI.ArcGIS.Catalog.IGxObject obj, ref ESRI.ArcGIS.Catalog.esriDoubleClickResult result) {
            if (obj is IGxDataset) {
                IDataset pDataset = ((IGxDataset)obj).Dataset;
                IWorkspace pWorkspace = pDataset.Workspace;
                // On interface references, == compares identity, so only the exact workspace
                // object held by the database passes.
                if (pWorkspace == m_pDatabase.JTXWorkspace && pWorkspace is ISQLSyntax) {
                    ISQLSyntax pS = (ISQLSyntax)pWorkspace;
                    string strDBase, strSchema, strTable;
                    pS.ParseTableName(obj.Name, out strDBase, out strSchema, out strTable);
                    foreach (string str in m_jtxSystemTables) {
                        if (str.Equals(strTable, StringComparison.OrdinalIgnoreCase)) {
                            return false;
                        }
                    }
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Applies the same rule as CanDisplayObject to datasets. Non-dataset objects are passed to
        /// the base filter so the user can still navigate. A dataset from another workspace skips
        /// the base filter and returns false. Any exception hides the object instead of ending the
        /// browse.
        /// </summary>
        public bool CanDisplayObject(ESRI.ArcGIS.Catalog.IGxObject obj) {
            try {
                if (obj is IGxDataset) {
                    IDataset pDataset = ((IGxDataset)obj).Dataset;
                    IWorkspace pWorkspace = pDataset.Workspace;
                    if (pWorkspace == m_pDatabase.JTXWorkspace && pWorkspace is ISQLSyntax) {
                        ISQLSyntax pS = (ISQLSyntax)pWorkspace;
                        string strDBase, strSchema, strTable;
                        pS.ParseTableName(obj.Name, out strDBase, out strSchema, out strTable);
                        foreach (string str in m_jtxSystemTables) {
                            if (str.Equals(strTable, StringComparison.OrdinalIgnoreCase)) {
                                return false;
                            }
                        }
                        return true;
                    }
                }
                else if (m_pBaseFilter.CanDisplayObject(obj)) {
                    return true;
                }
            }
            catch (Exception) {
                return false;
            }
            return false;
        }

        /// <summary>
        /// Save decisions come from the base filter unchanged.
        /// </summary>
        public bool CanSaveObject(ESRI.ArcGIS.Catalog.IGxObject Location, string newObjectName, ref bool objectAlreadyExists) {
            return m_pBaseFilter.CanSaveObject(Location, newObjectName, ref objectAlreadyExists);
        }

        public string Description {
            get { return ESRI.ArcGIS.JTXUI.Properties.Resources.JTXExtPropsFilterDesc; }
        }

        /// <summary>
        /// Name returns the same resource string as Description.
        /// </summary>
        public string Name {
            get { return ESRI.ArcGIS.JTXUI.Properties.Resources.JTXExtPropsFilterDesc; }
        }

        #endregion
    }

    /// <summary>
    /// This class handles creating workflow manager packages, and also importing packages.
    /// </summary>
    public class WorkflowManagerPackage {
        //When adding to the zip file, this will be the filename
        private const string JXLNAME = "WMXConfiguration.jxl";

        /// <summary>
        /// Holds no state, so each call stands on its own.
        /// </summary>
        public WorkflowManagerPackage() {
        }

        /// <summary>
        /// Creates a package file from one or more WorkflowManager workflow objects.
        /// </summary>
        /// <param name="strPackagePath">Absolute path and name of the *.wpk file to create.</param>
        /// <param name="pDB">A WorkflowManager database.</param>
        public void Create(string strPackagePath, IJTXDatabase pDB) {
            // The random folder name keeps concurrent calls apart. The folder is created only
            // after the export, so the finally block checks that it exists before deleting it.
            string strTmpDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName());
            string xmlFile = System.IO.Path.Combine(strTmpDir, JXLNAME);

            try {
                //Add JXL to the package
                IJTXTransfer pXferDb = (IJTXTransfer)pDB;
                // If the database does not implement IJTXTransfer, the cast throws, and the error
                // is wrapped below.
                string jxlString = pXferDb.ExportConfiguration();

                //write out the JXL
                System.IO.Directory.CreateDirectory(strTmpDir);
                // The false argument overwrites rather than appends, and the text is written as
                // UTF-8.
                using (System.IO.TextWriter writer = new System.IO.StreamWriter(xmlFile, false, System.Text.Encoding.UTF8)) {
                    writer.Write(jxlString);
                    jxlString = null;
                }

                //then put it in the package file
                IZipArchive pArchive = new ZipArchive();
                // This inner try closes the archive even if AddFile fails, before the outer
                // finally deletes the temporary file.
                try {
                    pArchive.CreateArchive(strPackagePath);
                    pArchive.AddFile(xmlFile);
                }
                finally {
                    pArchive.CloseArchive();
                }
            }
            catch (Exception ex) {
                // Every failure gets this generic message, and the original exception is kept as
                // InnerException.
                throw new Exception("Error creating workflow manager package", ex);
            }
            finally {
                //Clean up
                if (System.IO.Directory.Exists(strTmpDir)) {
                    System.IO.Directory.Delete(strTmpDir, true);
                }
            }

            return;
        }

        /// <summary>
        /// Creates a package file from one or more WorkflowManager workflow objects.
        /// </summary>
        /// <param name="strPackagePath">Absolute path and name of the *.wpk file to create.</param>
        /// <param name="pObjects">The list of workflow objects.</param>
        internal void Create(string strPackagePath, List<IJTXConfigObject> pObjects, string itemInfo) {
            string strTmpDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName());
            // Because the archive is created outside the try, the finally block can close it even
            // when CreateArchive itself fails.
            IZipArchive pArchive = new ZipArchive();
            try {
                pArchive.CreateArchive(strPackagePath);
                foreach (IJTXConfigObject pObj in pObjects) {
                    string strTxt;
                    try {
                        // An object without the package interface makes this cast throw. A null
                        // element passes the cast and is caught by the null check instead. Either
                        // case falls through to the plain serialization interface in the catch
                        // block.
                        IJTXConfigObjectPackage pWorkflowObject = (IJTXConfigObjectPackage)pObj;
                        if (pWorkflowObject == null) {
                            throw new Exception();
                        }

                        strTxt = pWorkflowObject.Serialize(true);
                    }
                    catch (Exception) {
                        IJTXConfigObjectSerialize pWorkflowObject = pObj as IJTXConfigObjectSerialize;
                        strTxt = pWorkflowObject.Serialize();
                    }
                    // The folder is created inside the loop, and repeated calls do nothing once it
                    // exists.
                    System.IO.Directory.CreateDirectory(strTmpDir);
                    // The file is named from the object's Text, so two objects with equal Text map
                    // to the same temporary path, and the later one overwrites the earlier file.
                    string strFile = System.IO.Path.Combine(strTmpDir, pObj.Text + ".jxl");
                    using (System.IO.TextWriter writer = new System.IO.StreamWriter(strFile, false, System.Text.Encoding.UTF8)) {
                        writer.Write(strTxt);
                        strTxt = null;
                    }

                    pArchive.AddFile(strFile);
                }

                //Add item info file. This file will be extracted to the pkgs/<workflow doc root>/esriinfo/iteminfo.xml
                if (!string.IsNullOrEmpty(itemInfo)) {
                    string strEsriinfoFolder = System.IO.Path.Combine(strTmpDir, "esriinfo");
                    System.IO.Directory.CreateDirectory(strEsriinfoFolder);
                    string strIteminfoXmlFile = System.IO.Path.Combine(strEsriinfoFolder, "iteminfo.xml");
                    using (System.IO.TextWriter writer = new System.IO.StreamWriter(strIteminfoXmlFile, false, System.Text.Encoding.UTF8)) {
                        writer.Write(itemInfo);
                        itemInfo = null;
                    }
                    pArchive.AddFile(strIteminfoXmlFile);
                }

                // Returning here still runs the finally block, which closes the archive and
                // deletes the files.
                return;
            }
            catch (Exception ex) {
                throw new Exception("Error creating workflow manager package", ex);
            }
            finally {
                // The archive is closed before the files it references are deleted.
                pArchive.CloseArchive();
                //Clean up
                if (System.IO.Directory.Exists(strTmpDir)) {
                    System.IO.Directory.Delete(strTmpDir, true);
                }
            }
        }

        /// <summary>
        /// Imports a *.wpk into a WorkflowManager database.
        /// </summary>
        /// <param name="strPackage">The absolute path and name of the *.wpk file.</param>
        /// <param name="pDB">The WorkflowManager database to import the configuration into.</param>
        public void ImportToDatabase(string strPackage, IJTXDatabase pDB) {
            string strTempDir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName());
            try {
                IZipArchive pZipArchive = new ZipArchive();
                try {
                    pZipArchive.OpenArchive(strPackage);

                    // Enumeration ends when Next yields null or an empty string.
                    IEnumBSTR pNames = pZipArchive.GetFileNames();
                    String strFileName = pNames.Next();
                    bool success = true;
                    while (!string.IsNullOrEmpty(strFileName)) {
                        string newFileName = System.IO.Path.Combine(strTempDir, strFileName);
                        // An entry such as "..\x.jxl" would resolve outside the temp folder. It is
                        // logged, counted as a failure and skipped without being extracted.
                        if (!IsInsideFolder(strTempDir, newFileName)) {
                            pDB.LogMessage(3, 500, "Could not import " + strFileName + " due to an invalid entry path");
                            success = false;
                            // The name must advance before continue, or the loop would process the
                            // same entry forever.
                            strFileName = pNames.Next();
                            continue;
                        }
                        // The file is extracted under the temp folder, where newFileName is
                        // expected to point.
                        pZipArchive.ExtractFile(strFileName, strTempDir);

                        //Import object XML only
                        if (System.IO.Path.GetExtension(strFileName).Equals(".JXL", StringComparison.OrdinalIgnoreCase)) {
                            try {
                                bool result = Globals.ImportConfigurationFile(newFileName, pDB, true);
                                if (!result) {
                                    success = false;
                                }
                            }
                            catch (Exception ex) {
                                // A failed entry is logged and the loop moves on, so one bad file
                                // does not stop the rest.
                                pDB.LogMessage(3, 500, "Could not import " + strFileName + " due to " + ex.Message);
                                success = false;
                            }
                        }

                        strFileName = pNames.Next();
                    }

                    // Failures are reported once, after every entry has been tried. Entries that
                    // imported successfully are not undone here.
                    if (!success) {
                        throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorWPKImport);
                    }
                }
                finally {
                    pZipArchive.CloseArchive();
                }

                return;
            }
            catch (Exception ex) {
                // This wrapper also encloses the ErrorWPKImport exception thrown above.
                throw new Exception("Error importing from workflow manager package " + strPackage, ex);
            }
            finally {
                //Clean up
                if (System.IO.Directory.Exists(strTempDir)) {
                    System.IO.Directory.Delete(strTempDir, true);
                }
            }
        }

        /// <summary>
        /// Both paths go through GetFullPath, which resolves ".." segments before the prefix test.
        /// A trailing separator is appended so that a sibling folder does not match. For example,
        /// with base C:\T\abc, the path C:\T\abc2\f.jxl fails because it does not start with
        /// "C:\T\abc\", and "..\y.jxl" resolves to C:\T\y.jxl and also fails. The comparison
        /// ignores case.
        /// </summary>
        private static bool IsInsideFolder(string strBaseDir, string strPath) {
            string strBase = System.IO.Path.GetFullPath(strBaseDir);
            if (!strBase.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString())) {
                strBase += System.IO.Path.DirectorySeparatorChar;
            }
            string strFull = System.IO.Path.GetFullPath(strPath);
            return strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase);
        }
    }
}
