Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Xml
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace StepModel
    <Collection("WinForms")>
    Public Class StepRuleTests
        ''' <summary>
        ''' Node parses the XML text and returns its root element.
        ''' </summary>
        Private Shared Function Node(ByVal sXml As String) As XmlNode
            Dim doc As New XmlDocument()
            doc.LoadXml(sXml)
            Return doc.DocumentElement
        End Function

        <Fact>
        Public Sub EditTemplateEntryNeedsItsFourFields()
            Dim pTemplate As New StepTemplateInfo()
            ' The entry splits on ';' into four fields, Layers, #Composite#, Block and an empty
            ' one: the second field marks a composite and the third gives the template's name.
            pTemplate.PopulateFromWorkflowXmlNode(Node("<edit_template>Layers;#Composite#;Block;</edit_template>"))
            Assert.True(pTemplate.IsComposite)
            Assert.Equal("Block", pTemplate.TemplateName)
            Dim sb As New Text.StringBuilder()
            ' The entry is written back inside CDATA in the same field order it was read in.
            pTemplate.WriteToWorkflowXMLString(sb, "")
            Assert.StartsWith("<edit_template><![CDATA[Layers;#Composite#;Block;", sb.ToString())
            ' Five fields are refused, and LayerName and TemplateName come back empty, so the
            ' "Block" read from the earlier entry is not kept either.
            pTemplate.PopulateFromWorkflowXmlNode(Node("<edit_template>Layers;Roads;Main;x;y</edit_template>"))
            Assert.Equal("", pTemplate.LayerName & pTemplate.TemplateName)
        End Sub

        <Fact>
        Public Sub StepChecksItsDataFrameLayerAndTemplateAgainstTheConfiguration()
            ' StepConfiguration.Instance is one shared configuration, so it is cleared before this
            ' test adds its own layers.
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            cfg.ClearAllContent()
            Dim pLayer As New LayerItemConfig("Roads", "FeatureLayer", "Polyline")
            ' Roads under "Main map" has only the template "Main road", while the step asks for
            ' "Side road", so the only error is errTemplate and it names "Side road".
            pLayer.AddTemplate(New TemplateItemConfig("Main road", Guid.NewGuid()))
            cfg.AddLayerItem("Main map", pLayer)
            Dim pStep As New StepInfo(Node("<task_step><name>Digitize</name><description>d</description><dataframe>Main map</dataframe>" &
                                           "<edit_template>Main map;Roads;Side road;</edit_template></task_step>"))
            ' The step is given a tree node named after it before it is validated.
            pStep.TreeNode = New Windows.Forms.TreeNode(pStep.Name)
            pStep.Validate(True, False)
            Dim items As ValidationItem() = pStep.ValidationItems.Cast(Of ValidationItem)().ToArray()
            Assert.Equal("errTemplate", String.Join(",", items.Where(Function(i) i.IsError).Select(Function(i) i.ValidationType.ToString())))
            Assert.Equal("Side road", items.First(Function(i) i.IsError).GetErrorItem())
            pStep.TemplateItem.TemplateName = "Main road"
            ' With the template fixed, an unknown data frame gives errDataFrame alone; no template
            ' error is added, even though "Main road" is configured only under "Main map".
            pStep.DataFrame = "Other map"
            pStep.Validate(True, False)
            Assert.Equal("errDataFrame", String.Join(",", pStep.ValidationItems.Cast(Of ValidationItem)().Where(Function(i) i.IsError).Select(Function(i) i.ValidationType.ToString())))
        End Sub

        ''' <summary>The property grid's side of an edit: the step being edited and the editor service.</summary>
        Private Class GridEdit
            Implements ITypeDescriptorContext, IWindowsFormsEditorService
            ''' <summary>
            ''' The step being edited, returned as the context's Instance.
            ''' </summary>
            Private ReadOnly mStep As StepInfo
            ''' <summary>
            ''' mShow decides what every dialog returns; the tests pass either a fixed Cancel that
            ''' never shows the form or the form's own ShowDialog.
            ''' </summary>
            Private ReadOnly mShow As Func(Of Form, DialogResult)

            Public Sub New(ByVal pStep As StepInfo, ByVal show As Func(Of Form, DialogResult))
                mStep = pStep
                mShow = show
            End Sub

            ''' <summary>
            ''' The object serves itself only for IWindowsFormsEditorService requests; every other
            ''' service request gets Nothing.
            ''' </summary>
            Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
                Return If(serviceType Is GetType(IWindowsFormsEditorService), Me, Nothing)
            End Function
            Public ReadOnly Property Instance As Object Implements ITypeDescriptorContext.Instance
                Get
                    Return mStep
                End Get
            End Property
            ''' <summary>
            ''' Container and PropertyDescriptor are never set, so an editor that reads them gets
            ''' Nothing.
            ''' </summary>
            Public ReadOnly Property Container As IContainer Implements ITypeDescriptorContext.Container
            Public ReadOnly Property PropertyDescriptor As PropertyDescriptor Implements ITypeDescriptorContext.PropertyDescriptor
            ''' <summary>
            ''' Returning True lets the editor change the value without asking.
            ''' </summary>
            Public Function OnComponentChanging() As Boolean Implements ITypeDescriptorContext.OnComponentChanging
                Return True
            End Function
            Public Sub OnComponentChanged() Implements ITypeDescriptorContext.OnComponentChanged
            End Sub
            ''' <summary>
            ''' CloseDropDown does nothing, since no drop-down is ever opened.
            ''' </summary>
            Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
            End Sub
            ' The user closes the drop-down without picking an entry.
            Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
            End Sub
            ''' <summary>
            ''' Every dialog an editor opens goes through mShow, so the test chooses its result.
            ''' </summary>
            Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
                Return mShow(dialog)
            End Function
        End Class

        <Fact>
        Public Sub EditorsGiveBackTheStepsValueWhenTheUserCancels()
            StepConfiguration.Instance.ClearAllContent()
            ' Each dialog returns Cancel without being shown.
            Dim edit As New GridEdit(New StepInfo("Digitize"), Function(dlg) DialogResult.Cancel)
            Dim pCmds As New StepCmdInfo()
            ' The edit object is passed both as context and as service provider; after a cancel
            ' the editor must return the very object it was given.
            Assert.Same(pCmds, New CmdItemEditor().EditValue(edit, edit, pCmds))
            Dim pDescription As New DescriptionItem("Pick the parcels")
            Assert.Same(pDescription, New DescriptionEditor().EditValue(edit, edit, pDescription))
            Dim pTools As New StepGPInfo()
            Assert.Same(pTools, New GPItemEditor().EditValue(edit, edit, pTools))
            Dim pLayers As New StepLayerInfo("Main map")
            Assert.Same(pLayers, New LayerItemEditor().EditValue(edit, edit, pLayers))
            ' The edit-task editor takes a string, so equality is checked instead of identity.
            Assert.Equal("Reshape Feature", New EditTaskEditor().EditValue(edit, edit, "Reshape Feature"))
        End Sub

        <Fact>
        Public Sub LayerEditorKeepsTheStepsDataFrameAndLayers()
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            cfg.ClearAllContent()
            cfg.AddLayerItem("Main map", New LayerItemConfig("Roads", "FeatureLayer", "Polyline"))
            cfg.AddLayerItem("Overview", New LayerItemConfig("Rivers", "FeatureLayer", "Polyline"))
            ' Here the editor's dialog really opens, and the callback given to WhenShown clicks
            ' btnOk so the modal ShowDialog returns.
            Dim edit As New GridEdit(New StepInfo("Digitize"), Function(dlg) dlg.ShowDialog())
            WorkflowTree.AssociationTests.WhenShown(Of LayerItemEditorDlg)(Sub(dlg) CType(dlg.Controls.Find("btnOk", True)(0), Button).PerformClick())
            ' The step points at "Overview" and its layer Rivers, although "Main map" is also
            ' configured, so the edited value has to keep the step's own frame and layers.
            Dim pLayers As New StepLayerInfo("Overview", New ArrayList({New LayerInfo("Rivers")}))
            Dim pEdited As StepLayerInfo = CType(New LayerItemEditor().EditValue(edit, edit, pLayers), StepLayerInfo)
            Assert.True(pEdited.ContainsLayerName("Rivers"))
        End Sub

        <Fact>
        Public Sub SavedConfigurationKeepsCompositeMembersAndNamesWithAmpersands()
            WorkflowTree.TAHost.Install()
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            Dim reader As New ConfigFileReader()
            ' The XML escapes "&" as &amp; in the toolbox name and in the caption, and the
            ' CTemplate gives the composite "Block" two members, Parcel and Road.
            reader.ReadString("<configfile><arcmapcmditem><cmditem><guid>{1}</guid><progid>Zoom.Tool</progid><category>Tools</category><name>Zoom</name><caption>Zoom In</caption></cmditem></arcmapcmditem>" &
                              "<arcmapgpitem><gpitem><name>Export_conversion</name><displayname>Export</displayname><toolbox>Conversion &amp; Data</toolbox><tooltype>Function</tooltype></gpitem></arcmapgpitem>" &
                              "<maplayers><map><mapname>Main map</mapname><CTemplate><templatename>Block</templatename><template>Parcel</template><template>Road</template></CTemplate></map></maplayers>" &
                              "<editing><constructiontask><guid>{2}</guid><progid>Line.Tool</progid><category>Construction</category><name>Line</name><caption>Line &amp; Arc</caption></constructiontask></editing></configfile>", False, False)
            Dim sFile As String = WorkflowTree.TAHost.TempFile("ampersand.xml")
            ' Call is needed because a Visual Basic statement cannot begin with New; the writer
            ' saves whatever ReadString left in the shared configuration.
            Call New ConfigFileWriter().WriteFile(sFile)
            Assert.True(reader.ReadFile(sFile, False, False))
            ' Reading the written file back must turn the escaped ampersand into "Conversion &
            ' Data" and keep both composite members in order.
            Assert.Equal("Conversion & Data", cfg.GetAllGPItems().Cast(Of GPItemConfig)().Single().msToolbox)
            Assert.Equal("Parcel,Road", String.Join(",", cfg.GetCompositeTemplate("Main map", "Block").Templates.Cast(Of String)()))
            Assert.Equal("Line & Arc", cfg.GetAllConstructionTools().Cast(Of ConstructionToolItemConfig)().Single().msCaption)
        End Sub
    End Class
End Namespace
