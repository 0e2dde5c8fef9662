using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.Resources;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Properties
{
	[GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), DebuggerNonUserCode]
	internal class Resources
	{
		private static ResourceManager resourceMan;

		private static CultureInfo resourceCulture;

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal static ResourceManager ResourceManager
		{
			get
			{
				if (object.ReferenceEquals(Resources.resourceMan, null))
				{
					ResourceManager resourceManager = new ResourceManager("ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Properties.Resources", typeof(Resources).Assembly);
					Resources.resourceMan = resourceManager;
				}
				ResourceManager resourceManager1 = Resources.resourceMan;
				return resourceManager1;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal static CultureInfo Culture
		{
			get
			{
				return Resources.resourceCulture;
			}
			set
			{
				Resources.resourceCulture = value;
			}
		}

		internal static string Adds
		{
			get
			{
				return Resources.ResourceManager.GetString("Adds", Resources.resourceCulture);
			}
		}

		internal static string After
		{
			get
			{
				return Resources.ResourceManager.GetString("After", Resources.resourceCulture);
			}
		}

		internal static string ApplyChanges
		{
			get
			{
				return Resources.ResourceManager.GetString("ApplyChanges", Resources.resourceCulture);
			}
		}

		internal static string Before
		{
			get
			{
				return Resources.ResourceManager.GetString("Before", Resources.resourceCulture);
			}
		}

		internal static string Category
		{
			get
			{
				return Resources.ResourceManager.GetString("Category", Resources.resourceCulture);
			}
		}

		internal static string ChangesApplied
		{
			get
			{
				return Resources.ResourceManager.GetString("ChangesApplied", Resources.resourceCulture);
			}
		}

		internal static string DELETE
		{
			get
			{
				return Resources.ResourceManager.GetString("DELETE", Resources.resourceCulture);
			}
		}

		internal static string Deletes
		{
			get
			{
				return Resources.ResourceManager.GetString("Deletes", Resources.resourceCulture);
			}
		}

		internal static string Error
		{
			get
			{
				return Resources.ResourceManager.GetString("Error", Resources.resourceCulture);
			}
		}

		internal static string ExtensionName
		{
			get
			{
				return Resources.ResourceManager.GetString("ExtensionName", Resources.resourceCulture);
			}
		}

		internal static string FIELD
		{
			get
			{
				return Resources.ResourceManager.GetString("FIELD", Resources.resourceCulture);
			}
		}

		internal static string HistInspectorCaption
		{
			get
			{
				return Resources.ResourceManager.GetString("HistInspectorCaption", Resources.resourceCulture);
			}
		}

		internal static string HistInspectorError
		{
			get
			{
				return Resources.ResourceManager.GetString("HistInspectorError", Resources.resourceCulture);
			}
		}

		internal static string HistInspectorMessage
		{
			get
			{
				return Resources.ResourceManager.GetString("HistInspectorMessage", Resources.resourceCulture);
			}
		}

		internal static string HistInspectorToolTip
		{
			get
			{
				return Resources.ResourceManager.GetString("HistInspectorToolTip", Resources.resourceCulture);
			}
		}

		internal static string HistLoaderCaption
		{
			get
			{
				return Resources.ResourceManager.GetString("HistLoaderCaption", Resources.resourceCulture);
			}
		}

		internal static string HistLoaderError
		{
			get
			{
				return Resources.ResourceManager.GetString("HistLoaderError", Resources.resourceCulture);
			}
		}

		internal static string HistLoaderMessage
		{
			get
			{
				return Resources.ResourceManager.GetString("HistLoaderMessage", Resources.resourceCulture);
			}
		}

		internal static string HistLoaderNoTransFound
		{
			get
			{
				return Resources.ResourceManager.GetString("HistLoaderNoTransFound", Resources.resourceCulture);
			}
		}

		internal static string HistLoaderTooltip
		{
			get
			{
				return Resources.ResourceManager.GetString("HistLoaderTooltip", Resources.resourceCulture);
			}
		}

		internal static string HistoryInspector
		{
			get
			{
				return Resources.ResourceManager.GetString("HistoryInspector", Resources.resourceCulture);
			}
		}

		internal static Bitmap IdentifyHistoryTrans16
		{
			get
			{
				object obj = Resources.ResourceManager.GetObject("IdentifyHistoryTrans16", Resources.resourceCulture);
				return (Bitmap)obj;
			}
		}

		internal static string INSERT
		{
			get
			{
				return Resources.ResourceManager.GetString("INSERT", Resources.resourceCulture);
			}
		}

		internal static string Job
		{
			get
			{
				return Resources.ResourceManager.GetString("Job", Resources.resourceCulture);
			}
		}

		internal static string Lines
		{
			get
			{
				return Resources.ResourceManager.GetString("Lines", Resources.resourceCulture);
			}
		}

		internal static Bitmap LoadChanges16
		{
			get
			{
				object obj = Resources.ResourceManager.GetObject("LoadChanges16", Resources.resourceCulture);
				return (Bitmap)obj;
			}
		}

		internal static string Modifies
		{
			get
			{
				return Resources.ResourceManager.GetString("Modifies", Resources.resourceCulture);
			}
		}

		internal static string ModifiesAfter
		{
			get
			{
				return Resources.ResourceManager.GetString("ModifiesAfter", Resources.resourceCulture);
			}
		}

		internal static string ModifiesBefore
		{
			get
			{
				return Resources.ResourceManager.GetString("ModifiesBefore", Resources.resourceCulture);
			}
		}

		internal static string NEW
		{
			get
			{
				return Resources.ResourceManager.GetString("NEW", Resources.resourceCulture);
			}
		}

		internal static string Points
		{
			get
			{
				return Resources.ResourceManager.GetString("Points", Resources.resourceCulture);
			}
		}

		internal static string Polygons
		{
			get
			{
				return Resources.ResourceManager.GetString("Polygons", Resources.resourceCulture);
			}
		}

		internal static string PREVIOUS
		{
			get
			{
				return Resources.ResourceManager.GetString("PREVIOUS", Resources.resourceCulture);
			}
		}

		internal static string TransactionLayerPropPageCaption
		{
			get
			{
				return Resources.ResourceManager.GetString("TransactionLayerPropPageCaption", Resources.resourceCulture);
			}
		}

		internal static string TransTypeAdd
		{
			get
			{
				return Resources.ResourceManager.GetString("TransTypeAdd", Resources.resourceCulture);
			}
		}

		internal static string TransTypeDelete
		{
			get
			{
				return Resources.ResourceManager.GetString("TransTypeDelete", Resources.resourceCulture);
			}
		}

		internal static string TransTypeModify
		{
			get
			{
				return Resources.ResourceManager.GetString("TransTypeModify", Resources.resourceCulture);
			}
		}

		internal Resources()
		{
		}
	}
}
