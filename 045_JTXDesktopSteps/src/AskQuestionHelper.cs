/*
 * Helpers for sizing form content: one grows a label to fit its wrapped text, the other gives the
 * screen's vertical DPI relative to 96.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.JTX.CommonUtilities;

namespace JTXDesktopSteps
{
	static class AskQuestionHelper
	{
		/// <summary>
		/// Measures the text wrapped at the label's width. If it needs 50 pixels but the label is
		/// 30 high, it sets the minimum height to 50 and returns 20; otherwise it returns 0.
		/// </summary>
		public static int ResizeLabel(Label label)
		{
			System.Drawing.Graphics g = label.CreateGraphics();
			System.Drawing.SizeF stringSize = g.MeasureString(label.Text, label.Font, label.Width);
			int requiredHeight = (int)Math.Ceiling(stringSize.Height);
			int heightIncrease = requiredHeight - label.Height;
			if (heightIncrease > 0)
			{
				System.Drawing.Size size = label.MinimumSize;
				size.Height = requiredHeight;
				label.MinimumSize = size;
				return heightIncrease;
			}
			return 0;
		}

		/// <summary>
		/// A negative value means not yet measured; the first call caches the result.
		/// </summary>
		private static float scalingFactor = -1.0f;
		// algorithmic defines for scaling.
		[DllImport("gdi32.dll")]
		static extern int GetDeviceCaps(IntPtr hdc, int nIndex);

		public enum DeviceCap
		{
			LOGPIXELSY = 90
		}
		public static float GetScalingFactor()
		{
			if (scalingFactor < 0.0)
			{
				System.Drawing.Graphics g = System.Drawing.Graphics.FromHwnd(IntPtr.Zero);
				IntPtr desktop = g.GetHdc();
				try
				{
					int currentPixelCountDepthVertical = GetDeviceCaps(desktop, (int)DeviceCap.LOGPIXELSY);
					// For example, 120 DPI gives 1.25.
					scalingFactor = currentPixelCountDepthVertical / 96.0f;
				}
				finally
				{
					g.ReleaseHdc();
				}
			}
			return scalingFactor;
		}
	}
}
