Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Esri.Dorvito.Apps.TaskAssistantSDK.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Build Date: .
        '''</summary>
        Friend ReadOnly Property sAboutBuild() As String
            Get
                Return ResourceManager.GetString("sAboutBuild", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to a copyright notice.
        '''</summary>
        Friend ReadOnly Property sAboutTAM1() As String
            Get
                Return ResourceManager.GetString("sAboutTAM1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Task Assistant software enables customers to build task-oriented desktop applications, using ArcGIS Engine.
        '''</summary>
        Friend ReadOnly Property sAboutTAM2() As String
            Get
                Return ResourceManager.GetString("sAboutTAM2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This software is designed for advanced GIS users only, who can develop custom functionality with this toolkit to benefit a variety of users..
        '''</summary>
        Friend ReadOnly Property sAboutTAM3() As String
            Get
                Return ResourceManager.GetString("sAboutTAM3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you want to exit the ArcMap application or continue with ArcMap?.
        '''</summary>
        Friend ReadOnly Property sArcMapProcess() As String
            Get
                Return ResourceManager.GetString("sArcMapProcess", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Associations.
        '''</summary>
        Friend ReadOnly Property sAssociateCaption() As String
            Get
                Return ResourceManager.GetString("sAssociateCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose MXD File.
        '''</summary>
        Friend ReadOnly Property sAssociateChooseMXDCaption() As String
            Get
                Return ResourceManager.GetString("sAssociateChooseMXDCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose TAM File.
        '''</summary>
        Friend ReadOnly Property sAssociateChooseWorkflowCaption() As String
            Get
                Return ResourceManager.GetString("sAssociateChooseWorkflowCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error --.
        '''</summary>
        Friend ReadOnly Property sAssociateError() As String
            Get
                Return ResourceManager.GetString("sAssociateError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not remove Map Document file from the Associations.
        '''</summary>
        Friend ReadOnly Property sAssociateErrror2() As String
            Get
                Return ResourceManager.GetString("sAssociateErrror2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not add map document file to the Associations.
        '''</summary>
        Friend ReadOnly Property sAssociateMXDError() As String
            Get
                Return ResourceManager.GetString("sAssociateMXDError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add Map Document File.
        '''</summary>
        Friend ReadOnly Property sAssociateMXDTooltip() As String
            Get
                Return ResourceManager.GetString("sAssociateMXDTooltip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Remove all the Associations.
        '''</summary>
        Friend ReadOnly Property sAssociateRemoveAll() As String
            Get
                Return ResourceManager.GetString("sAssociateRemoveAll", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not add task assistant file to the Associations.
        '''</summary>
        Friend ReadOnly Property sAssociateWorkflowError() As String
            Get
                Return ResourceManager.GetString("sAssociateWorkflowError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add task assistant File.
        '''</summary>
        Friend ReadOnly Property sAssociateWorkflowTooltip() As String
            Get
                Return ResourceManager.GetString("sAssociateWorkflowTooltip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not import the association file..
        '''</summary>
        Friend ReadOnly Property sAssociationFileImportError() As String
            Get
                Return ResourceManager.GetString("sAssociationFileImportError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Opening Association File.
        '''</summary>
        Friend ReadOnly Property sAssociationFileOpenCaption() As String
            Get
                Return ResourceManager.GetString("sAssociationFileOpenCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error Opening Association File.
        '''</summary>
        Friend ReadOnly Property sAssociationFileOpenErrorCaption() As String
            Get
                Return ResourceManager.GetString("sAssociationFileOpenErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Association Files (*.tasa)|*.tasa.
        '''</summary>
        Friend ReadOnly Property sAssociationFilter() As String
            Get
                Return ResourceManager.GetString("sAssociationFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Unable to Drag/Drop node. Destination node &apos;{0}&apos; already includes this node.
        '''</summary>
        Friend ReadOnly Property sDragDropError() As String
            Get
                Return ResourceManager.GetString("sDragDropError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Drag/Drop.
        '''</summary>
        Friend ReadOnly Property sDragDropErrorCaption() As String
            Get
                Return ResourceManager.GetString("sDragDropErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected step will be collapsed and locked. 
        '''With Enforce Steps in Order option the user will not be able to manually change step status.
        '''&lt;br&gt;&lt;/br&gt;</summary>
        Friend ReadOnly Property sEnfoceStepsOff() As String
            Get
                Return ResourceManager.GetString("sEnfoceStepsOff", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected step will be expanded and unlocked.
        '''&lt;br&gt;&lt;/br&gt;</summary>
        Friend ReadOnly Property sEnforceStepsOn() As String
            Get
                Return ResourceManager.GetString("sEnforceStepsOn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This type of steps will be only used by workflow designer to provide input parameters.
        '''But regular users will not see it in the workflow views.
        '''&lt;br&gt;&lt;/br&gt;</summary>
        Friend ReadOnly Property sEvaluateeStepOff() As String
            Get
                Return ResourceManager.GetString("sEvaluateeStepOff", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This type of steps will be only used by workflow designer to provide input parameters.
        '''But regular users will not see it in the workflow views.
        '''&lt;br&gt;&lt;/br&gt;</summary>
        Friend ReadOnly Property sEvaluateStepOn() As String
            Get
                Return ResourceManager.GetString("sEvaluateStepOn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export.
        '''</summary>
        Friend ReadOnly Property sExport() As String
            Get
                Return ResourceManager.GetString("sExport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export Associations.
        '''</summary>
        Friend ReadOnly Property sExportAssocationsCaption() As String
            Get
                Return ResourceManager.GetString("sExportAssocationsCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error exporting associations.
        '''</summary>
        Friend ReadOnly Property sExportAssociationsError() As String
            Get
                Return ResourceManager.GetString("sExportAssociationsError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not save the association file. The selected folder does not exist. 
        '''Please decide some other path and try again.
        '''.
        '''</summary>
        Friend ReadOnly Property sExportAssociationsFolderError() As String
            Get
                Return ResourceManager.GetString("sExportAssociationsFolderError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export the Association Information.
        '''</summary>
        Friend ReadOnly Property sExportTooltip() As String
            Get
                Return ResourceManager.GetString("sExportTooltip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not find help for this selection..
        '''</summary>
        Friend ReadOnly Property sHelpNone() As String
            Get
                Return ResourceManager.GetString("sHelpNone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Hide Step Checkboxes.
        '''</summary>
        Friend ReadOnly Property sHideCheckboxes() As String
            Get
                Return ResourceManager.GetString("sHideCheckboxes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import.
        '''</summary>
        Friend ReadOnly Property sImport() As String
            Get
                Return ResourceManager.GetString("sImport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import Associations.
        '''</summary>
        Friend ReadOnly Property sImportAssocationsCaption() As String
            Get
                Return ResourceManager.GetString("sImportAssocationsCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Association import error.
        '''</summary>
        Friend ReadOnly Property sImportAssociationsError() As String
            Get
                Return ResourceManager.GetString("sImportAssociationsError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected folder {0} does not exist. 
        '''Please decide some other path and try again.
        '''.
        '''</summary>
        Friend ReadOnly Property sImportAssociationsFolderError() As String
            Get
                Return ResourceManager.GetString("sImportAssociationsFolderError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected folder does not exist.
        '''</summary>
        Friend ReadOnly Property sImportAssociationsSelError() As String
            Get
                Return ResourceManager.GetString("sImportAssociationsSelError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Import the association information..
        '''</summary>
        Friend ReadOnly Property sImportTooltip() As String
            Get
                Return ResourceManager.GetString("sImportTooltip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to We found a custom style in the TAM file. Please make sure you trust the
        '''source that issued this message box before opening the file: 
        '''{0}.
        '''.
        '''</summary>
        Friend ReadOnly Property sLoadStyles1() As String
            Get
                Return ResourceManager.GetString("sLoadStyles1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to If possible, we can encrypt the custom style and sign it with your certificate. But lets take one thing at a time!.
        '''</summary>
        Friend ReadOnly Property sLoadStyles2() As String
            Get
                Return ResourceManager.GetString("sLoadStyles2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to If you trust this file, then select &apos;Yes&apos; below.
        '''</summary>
        Friend ReadOnly Property sLoadStyles3() As String
            Get
                Return ResourceManager.GetString("sLoadStyles3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Also, you may consider signing your assemblies with a certificate as explained in the Task Assistant documentation..
        '''</summary>
        Friend ReadOnly Property sLoadStyles4() As String
            Get
                Return ResourceManager.GetString("sLoadStyles4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open Workflow.
        '''</summary>
        Friend ReadOnly Property sLoadStylesCaption() As String
            Get
                Return ResourceManager.GetString("sLoadStylesCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open Workflow with Custom Styles.
        '''</summary>
        Friend ReadOnly Property sLoadStylesWorkflow() As String
            Get
                Return ResourceManager.GetString("sLoadStylesWorkflow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Load Workflow....
        '''</summary>
        Friend ReadOnly Property sLoadWorkflowCaption() As String
            Get
                Return ResourceManager.GetString("sLoadWorkflowCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Unlock Step!.
        '''</summary>
        Friend ReadOnly Property sLockStepOff() As String
            Get
                Return ResourceManager.GetString("sLockStepOff", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Lock Step!.
        '''</summary>
        Friend ReadOnly Property sLockStepOn() As String
            Get
                Return ResourceManager.GetString("sLockStepOn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This step should not be logged in history.
        '''</summary>
        Friend ReadOnly Property sLogHistoryOff() As String
            Get
                Return ResourceManager.GetString("sLogHistoryOff", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This step should be logged in history.
        '''</summary>
        Friend ReadOnly Property sLogHistoryOn() As String
            Get
                Return ResourceManager.GetString("sLogHistoryOn", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Step.
        '''</summary>
        Friend ReadOnly Property sNewStep() As String
            Get
                Return ResourceManager.GetString("sNewStep", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in adding new step.
        '''</summary>
        Friend ReadOnly Property sNewStepAddError() As String
            Get
                Return ResourceManager.GetString("sNewStepAddError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add New Step Error.
        '''</summary>
        Friend ReadOnly Property sNewStepAddErrorCaption() As String
            Get
                Return ResourceManager.GetString("sNewStepAddErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Node Information.
        '''</summary>
        Friend ReadOnly Property sNodeInformation() As String
            Get
                Return ResourceManager.GetString("sNodeInformation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not move step down.
        '''</summary>
        Friend ReadOnly Property sNodeMoveDownError() As String
            Get
                Return ResourceManager.GetString("sNodeMoveDownError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not move step.
        '''</summary>
        Friend ReadOnly Property sNodeMoveError() As String
            Get
                Return ResourceManager.GetString("sNodeMoveError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not move step out.
        '''</summary>
        Friend ReadOnly Property sNodeMoveLeftError() As String
            Get
                Return ResourceManager.GetString("sNodeMoveLeftError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Unable to move step out when parent step is root.
        '''</summary>
        Friend ReadOnly Property sNodeMoveLeftError2() As String
            Get
                Return ResourceManager.GetString("sNodeMoveLeftError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not move step in.
        '''</summary>
        Friend ReadOnly Property sNodeMoveRightError() As String
            Get
                Return ResourceManager.GetString("sNodeMoveRightError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Unable to move step in above root step.
        '''</summary>
        Friend ReadOnly Property sNodeMoveRightError2() As String
            Get
                Return ResourceManager.GetString("sNodeMoveRightError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not move step up.
        '''</summary>
        Friend ReadOnly Property sNodeMoveUpError() As String
            Get
                Return ResourceManager.GetString("sNodeMoveUpError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in pasting node.
        '''</summary>
        Friend ReadOnly Property sNodePasteError() As String
            Get
                Return ResourceManager.GetString("sNodePasteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New node was not added.
        '''</summary>
        Friend ReadOnly Property sNodePasteError2() As String
            Get
                Return ResourceManager.GetString("sNodePasteError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Destination node &apos;{0}&apos; already includes this node.
        '''</summary>
        Friend ReadOnly Property sNodePasteError3() As String
            Get
                Return ResourceManager.GetString("sNodePasteError3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasting Step.
        '''</summary>
        Friend ReadOnly Property sNodePasteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sNodePasteErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasting Step Error.
        '''</summary>
        Friend ReadOnly Property sNodePasteErrorCaption2() As String
            Get
                Return ResourceManager.GetString("sNodePasteErrorCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Remove all steps from the workflow?.
        '''</summary>
        Friend ReadOnly Property sNodesDeleteAll() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteAll", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The workflow will become empty..
        '''</summary>
        Friend ReadOnly Property sNodesDeleteAll2() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteAll2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Deleting Selected Nodes.
        '''</summary>
        Friend ReadOnly Property sNodesDeleteCaption() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you want to delete the selected Step and Substeps?.
        '''</summary>
        Friend ReadOnly Property sNodesDeleteCaption2() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error deleting step since step could not be located in the Workflow configuration file..
        '''</summary>
        Friend ReadOnly Property sNodesDeleteError() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Deleting Selected Step Error.
        '''</summary>
        Friend ReadOnly Property sNodesDeleteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sNodesDeleteErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcMap Documents (*.mxd)|*.mxd.
        '''</summary>
        Friend ReadOnly Property sOpenDocArcMapFilter() As String
            Get
                Return ResourceManager.GetString("sOpenDocArcMapFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Task Assistant Files|*.tam;*.txm;*.ta|Task Assistant Files (*.tam)|*.tam|Task Assistant Backup Files (*.txm)|*.txm|Old Task Assistant Files (*.ta)|*.ta.
        '''</summary>
        Friend ReadOnly Property sOpenDocTAMFilter() As String
            Get
                Return ResourceManager.GetString("sOpenDocTAMFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasting Step.
        '''</summary>
        Friend ReadOnly Property sPasteStepCaption() As String
            Get
                Return ResourceManager.GetString("sPasteStepCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Show Step Checkboxes.
        '''</summary>
        Friend ReadOnly Property sShowCheckboxes() As String
            Get
                Return ResourceManager.GetString("sShowCheckboxes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This step is disabled when Enforce Steps in Order is not selected.
        '''&lt;br&gt;&lt;/br&gt;</summary>
        Friend ReadOnly Property sStepDisabledEnforceOrder() As String
            Get
                Return ResourceManager.GetString("sStepDisabledEnforceOrder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step is completed by user.
        '''&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sStepDisabledExecuted() As String
            Get
                Return ResourceManager.GetString("sStepDisabledExecuted", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step is not completed by user.
        '''&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sStepDisabledNotExecuted() As String
            Get
                Return ResourceManager.GetString("sStepDisabledNotExecuted", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This step cannot be reset by user.
        '''&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sStepDisabledReset() As String
            Get
                Return ResourceManager.GetString("sStepDisabledReset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected Step is an invalid Step..
        '''</summary>
        Friend ReadOnly Property sStepInvalidError() As String
            Get
                Return ResourceManager.GetString("sStepInvalidError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Task Assistant Version: .
        '''</summary>
        Friend ReadOnly Property sTaskAssistantVersion() As String
            Get
                Return ResourceManager.GetString("sTaskAssistantVersion", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Hide UI Toolbar.
        '''</summary>
        Friend ReadOnly Property sToolbarHide() As String
            Get
                Return ResourceManager.GetString("sToolbarHide", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Show UI Toolbar.
        '''</summary>
        Friend ReadOnly Property sToolbarShow() As String
            Get
                Return ResourceManager.GetString("sToolbarShow", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose Transformed File.
        '''</summary>
        Friend ReadOnly Property sTransformFileCaption() As String
            Get
                Return ResourceManager.GetString("sTransformFileCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose Transformation File.
        '''</summary>
        Friend ReadOnly Property sTransformFileCaption2() As String
            Get
                Return ResourceManager.GetString("sTransformFileCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error loading transformation file.
        '''</summary>
        Friend ReadOnly Property sTransformFileLoadError() As String
            Get
                Return ResourceManager.GetString("sTransformFileLoadError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to User Settings.
        '''</summary>
        Friend ReadOnly Property sUserProfileSettingsCaption() As String
            Get
                Return ResourceManager.GetString("sUserProfileSettingsCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error occurred in writing settings file. .
        '''</summary>
        Friend ReadOnly Property sUserProfileWriteError() As String
            Get
                Return ResourceManager.GetString("sUserProfileWriteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error writing settings.
        '''</summary>
        Friend ReadOnly Property sUserProfileWriteError2() As String
            Get
                Return ResourceManager.GetString("sUserProfileWriteError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in fixing.
        '''</summary>
        Friend ReadOnly Property sValidateFixError() As String
            Get
                Return ResourceManager.GetString("sValidateFixError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in fixing {0}.
        '''</summary>
        Friend ReadOnly Property sValidateFixError2() As String
            Get
                Return ResourceManager.GetString("sValidateFixError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in fixing multiple step numbers.
        '''</summary>
        Friend ReadOnly Property sValidateFixError3() As String
            Get
                Return ResourceManager.GetString("sValidateFixError3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in fixing duplicate step names.
        '''</summary>
        Friend ReadOnly Property sValidateFixError4() As String
            Get
                Return ResourceManager.GetString("sValidateFixError4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Validation Fix.
        '''</summary>
        Friend ReadOnly Property sValidateFixErrorCaption() As String
            Get
                Return ResourceManager.GetString("sValidateFixErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Validation Warning.
        '''</summary>
        Friend ReadOnly Property sValidateFixWarning() As String
            Get
                Return ResourceManager.GetString("sValidateFixWarning", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step does not have any output parameters configuration..
        '''</summary>
        Friend ReadOnly Property sValidateFixWarningNoConfiguration() As String
            Get
                Return ResourceManager.GetString("sValidateFixWarningNoConfiguration", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This step is configured by parent.
        '''</summary>
        Friend ReadOnly Property sValidateFixWarningParentConfigured() As String
            Get
                Return ResourceManager.GetString("sValidateFixWarningParentConfigured", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Step does not have a description..
        '''</summary>
        Friend ReadOnly Property sValidateFixWarningNoDescription() As String
            Get
                Return ResourceManager.GetString("sValidateFixWarningNoDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Show {0} Warnings!.
        '''</summary>
        Friend ReadOnly Property sWarningsButtonText() As String
            Get
                Return ResourceManager.GetString("sWarningsButtonText", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow Autoload.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow autoloading for Task Assistant is enabled in the Task Assistant configuration. 
        '''Please check the format of the configuration and try again..
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadCheckConfig() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadCheckConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Looking for a default workflow in these folders:.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadMsg() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadMsg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No default workflow is found in your ArcMap document folder: {0}.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadNoneFound() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadNoneFound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No Default Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadNoneFoundCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadNoneFoundCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The default workflow {0} is not found.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadNotFound() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadNotFound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Default Workflow Not Found.
        '''</summary>
        Friend ReadOnly Property sWorkflowAutoloadNotFoundCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowAutoloadNotFoundCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you want to keep all steps collapsed?.
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseAll() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseAll", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Collapsing all Steps.
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseAllCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseAllCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not find the selected Step in the treeview..
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseError() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Invalid Step.
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Closing Step.
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Closing Step Error.
        '''</summary>
        Friend ReadOnly Property sWorkflowCloseErrorCaption2() As String
            Get
                Return ResourceManager.GetString("sWorkflowCloseErrorCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Converting TAM File.
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow is not valid. No data could be found in the configuration file..
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertError() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in converting the workflow. Blank old transformed step found..
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error Opening Step.
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in converting workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertErrorCaption2() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertErrorCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Your workflow seems to be in the deprecated (old) format. Please change the format for this workflow to be able to use features of the latest version..
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertMsg() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertMsg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please first make sure a transformation file matching this workflow, is located in the available &apos;Paths&apos; for Task Assistant version {0}.
        '''A Transformation file changes this old workflow into the latest format, one step at a time.For this workflow, a file named &apos;{1}&apos; is expected..
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertMsg2() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertMsg2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Transformed Workflow {0} will be saved..
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertSave() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertSave", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Saving Transformed Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertSaveCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertSaveCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save Transformed File As.
        '''</summary>
        Friend ReadOnly Property sWorkflowConvertSaveFile() As String
            Get
                Return ResourceManager.GetString("sWorkflowConvertSaveFile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Invalid Workflow file.
        '''</summary>
        Friend ReadOnly Property sWorkflowInvalidFormat() As String
            Get
                Return ResourceManager.GetString("sWorkflowInvalidFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in loading workflow file.
        '''</summary>
        Friend ReadOnly Property sWorkflowLoadError() As String
            Get
                Return ResourceManager.GetString("sWorkflowLoadError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow is invalid because etools_workflow root element could not be located..
        '''</summary>
        Friend ReadOnly Property sWorkflowLoadError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowLoadError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in loading workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowLoadError3() As String
            Get
                Return ResourceManager.GetString("sWorkflowLoadError3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Loading TAM File.
        '''</summary>
        Friend ReadOnly Property sWorkflowLoadErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowLoadErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in Loading Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowLoadErrorCaption2() As String
            Get
                Return ResourceManager.GetString("sWorkflowLoadErrorCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Not loaded.
        '''</summary>
        Friend ReadOnly Property sWorkflowNotLoaded() As String
            Get
                Return ResourceManager.GetString("sWorkflowNotLoaded", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Opening an Old Format Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowOldFormat() As String
            Get
                Return ResourceManager.GetString("sWorkflowOldFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open Workflow File.
        '''</summary>
        Friend ReadOnly Property sWorkflowOpenCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowOpenCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error parsing workflow file.
        '''</summary>
        Friend ReadOnly Property sWorkflowParseError() As String
            Get
                Return ResourceManager.GetString("sWorkflowParseError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow is invalid because etools_workflow root element could not be located..
        '''</summary>
        Friend ReadOnly Property sWorkflowParseError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowParseError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error pasting workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowPasteError() As String
            Get
                Return ResourceManager.GetString("sWorkflowPasteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New step was not added to the workflow..
        '''</summary>
        Friend ReadOnly Property sWorkflowPasteError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowPasteError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Pasting Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowPasteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowPasteErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Task Assistant Workflow Views ( {0} ) &lt;BR&gt;Configured by {1}.
        '''</summary>
        Friend ReadOnly Property sWorkflowPropertiesAuthor() As String
            Get
                Return ResourceManager.GetString("sWorkflowPropertiesAuthor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow Properties.
        '''</summary>
        Friend ReadOnly Property sWorkflowPropertiesCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowPropertiesCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Can not read from the  configuration file.
        '''</summary>
        Friend ReadOnly Property sWorkflowReadError() As String
            Get
                Return ResourceManager.GetString("sWorkflowReadError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Config Read Error.
        '''</summary>
        Friend ReadOnly Property sWorkflowReadErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowReadErrorCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save current workflow?.
        '''</summary>
        Friend ReadOnly Property sWorkflowSave() As String
            Get
                Return ResourceManager.GetString("sWorkflowSave", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save Workflow As.
        '''</summary>
        Friend ReadOnly Property sWorkflowSaveAs() As String
            Get
                Return ResourceManager.GetString("sWorkflowSaveAs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Saving Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowSaveCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowSaveCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Saving Workflow Error.
        '''</summary>
        Friend ReadOnly Property sWorkflowSaveCaption2() As String
            Get
                Return ResourceManager.GetString("sWorkflowSaveCaption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow Saved.
        '''</summary>
        Friend ReadOnly Property sWorkflowSavedCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowSavedCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New workflow saved successfully..
        '''</summary>
        Friend ReadOnly Property sWorkflowSavedMsg() As String
            Get
                Return ResourceManager.GetString("sWorkflowSavedMsg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Saving Workflow Error.
        '''</summary>
        Friend ReadOnly Property sWorkflowSaveError() As String
            Get
                Return ResourceManager.GetString("sWorkflowSaveError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to These unsupported features shows what might be lost in the process of saving this workflow..
        '''</summary>
        Friend ReadOnly Property sWorkflowUnsupportedElements() As String
            Get
                Return ResourceManager.GetString("sWorkflowUnsupportedElements", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This workflow has features that cannot be saved by Task Assistant designer. 
        '''Please notice that the saved workflow will not include these features.&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sWorkflowUnsupportedElementsDesigner() As String
            Get
                Return ResourceManager.GetString("sWorkflowUnsupportedElementsDesigner", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This workflow has configuration steps which cannot be changed by Task Assistant designer. 
        '''Please notice that the saved workflow will not have any changes.&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sWorkflowUnsupportedElementsExist() As String
            Get
                Return ResourceManager.GetString("sWorkflowUnsupportedElementsExist", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &lt;font color=&apos;blue&apos;&gt;&lt;b&gt; &lt;/b&gt;&lt;br&gt;&lt;/br&gt; 
        '''This workflow has unsupported custom or unknown elements. Some of the unknown elements introduced by the developers of this workflow may create issues. Please contact the workflow provider to resolve these issues.
        '''But we managed to load this workflow to the best of our knowledge. 
        '''&lt;br&gt;&lt;/br&gt;.
        '''</summary>
        Friend ReadOnly Property sWorkflowUnsupportedElementsUser() As String
            Get
                Return ResourceManager.GetString("sWorkflowUnsupportedElementsUser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Validation {0}.
        '''</summary>
        Friend ReadOnly Property sWorkflowValidation() As String
            Get
                Return ResourceManager.GetString("sWorkflowValidation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow Validation.
        '''</summary>
        Friend ReadOnly Property sWorkflowValidationCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowValidationCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error has occurred in writing the workflow ( TAM ) file.
        '''</summary>
        Friend ReadOnly Property sWorkflowWriteError() As String
            Get
                Return ResourceManager.GetString("sWorkflowWriteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error in writing workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowWriteError2() As String
            Get
                Return ResourceManager.GetString("sWorkflowWriteError2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow can not be saved because ETOOLS_WORKFLOW root was not located..
        '''</summary>
        Friend ReadOnly Property sWorkflowWriteError3() As String
            Get
                Return ResourceManager.GetString("sWorkflowWriteError3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workflow can not be saved because the file could not be created..
        '''</summary>
        Friend ReadOnly Property sWorkflowWriteError4() As String
            Get
                Return ResourceManager.GetString("sWorkflowWriteError4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error Saving Workflow.
        '''</summary>
        Friend ReadOnly Property sWorkflowWriteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sWorkflowWriteErrorCaption", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
