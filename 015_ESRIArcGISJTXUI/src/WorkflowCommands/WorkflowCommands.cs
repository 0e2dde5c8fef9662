using System;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
	#region CheckCommand

	internal class CheckCommand: BaseWorkflowCommand
	{
		public CheckCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.CheckCommand";
			m_strCaption = Properties.Resources.CaptionCheckCurrentStep;
			m_strToolTip = Properties.Resources.CaptionCheckCurrentStep;
			this.SetIcon(Properties.Resources.MarkAsComplete16);
		}

		/// <summary>
		/// Checking marks the current step; Enabled ensures the panel allows it first.
		/// </summary>
		public override void OnClick()
		{
			m_pWorkflowPanel.CheckCurrentStep();
		}

		public override bool Enabled
		{
			get
			{
				// The check command is enabled only if the Workflow Panel is present and it is valid to
				// check the current step
				return m_pWorkflowPanel.CanUpdate &&
					   m_pWorkflowPanel.CanCheckCurrentStep;
			}
		}
	}

	#endregion

	#region AlignRightCommand

	internal class AlignRightCommand: BaseWorkflowCommand
	{
		public AlignRightCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignRightCommand";
			m_strCaption = Properties.Resources.CaptionAlignRight;
			m_strToolTip = Properties.Resources.CaptionAlignRight;
			this.SetIcon(Properties.Resources.AlignRightBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignRight);
		}

		public override bool Enabled
		{
			get
			{
				// The AlignRight command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) &&
					     (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) || 
                           (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region AlignTopCommand

	internal class AlignTopCommand: BaseWorkflowCommand
	{
		public AlignTopCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignTopCommand";
			m_strCaption = Properties.Resources.CaptionAlignTop;
			m_strToolTip = Properties.Resources.CaptionAlignTop;
			this.SetIcon(Properties.Resources.AlignTopBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignTop);
		}

		public override bool Enabled
		{
			get
			{
				// The AlignTop command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) &&
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region AlignBottomCommand

	internal class AlignBottomCommand: BaseWorkflowCommand
	{
		public AlignBottomCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignBottomCommand";
			m_strCaption = Properties.Resources.CaptionAlignBottom;
			m_strToolTip = Properties.Resources.CaptionAlignBottom;
			this.SetIcon(Properties.Resources.AlignBottomBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignBottom);
		}

		public override bool Enabled
		{
			get
			{
				// The AlignBottom command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) &&
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region AlignCenterVerticalCommand

	internal class AlignCenterVerticalCommand: BaseWorkflowCommand
	{
		public AlignCenterVerticalCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignCenterVerticalCommand";
			m_strCaption = Properties.Resources.CaptionAlignCenterVert;
			m_strToolTip = Properties.Resources.CaptionAlignCenterVert;
			this.SetIcon(Properties.Resources.AlignCenterVerticalBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignCenterVertical);
		}

		public override bool Enabled
		{
			get
			{
				// The AlignCenterVertical command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) &&
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region AlignCenterHorizontalCommand

	internal class AlignCenterHorizontalCommand: BaseWorkflowCommand
	{
		public AlignCenterHorizontalCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignCenterHorizontalCommand";
			m_strCaption = Properties.Resources.CaptionAlignCenterHoriz;
			m_strToolTip = Properties.Resources.CaptionAlignCenterHoriz;
			this.SetIcon(Properties.Resources.AlignCenterHorizBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignCenterHorizontal);
		}

		public override bool Enabled
		{
			get
			{
				// The AlignCenterHorizontal command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) &&
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region LineColorPickerCommand

	/// <summary>
	/// This button keeps the last picked line colour and tints its own icon to show it.
	/// </summary>
	internal class LineColorPickerCommand: BaseWorkflowCommand, IJTXWorkflowColorPicker
	{
		private System.Drawing.Color m_pColor = System.Drawing.Color.Red;

		#region Constructor

		public LineColorPickerCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.LineColorPickerCommand";
			m_strCaption = Properties.Resources.CaptionSetLineColor;
			m_strToolTip = Properties.Resources.CaptionSetLineColor;
			this.SetIcon(Properties.Resources.ColorPickerLineBitmap);
		}

		#endregion

		#region BaseWorkflowCommand

		/// <summary>
		/// Clicking reapplies the last picked colour, which is red until a colour has been picked.
		/// </summary>
		public override void OnClick()
		{
			m_pWorkflowPanel.SetLineColorOfSelectedElements(m_pColor);
		}

		public override bool Enabled
		{
			get
			{
				// The LineColorPicker command is available only if the Workflow Panel is
				// present and we aren't viewing a Workflow Execution, or we are seeing
				// either the Job Type's or the Workflow's Workflow
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}
		#endregion

		#region IJTXWorkflowColorPicker

		/// <summary>
		/// The picked colour is stored for later clicks and is also applied to the current
		/// selection straight away.
		/// </summary>
		public void OnColorPick(System.Drawing.Color newColor)
		{
			m_pColor = newColor;

			// Note that we always pick a line (or curve) color for selected objects (unlike text or fill colors)
			System.Drawing.Bitmap pToolBitmap = Properties.Resources.ColorPickerLineBitmap;

			// Turn black pixels into selected color
			for (int x = 0; x < pToolBitmap.Width; x++)
				for (int y = 0; y < pToolBitmap.Height; y++)
					if (pToolBitmap.GetPixel(x,y).ToArgb() == System.Drawing.Color.Black.ToArgb())
						pToolBitmap.SetPixel(x,y,m_pColor);

			SetIcon(pToolBitmap);
			m_pWorkflowPanel.SetLineColorOfSelectedElements(newColor);
		}

		public System.Drawing.Color CurrentColor
		{
			get
			{
				return m_pColor;
			}
		}

		#endregion
	}

	#endregion

	#region MarkAsStartedCommand

	internal class MarkAsStartedCommand: BaseWorkflowCommand
	{
		public MarkAsStartedCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.MarkAsStartedCommand";
			m_strCaption = Properties.Resources.CaptionStartCurrentStep;
			m_strToolTip = Properties.Resources.CaptionStartCurrentStep;
			this.SetIcon(Properties.Resources.MarkAsStarted16);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.MarkCurrentStepAsStarted();
		}

		public override bool Enabled
		{
			get
			{
				// Mark As Started is available only if the Workflow Panel is present
				// and a Workflow Execution and step are available for execution
				return (false == m_pWorkflowPanel.CanUpdate || false == m_pWorkflowPanel.CanStartCurrentStep) ? false : true;
			}
		}
	}

	#endregion

	#region PrintCommand

	internal class PrintCommand: BaseWorkflowCommand
	{
		public PrintCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.PrintTool";
			m_strCaption = Properties.Resources.CaptionPrint;
			m_strToolTip = Properties.Resources.CaptionPrint;
			this.SetIcon(Properties.Resources.GenericPrint16);
		}

		public override void OnClick()
		{
			// Print setup runs before printing, so the print uses the settings chosen there.
			m_pWorkflowPanel.PrintSetupGraph();
			m_pWorkflowPanel.PrintGraph();
		}
	}

	#endregion

	#region TextColorPickerCommand

	/// <summary>
	/// This button keeps the last picked text colour and tints its own icon to show it.
	/// </summary>
	internal class TextColorPickerCommand: BaseWorkflowCommand, IJTXWorkflowColorPicker
	{
		private System.Drawing.Color m_pColor = System.Drawing.Color.Red;

		#region Constructor

		public TextColorPickerCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.TextColorPickerCommand";
			m_strCaption = Properties.Resources.CaptionSetTextColor;
			m_strToolTip = Properties.Resources.CaptionSetTextColor;
			this.SetIcon(Properties.Resources.ColorPickerTextBitmap);
		}

		#endregion

		#region BaseWorkflowCommand

		public override void OnClick()
		{
			m_pWorkflowPanel.SetTextColorOfSelectedElements(m_pColor);
		}

		public override bool Enabled
		{
			get
			{
				// The TextColorPicker command is available only if the Workflow Panel is
				// present and we aren't viewing a Workflow Execution, or we are seeing
				// either the Job Type's or the Workflow's Workflow
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}

		#endregion

		#region IJTXWorkflowColorPicker

		/// <summary>
		/// The picked colour is stored for later clicks and is also applied to the selected
		/// elements' text straight away.
		/// </summary>
		public void OnColorPick(System.Drawing.Color newColor)
		{
			m_pColor = newColor;
			// Obtain updated command icon bitmap
			System.Drawing.Bitmap pToolBitmap = Properties.Resources.ColorPickerTextBitmap;
			
			// Turn black pixels into selected color
			for (int x = 0; x < pToolBitmap.Width; x++)
				for (int y = 0; y < pToolBitmap.Height; y++)
					if (pToolBitmap.GetPixel(x,y).ToArgb() == System.Drawing.Color.Black.ToArgb())
						pToolBitmap.SetPixel(x,y,m_pColor);

			SetIcon(pToolBitmap);
			m_pWorkflowPanel.SetTextColorOfSelectedElements(newColor);
		}

		public System.Drawing.Color CurrentColor
		{
			get
			{
				return m_pColor;
			}
		}
		#endregion
	}

	#endregion

	#region DistributeHorizontalCommand

	internal class DistributeHorizontalCommand: BaseWorkflowCommand
	{
		public DistributeHorizontalCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.DistributeHorizontalCommand";
			m_strCaption = Properties.Resources.CaptionDistributeHorizontal;
			m_strToolTip = Properties.Resources.CaptionDistributeHorizontal;
			this.SetIcon(Properties.Resources.DistributeHorizontalBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.DistributeSelectedStepsHorizontally();
		}

		public override bool Enabled
		{
			get
			{
				// The DistributeHorizontal command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) && 
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region DistributeVerticalCommand

	internal class DistributeVerticalCommand: BaseWorkflowCommand
	{
		public DistributeVerticalCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.DistributeVerticalCommand";
			m_strCaption = Properties.Resources.CaptionDistributeVertical;
			m_strToolTip = Properties.Resources.CaptionDistributeVertical;
			this.SetIcon(Properties.Resources.DistributeVerticalBitmap);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.DistributeSelectedStepsVertically();
		}

		public override bool Enabled
		{
			get
			{
				// The DistributeVertical command is available only if the Workflow Panel is
				// present, and two or more nodes are selected and we aren't readyToWork
				return ( (m_pWorkflowPanel.CanUpdate) && 
						 (m_pWorkflowPanel.SelectedNodeCount > 1) &&
                         ( (m_pWorkflowPanel.CurrentWorkflowExecution == null) ||
						   (m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false) ) );
			}
		}
	}

	#endregion

	#region FillColorPickerCommand

	/// <summary>
	/// This button keeps the last picked fill colour and tints its own icon to show it.
	/// </summary>
	internal class FillColorPickerCommand: BaseWorkflowCommand, IJTXWorkflowColorPicker
	{
		private System.Drawing.Color m_pColor = System.Drawing.Color.Red;

		#region Constructor
		
		public FillColorPickerCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.FillColorPickerCommand";
			m_strCaption = Properties.Resources.CaptionSetFillColor;
			m_strToolTip = Properties.Resources.CaptionSetFillColor;
			this.SetIcon(Properties.Resources.ColorPickerFillBitmap);
		}

		#endregion

		#region BaseWorkflowCommand

		public override void OnClick()
		{
			m_pWorkflowPanel.SetFillColorOfSelectedNodes(m_pColor);
		}

		public override bool Enabled
		{
			get
			{
				// The FillColorPicker command is available only if the Workflow Panel is
				// present and we aren't viewing a Workflow Execution, or we are seeing
				// either the Job Type's or the Workflow's Workflow
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}

		#endregion

		#region IJTXWorkflowColorPicker

		/// <summary>
		/// The picked colour is stored and applied straight away. Fill goes to the selected nodes
		/// only, whereas the line and text pickers target the selected elements.
		/// </summary>
		public void OnColorPick(System.Drawing.Color newColor)
		{
			m_pColor = newColor;
			// Obtain updated command icon bitmap
			System.Drawing.Bitmap pToolBitmap = Properties.Resources.ColorPickerFillBitmap;
			
			// Turn black pixels into selected color
			for (int x = 0; x < pToolBitmap.Width; x++)
				for (int y = 0; y < pToolBitmap.Height; y++)
					if (pToolBitmap.GetPixel(x,y).ToArgb() == System.Drawing.Color.Black.ToArgb())
						pToolBitmap.SetPixel(x,y,m_pColor);

			SetIcon(pToolBitmap);
			m_pWorkflowPanel.SetFillColorOfSelectedNodes(newColor);
		}

		public System.Drawing.Color CurrentColor
		{
			get
			{
				return m_pColor;
			}
		}
		#endregion
	}

	#endregion

	#region RunCommand

	internal class RunCommand: BaseWorkflowCommand
	{
		public RunCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.RunCommand";
			m_strCaption = Properties.Resources.CaptionRunCurrentStep;
			m_strToolTip = Properties.Resources.CaptionRunCurrentStep;
			this.SetIcon(Properties.Resources.ExecuteStep16);
		}

		/// <summary>
		/// Auto-run takes precedence. A plain run happens only when the current step cannot be
		/// auto-run, and Enabled admits either case.
		/// </summary>
		public override void OnClick()
		{
			// Checking CanAutoRunCurrentStep first decides which of the two panel calls is made.
			if (m_pWorkflowPanel.CanAutoRunCurrentStep)
				m_pWorkflowPanel.AutoRunCurrentStep();
			else
				m_pWorkflowPanel.RunCurrentStep();
		}

		public override bool Enabled
		{
			get
			{
				// The Run command is available only if the Workflow Panel is
				// present and we are able to run a command
				bool bEnable = m_pWorkflowPanel.CanUpdate && (m_pWorkflowPanel.CanRunCurrentStep || m_pWorkflowPanel.CanAutoRunCurrentStep);
				return (bEnable);
			}
		}
	}

	#endregion

	#region TextTool

	internal class TextTool: BaseWorkflowTool
	{
		public TextTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.TextTool";
			m_strCaption = Properties.Resources.CaptionText;
			m_strToolTip = Properties.Resources.CaptionText;
			this.SetIcon(Properties.Resources.TextBitmap);	
		}

		/// <summary>
		/// Activating only switches the panel's control tool to text mode; the text itself is
		/// placed by the panel.
		/// </summary>
		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolText;
		}

		/// <summary>
		/// Leaving the tool returns the panel to its default control tool, so text placement does
		/// not linger.
		/// </summary>
		public override void Deactivate()
		{
			base.Deactivate();
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}
		public override bool Enabled
		{
			// The Text command is available only if the Workflow Panel is
			// present and we aren't viewing a Workflow Execution, or we are seeing
			// either the Job Type's or the Workflow's Workflow
			get
			{
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}
	}

	#endregion

	#region ValidateCommand

	internal class ValidateCommand: BaseWorkflowCommand
	{
		public ValidateCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ValidateCommand";
			m_strCaption  = Properties.Resources.ValidWorkflow;
			m_strToolTip = Properties.Resources.ValidWorkflow;
			this.SetIcon(Properties.Resources.WorkflowValidateBitmap);	
		}
		
		/// <summary>
		/// The validation result is discarded here. The save command uses the same call as a gate
		/// before writing anything.
		/// </summary>
		public override void OnClick()
		{
			m_pWorkflowPanel.ValidateWorkflow();
		}

		public override bool Enabled
		{
			// The Validate command is available only if the Workflow Panel is
			// present and we aren't viewing a Workflow Execution, or we are seeing
			// either the Job Type's or the Workflow's Workflow
			get
			{
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}
	}

	#endregion

	#region DeleteCommand

	internal class DeleteCommand: BaseWorkflowCommand
	{
		public DeleteCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.DeleteCommand";
			m_strCaption = Properties.Resources.CaptionDeleteObject;
			m_strToolTip = Properties.Resources.CaptionDeleteObject;
			this.SetIcon(Properties.Resources.WorkflowDeleteBitmap);
		}

		/// <summary>
		/// Deletion acts on the panel's current selection; this command passes no target of its
		/// own.
		/// </summary>
		public override void OnClick()
		{
			m_pWorkflowPanel.DeleteSelectedObject();
		}

		public override bool Enabled
		{
			// The Delete command is available only if the Workflow Panel is
			// present and we aren't viewing a Workflow Execution, or we are seeing
			// either the Job Type's or the Workflow's Workflow
			get
			{
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}
	}

	#endregion

	#region IdentifyTool

	internal class IdentifyTool : BaseWorkflowTool
	{
		public IdentifyTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.IdentifyTool";
			m_strCaption = Properties.Resources.CaptionIdentifyObject;
			m_strToolTip = Properties.Resources.CaptionIdentifyObject;
			this.SetIcon(Properties.Resources.Identify16);
		}

		public override void Attach(object initData)
		{
			base.Attach (initData);
		}

		/// <summary>
		/// Activating switches the panel to identify mode.
		/// </summary>
		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolIdentify;
		}

		public override void Deactivate()
		{
			base.Deactivate();
		}
	}

	#endregion

	#region BaseWorkflowCommand

	/// <summary>
	/// This is the shared toolbar button state. Derived constructors fill in the name, caption,
	/// tooltip and icon. Enabled defaults to true unless it is overridden.
	/// </summary>
	internal abstract class BaseWorkflowCommand : IJTXToolbarButton
	{
		protected IJTXApplication m_pApplication;
		protected subpanelWorkflow m_pWorkflowPanel;
		protected bool m_bChecked;
		private System.Drawing.Bitmap m_pIcon;

		protected string m_strName = "";
		protected string m_strCaption = "";
		protected string m_strToolTip = "";		
		protected bool m_bEnabled = true;
		protected bool m_bVisible = true;

		public abstract void OnClick();
		
		protected void SetIcon(System.Drawing.Bitmap pIcon)
		{
			m_pIcon = pIcon;
		}

		/// <summary>
		/// Each call sets at most one reference, chosen by the runtime type of initData; any other
		/// type is ignored. Derived commands dereference m_pWorkflowPanel without a null check, so
		/// the panel must be attached before Enabled or OnClick is used.
		/// </summary>
		public virtual void Attach(object initData)
		{
			// Get references to application and workflow panel.
			// They can both be used, but, none is guaranteed.
			if (initData is IJTXApplication)
			{
				m_pApplication = (IJTXApplication)initData;
			}
			else if (initData is subpanelWorkflow)
			{
				m_pWorkflowPanel = (subpanelWorkflow)initData;
			}
		}

		public virtual string Name
		{
			get
			{
				return m_strName;
			}
		}

		public virtual string Caption
		{
			get
			{
				return m_strCaption;
			}
		}

		public virtual string ToolTip
		{
			get
			{
				return m_strToolTip;
			}
		}

		public virtual bool Enabled
		{
			get
			{
				return m_bEnabled;
			}
		}

		public virtual bool Visible
		{
			get
			{
				return m_bVisible;
			}
		}

		public virtual System.Drawing.Image Icon
		{
			get
			{
				return m_pIcon;
			}
		}
	}

	#endregion

	#region BaseWorkflowTool

	/// <summary>
	/// A tool stays active between clicks, and the active flag tracks that state. OnClick is sealed
	/// into the activate path, so derived tools put their behaviour in Activate and Deactivate
	/// rather than OnClick.
	/// </summary>
	internal abstract class BaseWorkflowTool: BaseWorkflowCommand, IJTXWorkflowTool
	{
		protected bool m_bActive;

		public abstract void Activate();
		
		/// <summary>
		/// The active flag is set before Activate runs, so Activate overrides can rely on the tool
		/// already being marked active.
		/// </summary>
		public override void OnClick()
		{
			m_bActive = true;
			this.Activate();
		}

		/// <summary>
		/// Overrides call this base first to clear the active flag, then reset the panel's control
		/// tool to the default.
		/// </summary>
		public virtual void Deactivate()
		{
			m_bActive = false;
		}
	}

	#endregion

	#region FitToWindowCommand

	internal class FitToWindowCommand: BaseWorkflowCommand
	{
		public FitToWindowCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.FitToWindowCommand";
			m_strCaption = Properties.Resources.CaptionFitToWindow;
			m_strToolTip = Properties.Resources.CaptionFitToWindow;
			this.SetIcon(Properties.Resources.ZoomToFullExtentB16);
		}

		/// <summary>
		/// This resets the view to fit the whole diagram, independent of the current zoom level.
		/// </summary>
		public override void OnClick()
		{
			m_pWorkflowPanel.WorkflowControl.fitInWindow();
		}
	}

	#endregion

	#region FixedZoomInCommand

	internal class FixedZoomInCommand: BaseWorkflowCommand
	{
		public FixedZoomInCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.FixedZoomInCommand";
			m_strCaption = Properties.Resources.CaptionFixedZoomIn;
			m_strToolTip = Properties.Resources.CaptionFixedZoomIn;
			this.SetIcon(Properties.Resources.FixedZoomIn16);
		}

		/// <summary>
		/// Each click multiplies the current zoom level by 1.25. The zoom-out command uses 0.8,
		/// which is its reciprocal (1.25 × 0.8 = 1.0), so one step in then one step out returns to
		/// the same level, e.g. 1.0 → 1.25 → 1.0.
		/// </summary>
		public override void OnClick()
		{
			double dbLevel = m_pWorkflowPanel.WorkflowControl.zoomLevel();
			dbLevel *= 1.25;
			m_pWorkflowPanel.WorkflowControl.zoom(dbLevel);
		}
	}

	#endregion

	#region FixedZoomOutCommand

	internal class FixedZoomOutCommand : BaseWorkflowCommand
	{
		public FixedZoomOutCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.FixedZoomOutCommand";
			m_strCaption = Properties.Resources.CaptionFixedZoomOut;
			m_strToolTip = Properties.Resources.CaptionFixedZoomOut;
			this.SetIcon(Properties.Resources.FixedZoomOut16);
		}

		/// <summary>
		/// Each click multiplies the current zoom level by 0.8. This undoes exactly one fixed
		/// zoom-in step of 1.25, e.g. 2.0 → 1.6 → 2.0.
		/// </summary>
		public override void OnClick()
		{
			double dbLevel = m_pWorkflowPanel.WorkflowControl.zoomLevel();
			dbLevel *= 0.8;
			m_pWorkflowPanel.WorkflowControl.zoom(dbLevel);
		}
	}

	#endregion

	#region PanTool

	internal class PanTool: BaseWorkflowTool
	{
		public PanTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.PanTool";
			m_strCaption = Properties.Resources.CaptionPan;
			m_strToolTip = Properties.Resources.CaptionPan;
			this.SetIcon(Properties.Resources.Pan16);
		}

		/// <summary>
		/// Pan mode is set on the panel. Deactivating restores the default tool after the base
		/// clears the active flag.
		/// </summary>
		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolPan;
		}

		public override void Deactivate()
		{
            base.Deactivate();
            m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}
	}

	#endregion

	#region PathTool

	internal class PathTool: BaseWorkflowTool
	{
		public PathTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.PathTool";
			m_strCaption = Properties.Resources.CaptionDrawPath;
			m_strToolTip = Properties.Resources.CaptionDrawPath;
			this.SetIcon(Properties.Resources.WorkflowPathBitmap);
		}

		public override bool Enabled
		{
			// The AddEdge command is available only if the Workflow Panel is
			// present and we aren't viewing a Workflow Execution, or we are seeing
			// either the Job Type's or the Workflow's Workflow
			get
			{
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// If we are viewing Job Type's Workflow, we don't need a current execution
				// to allow command enabling
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}

		/// <summary>
		/// The path tool puts the panel in add-edge mode, so clicks connect steps.
		/// </summary>
		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolAddEdge;
		}

		public override void Deactivate()
		{
			base.Deactivate();
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}
	}

	#endregion

	#region SaveWorkflowCommand

	internal class SaveWorkflowCommand: BaseWorkflowCommand
	{
		public SaveWorkflowCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.SaveWorkflowCommand";
			m_strCaption = Properties.Resources.CaptionSaveWorkflow;
			m_strToolTip = Properties.Resources.CaptionSaveWorkflow;
			this.SetIcon(Properties.Resources.SaveWorkflowBitmap);
		}

		/// <summary>
		/// The workflow is validated before anything is written. If validation fails, nothing is
		/// saved, the dirty flag stays set and no job action is logged.
		/// </summary>
		public override void OnClick()
		{
			try
			{
				IJTXWorkflowConfiguration pWorkflowConfiguration = m_pWorkflowPanel.CurrentWorkflowConfiguration;
				if (m_pWorkflowPanel.ValidateWorkflow())
				{
					// The model is saved before the layout. The dirty flag is cleared only after
					// both have been saved, so an exception in either leaves the workflow marked
					// as dirty.
					pWorkflowConfiguration.SaveModel();
					m_pWorkflowPanel.SaveLayout();
					m_pWorkflowPanel.WorkflowDirty = false;
					// The action log entry and the update notification are only produced when a
					// job is shown. Saving a job type's or a workflow's own diagram records
					// nothing against a job.
					if (m_pWorkflowPanel.CurrentJob != null)
					{
						JobUtilities.LogJobAction(m_pWorkflowPanel.Database,
									m_pWorkflowPanel.CurrentJob, 
									JTX.CommonUtilities.Constants.ACTTYPE_UPDATE_WORKFLOW,
									"", null);
						
						JobUtilities.SendNotification(JTX.CommonUtilities.Constants.NOTIF_WORKFLOW_UPDATED, 
										m_pWorkflowPanel.Database,
										m_pWorkflowPanel.CurrentJob,
										null);
					}
				}
			}
			catch(Exception e)
			{
				// Any failure while validating, saving, logging or notifying is shown to the user
				// as its message text and is not rethrown. Steps that already completed before the
				// failure are not rolled back here.
				System.Windows.Forms.MessageBox.Show(e.Message);
			}
		}

		public override bool Enabled
		{
			// The SaveWorkflow command is available only if the Workflow Panel is
			// present and we aren't viewing a Workflow Execution, or we are seeing
			// either the Job Type's or the Workflow's Workflow
			get
			{
				// Unlike the job branch below, this branch does not consult CanUpdate. A shown job
				// type or workflow is enough to enable saving.
				if (m_pWorkflowPanel.CurrentJobType != null ||
					m_pWorkflowPanel.CurrentWorkflow != null)
					return true;
					
				// For a job's diagram, every condition must hold: the user can update, the user
				// can manage the workflow, and an execution exists that is not ready to work.
				if (m_pWorkflowPanel.CurrentJob != null &&
					m_pWorkflowPanel.CanUpdate &&
					m_pWorkflowPanel.CanManageWorkflow &&
					m_pWorkflowPanel.CurrentWorkflowExecution != null &&
					m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork == false)
					return true;
				else
					return false;
			}
		}
	}

	#endregion

	#region SelectTool

	/// <summary>
	/// The selection tool hands the panel the select mode. Deactivating it drops the panel back to
	/// the default tool.
	/// </summary>
	internal class SelectTool: BaseWorkflowTool
	{
		public SelectTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.SelectTool";
			m_strCaption = Properties.Resources.CaptionSelect;
			m_strToolTip = Properties.Resources.CaptionSelect;
			this.SetIcon(Properties.Resources.SelectionPointer16);
		}

		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolSelect;
		}

		public override void Deactivate()
		{
			base.Deactivate();
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}
	}

	#endregion

	#region ZoomInTool

	/// <summary>
	/// The zoom-in tool sets the panel's interactive zoom-in mode. It differs from the fixed
	/// zoom-in command, which scales by 1.25 on each click.
	/// </summary>
	internal class ZoomInTool: BaseWorkflowTool
	{
		public ZoomInTool()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ZoomInTool";
			m_strCaption = Properties.Resources.CaptionZoomIn;
			m_strToolTip = Properties.Resources.CaptionZoomIn;
			this.SetIcon(Properties.Resources.ZoomIn16);
		}

		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolZoomIn;
		}

		public override void Deactivate()
		{
			base.Deactivate();
			m_pWorkflowPanel.CurrentWorkflowControlTool = 
				subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}
	}

	#endregion
}
