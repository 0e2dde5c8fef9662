using System;
using System.Collections.Generic;
using System.IO;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.JTX;

using JTXDesktopSteps.Properties;

namespace JTXDesktopSteps
{
	/// <summary>
	/// What the geoprocessing step's argument editor (EditorForms.LaunchGPToolArgEditor) needs of the step: the tool
	/// its arguments name and the licences a step may check out.
	/// </summary>
	public class LaunchGPTool
	{
		/// <summary>
		/// The tool of a toolbox: a short name is a toolbox file in the system toolbox folder, otherwise the full
		/// path of the toolbox file.
		/// </summary>
		public static IGPTool GetGPTool(string strToolbox, string strTool, bool isShortName)
		{
			string tbxPath = isShortName ? ((IJTXSystemUtilities3)new JTXUtilityClass()).GetToolboxPath() : Path.GetDirectoryName(strToolbox);
			IToolboxWorkspace ipToolboxWS = (IToolboxWorkspace)new ToolboxWorkspaceFactoryClass().OpenFromFile(tbxPath, 0);
			return ipToolboxWS.OpenToolbox(Path.GetFileName(strToolbox)).OpenTool(strTool);
		}

		/// <summary>A licence extension and its name, as the editor's licence list shows it.</summary>
		public class ExtensionCode
		{
			public ExtensionCode(esriLicenseExtensionCode code, string desc)
			{
				Code = code;
				Desc = desc;
			}

			public esriLicenseExtensionCode Code { get; private set; }
			public string Desc { get; private set; }

			public override string ToString()
			{
				return Desc;
			}
		}

		/// <summary>The licence extensions a step may ask for: each extension code whose name the resources hold.</summary>
		public class ExtensionCodes
		{
			private readonly Dictionary<esriLicenseExtensionCode, ExtensionCode> m_codes = new Dictionary<esriLicenseExtensionCode, ExtensionCode>();

			public ExtensionCodes()
			{
				foreach (string name in Enum.GetNames(typeof(esriLicenseExtensionCode)))
				{
					string desc = Resources.ResourceManager.GetString(name, Resources.Culture);
					esriLicenseExtensionCode code = (esriLicenseExtensionCode)Enum.Parse(typeof(esriLicenseExtensionCode), name);
					if (desc != null && !m_codes.ContainsKey(code))
						m_codes.Add(code, new ExtensionCode(code, desc));
				}
			}

			public Dictionary<esriLicenseExtensionCode, ExtensionCode> Codes
			{
				get { return m_codes; }
			}
		}
	}
}
