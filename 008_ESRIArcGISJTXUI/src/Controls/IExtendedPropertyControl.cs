/*
 * Sets the contract for a control that edits one extended property value taken from an auxiliary
 * record and reports its changes.
 */
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Controls
{
	internal interface IExtendedPropertyControl
	{
		void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index);

		bool IsRequired
		{
			get;
		}

		bool PropertyValueIsDefined
		{
			get;
		}

		event ExtPropUpdatedEventHandler PropertyUpdated;
	}
}
