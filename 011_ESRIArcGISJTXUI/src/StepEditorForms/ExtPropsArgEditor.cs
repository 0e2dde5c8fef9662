/*
 * Shows a modal checkbox tree that lets the user pick fields of one-to-one auxiliary property
 * tables as "Property" step arguments. ShowDialog reads the incoming arguments, FillTree builds
 * one root node per table and one child per eligible field, pre-checked when it matches an
 * incoming value, and on OK GetArgs turns checked leaves back into arguments. The AfterCheck
 * handler keeps parent and child check states in sync. The handler is attached only in ShowDialog,
 * after the tree is filled, so pre-checking does not trigger syncing.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
	public class ExtPropsArgEditor : Form
	{
		private IJTXConfiguration m_pConfig;
		/// <summary>
		/// Name used both to read incoming arguments and to build outgoing ones.
		/// </summary>
		internal const string ARG_NAME = "Property";
		/// <summary>
		/// Kept in a field so the same delegate instance can be removed and re-added inside the
		/// handler.
		/// </summary>
		private TreeViewEventHandler m_tvwExProps_AfterCheck_Handler;

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Button cmdOK;
		private System.Windows.Forms.Button cmdCancel;
		private TreeView tvwExProps;

		public ExtPropsArgEditor(IJTXDatabase pDB)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			if (pDB == null)
			{
				throw new ArgumentNullException("pDB");
			}
			m_pConfig = pDB.ConfigurationManager;
		}


		public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
		{
			StepUtilities.GetArguments(ref argsIn, ARG_NAME, true, out string[] selProps);
			// GetArguments may leave selProps null, in which case no field starts checked.
			HashSet<string> selPropsHash = selProps is null ? new HashSet<string>()
				: new HashSet<string>(selProps);

			FillTree(selPropsHash);
			m_tvwExProps_AfterCheck_Handler = tvwExProps_AfterCheck;
			tvwExProps.AfterCheck += m_tvwExProps_AfterCheck_Handler;
			DialogResult res = base.ShowDialog();
			if (res == DialogResult.OK)
			{
				argsOut = GetArgs();
				return res;
			}
			else
			{
				// On cancel the caller gets back argsIn as it stands after GetArguments, which
				// received it by ref.
				argsOut = argsIn;
				return res;
			}
		}

		private void FillTree(HashSet<string> selPropsHash)
		{
			IJTXAuxContainerConfigSet cIter = ((IJTXAuxPropertiesConfig)m_pConfig).GetRelatedContainers(null);
			// With no container set the tree stays empty and OK yields an empty argument array.
			if (cIter is null)
				return;

			IJTXAuxContainerConfig2 pAux = cIter.Next() as IJTXAuxContainerConfig2;
			while (pAux is not null)
			{
				if (pAux.Cardinality == esriRelCardinality.esriRelCardinalityOneToOne)
				{
					TreeNode rootNode = tvwExProps.Nodes.Add(pAux.TableName);
					bool treeChecked = false;
					for (int i = 0; i < pAux.Count; i++)
					{
						string fullFieldName = pAux.TableName + "." + pAux.get_FieldName(i);
						var dataType = pAux.get_DataType(i);
						// Global ID, object ID and geometry fields and the foreign key field
						// (compared case-insensitively) are not offered.
						if (dataType != esriFieldType.esriFieldTypeGlobalID &&
						   dataType != esriFieldType.esriFieldTypeOID &&
						   dataType != esriFieldType.esriFieldTypeGeometry &&
						   !pAux.get_FieldName(i).Equals(pAux.ForeignKeyField, StringComparison.CurrentCultureIgnoreCase))
						{
							// The node key holds the full table-qualified name while the text
							// shows only the field name.
							TreeNode fieldNode = rootNode.Nodes.Add(fullFieldName, pAux.get_FieldName(i));
							string shortFieldName = GetShortName(pAux.TableName, pAux.get_FieldName(i));
							// Either name form matches, e.g. table "a.b.Tbl", field "F" accepts
							// "Tbl.F" or "a.b.Tbl.F".
							fieldNode.Checked = selPropsHash.Contains(shortFieldName) || selPropsHash.Contains(fullFieldName);
							if (!treeChecked && fieldNode.Checked)
								treeChecked = true;
						}
					}
					// A root starts checked when at least one of its fields is checked.
					rootNode.Checked = treeChecked;
				}

				pAux = cIter.Next() as IJTXAuxContainerConfig2;
			}
		}



		private object[] GetArgs()
		{
			List<object> args = new List<object>();
			CollectArgs(tvwExProps.Nodes, ref args);
			return args.ToArray();
		}

		private void CollectArgs(TreeNodeCollection nodes, ref List<object> args)
		{
			foreach (TreeNode subNode in nodes)
			{
				// Roots recurse into their fields; a root with no eligible fields has no parent,
				// so it adds nothing.
				if (subNode.Nodes.Count > 0)
				{
					CollectArgs(subNode.Nodes, ref args);
				}
				else if (subNode.Checked && subNode.Parent != null)
				{
					// Output always uses the short form, so full names read in come back
					// shortened.
					string shortName = GetShortName(subNode.Parent.Text, subNode.Text);
					args.Add(StepUtilities.CreateSingleArgument(ARG_NAME, shortName));
				}
			}
		}

		private static string GetShortName(string tableName, string fieldName)
		{
			// If the table name has no dot, LastIndexOf gives -1 and the whole name is kept.
			return tableName.Substring(tableName.LastIndexOf(".") + 1) + "." + fieldName;
		}

		#region Event Handlers

		private void tvwExProps_AfterCheck(object sender, TreeViewEventArgs e)
		{
			try
			{
				// Detached so the check changes made below do not re-enter this handler.
				tvwExProps.AfterCheck -= m_tvwExProps_AfterCheck_Handler;
				TreeNode node = e.Node;
				// For a field node, the parent ends up checked exactly when at least one sibling
				// is checked.
				if (node.Nodes.Count == 0 && node.Parent != null)
				{
					bool parentChecked = false;
					TreeNodeCollection subNodes = node.Parent.Nodes;
					for (int i = 0, iCount = subNodes.Count; i < iCount; i++)
					{
						if (subNodes[i].Checked)
						{
							parentChecked = true;
							break;
						}
					}
					node.Parent.Checked = parentChecked;
				}
				else
				{
					// For a root node, every child takes the root's new check state.
					TreeNodeCollection subNodes = node.Nodes;
					int iCount = subNodes.Count;
					IJTXAuxContainerConfig2 pAux = (IJTXAuxContainerConfig2)node.Tag;
					for (int i = 0; i < iCount; i++)
					{
						subNodes[i].Checked = node.Checked;
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
			finally
			{
				// Reattached even after an exception so later clicks are still synced.
				tvwExProps.AfterCheck += m_tvwExProps_AfterCheck_Handler;
			}
		}

		#endregion

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null) { components.Dispose(); }
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
#pragma warning disable CA1502, CA1506 // Avoid excessive complexity
		private void InitializeComponent()
		{
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(ExtPropsArgEditor));
			cmdOK = new System.Windows.Forms.Button();
			cmdCancel = new System.Windows.Forms.Button();
			tvwExProps = new System.Windows.Forms.TreeView();
			SuspendLayout();
			// 
			// cmdOK
			// 
			resources.ApplyResources(cmdOK, "cmdOK");
			cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			cmdOK.Name = "cmdOK";
			cmdOK.UseVisualStyleBackColor = true;
			// 
			// cmdCancel
			// 
			resources.ApplyResources(cmdCancel, "cmdCancel");
			cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			cmdCancel.Name = "cmdCancel";
			cmdCancel.UseVisualStyleBackColor = true;
			// 
			// tvwExProps
			// 
			tvwExProps.CheckBoxes = true;
			resources.ApplyResources(tvwExProps, "tvwExProps");
			tvwExProps.Name = "tvwExProps";
			// 
			// ExtPropsArgEditor
			// 
			AcceptButton = cmdOK;
			resources.ApplyResources(this, "$this");
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			CancelButton = cmdCancel;
			Controls.Add(tvwExProps);
			Controls.Add(cmdOK);
			Controls.Add(cmdCancel);
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "ExtPropsArgEditor";
			ShowIcon = false;
			ShowInTaskbar = false;
			ResumeLayout(false);
		}
#pragma warning restore CA1502, CA1506
		#endregion
	}
}
