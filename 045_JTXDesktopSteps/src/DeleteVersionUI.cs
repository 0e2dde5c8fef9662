/*
 * Deletes a job's geodatabase version after asking the user for SDE credentials to the job's
 * active database. It returns false when the job lacks IJTXJob2 or the credentials dialog is
 * cancelled, and true after the deletion call completes.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;

namespace JTXDesktopSteps
{
	[Guid("C6BD30D7-8B66-4794-9C59-81784819C6D3")]
	public class DeleteVersionUI : ESRI.ArcGIS.JTX.IJTXDeleteVersionUI
	{

		public bool DeleteVersionWithPrompt(ESRI.ArcGIS.JTX.IJTXJob pJob)
		{
			//get the active database
			IJTXJob2 ipJob = pJob as IJTXJob2;
			if (ipJob == null)
				return false;

			ESRI.ArcGIS.Geodatabase.IWorkspaceFactory ipWSF = new ESRI.ArcGIS.DataSourcesGDB.SdeWorkspaceFactoryClass();
			ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace = null;
			ESRI.ArcGIS.JTX.IJTXDataWorkspaceName ipWN = ipJob.ActiveDatabase;

			ESRI.ArcGIS.JTXUI.Forms.promptSDECredentials prompt = new ESRI.ArcGIS.JTXUI.Forms.promptSDECredentials(ipWN);
			if (prompt.ShowDialog() == DialogResult.OK)
			{
				ipWorkspace = ipWSF.Open(prompt.PropertySet, 0);
				ipJob.DeleteVersionEx(ipWorkspace, ipWN.DatabaseID, ipJob.VersionName);
				if (ipWorkspace != null)
				{
					int nRefCount = Marshal.ReleaseComObject(ipWorkspace);
					// ReleaseComObject returns the remaining reference count, so it is repeated
					// until that count reaches zero before the final release.
					while (nRefCount > 0)
					{
						nRefCount = Marshal.ReleaseComObject(ipWorkspace);
					}
					nRefCount = Marshal.FinalReleaseComObject(ipWorkspace);
					ipWorkspace = null;
				}

				return true;
			}
			else
				return false;
		}
	}
}
