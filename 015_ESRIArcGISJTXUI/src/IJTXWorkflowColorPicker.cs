/*
 * Lets a caller read the current color and supply a newly picked one.
 */
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI
{
	internal interface IJTXWorkflowColorPicker
	{
		System.Drawing.Color CurrentColor { get;}

		void OnColorPick(Color newColor);
	}
}
