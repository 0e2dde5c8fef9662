' Captures the current ArcMap editing and map state as a StepInfo, so that a step can be built
' from whatever the user has already set up. CreateStepFromEnvironment reads the editor for either
' the template and construction tool or the edit task and target layer. It then reads the snapping
' settings, the focus map's layers with their TOC selection, and the current tool, and writes each
' into the step while ForceProperties is on. AddLayer flattens the layer tree into a list of
' LayerInfo, and HighlightLayer then marks the entries that match TOC-selected layers. Failures
' are logged or swallowed, so a partly filled step is still returned.
Imports Esri.Dorvito.ArcGIS.Framework

Public Class CreateStepFromMxd

    ''' <summary>
    ''' Wraps the application passed to the constructor; every method gets the focus map, the
    ''' document and the application through it.
    ''' </summary>
    Private mpApp As AppHelper

    Sub New(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication)
        mpApp = New AppHelper(ipApp)
    End Sub
    ''' <summary>
    ''' The two flags choose between template-based editing and task/target-layer editing, and
    ''' between classic snap agents and snap commands. Any exception in the Try body stops further
    ''' filling, but the step built so far is still returned.
    ''' </summary>
    Public Function CreateStepFromEnvironment(ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean) As StepInfo
        Dim bCommandFound As Boolean = False
        Dim [step] As New StepInfo
        [step].Name = My.Resources.sNewMXDStep
        [step].Description.Description = My.Resources.sNewMXDStepDesc

        Dim editor As New Esri.Dorvito.ArcGIS.Editing.BaseEditor(mpApp.Application)
        Dim snap As New Esri.Dorvito.ArcGIS.Editing.Snapping(mpApp.Application)
        Dim manipulator As New ManipulateCommandItems(mpApp.Application)

        Dim list As IList
        Dim pMap As ESRI.ArcGIS.Carto.IMap = mpApp.FocusMap

        Try
            ' Set for the whole fill and reset to False in Finally, so the returned step never
            ' leaves with it still on.
            [step].ForceProperties = True

            If editor.IsEditing = True Then
                If bUsingEditTemplates = True Then
                    Dim pEd3 As ESRI.ArcGIS.Editor.IEditor3 = CType(editor.Editor, ESRI.ArcGIS.Editor.IEditor3)
                    Dim pET As ESRI.ArcGIS.Carto.IEditTemplate

                    ' If there is no current template, no TemplateItem is stored and no
                    ' construction tool can be matched.
                    If pEd3.CurrentTemplate IsNot Nothing Then
                        pET = pEd3.CurrentTemplate
                        Dim templateItem As New StepTemplateInfo(pMap.Name, pET.Layer.Name, pET.Name)

                        If mpApp.Application.CurrentTool IsNot Nothing Then
                            Dim toolUid As ESRI.ArcGIS.esriSystem.UID = mpApp.Application.CurrentTool.ID

                            list = StepConfiguration.Instance.GetAllConstructionTools

                            For Each item As ConstructionToolItemConfig In list
                                ' The configured GUID is wrapped in braces and both sides are
                                ' lowercased so that it matches the UID's string form; for example
                                ' "AB-12" is compared as "{ab-12}". A match also sets
                                ' bCommandFound, which keeps the tool from being recorded again
                                ' later as a plain command.
                                If ("{" + item.msGuid + "}").ToLower.CompareTo(CType(toolUid, ESRI.ArcGIS.esriSystem.IUID).Value.ToString.ToLower) = 0 Then
                                    Dim tool As New ConstructionToolItem(item.msGuid)
                                    templateItem.ConstructionTool = tool
                                    bCommandFound = True
                                End If
                            Next
                        End If

                        [step].TemplateItem = templateItem
                    End If
                Else
                    ' In task mode, the step gets the edit task's name plus the target layer name
                    ' and subtype instead of a template.
                    Dim pTask As ESRI.ArcGIS.Editor.IEditTask = editor.Editor.CurrentTask
                    [step].EditTask = pTask.Name
                    Dim pTargetLayer As ESRI.ArcGIS.Carto.ILayer = editor.TargetLayer
                    Dim sSubType As String = editor.TargetLayerSubtype

                    Dim targetItem As New TargetLayerItem(pTargetLayer.Name, sSubType)
                    [step].TargetLayer = targetItem
                End If

                If bUsingClassicSnapping = True Then
                    Dim snapFactory As New Esri.Dorvito.ArcGIS.Editing.MakeSnapAgent
                    Dim snapAgents As IDictionary = snapFactory.SnapAgents
                    ' Every known snap agent is written explicitly: On if the snapping environment
                    ' has an agent of that name, otherwise Off.
                    For Each sw As Esri.Dorvito.ArcGIS.Editing.SnapAgentWrapper In snapAgents.Values
                        If snap.SnapAgent(sw.Name) Is Nothing Then
                            [step].SnapAgents.SetSnapping(sw.Name, StepInfo.enumChangeState.Off)
                        Else
                            [step].SnapAgents.SetSnapping(sw.Name, StepInfo.enumChangeState.[On])
                        End If
                    Next
                End If
            End If

            If pMap IsNot Nothing Then
                [step].DataFrame = pMap.Name
                Dim i As Integer
                Dim pMxDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument = mpApp.Document

                'Get Layers:
                Dim templist As New System.Collections.ArrayList
                Dim tempNames As New System.Collections.Specialized.StringCollection
                ' Only top-level layers are visited here; AddLayer recurses into composite layers
                ' itself and shares templist and tempNames across the calls.
                For i = 0 To pMap.LayerCount - 1
                    AddLayer(pMap.Layer(i), templist, tempNames, editor.IsEditing, snap, bUsingClassicSnapping)
                Next

                'Highlight Items in TOC:
                If pMxDoc.SelectedItem Is Nothing = False Then
                    'Could be a layer so try to get last highlighted layer:
                    Dim pLayer As ESRI.ArcGIS.Carto.ILayer
                    ' SelectedItem may be a single layer or a set of layers, so both casts are
                    ' tried in turn. The cast that fails only logs and does not stop the other.
                    Try
                        pLayer = CType(pMxDoc.SelectedItem, ESRI.ArcGIS.Carto.ILayer)
                        HighlightLayer(pLayer.Name, templist)
                    Catch ex As Exception
                        LogException("Unable to get the highlighted item from the TOC: Not an ILayer: ", ex)
                    End Try

                    'Could be a set of layers so get set and set all items highlighted:
                    Try
                        Dim pSet As ESRI.ArcGIS.esriSystem.ISet
                        pSet = CType(pMxDoc.SelectedItem, ESRI.ArcGIS.esriSystem.ISet)
                        ' Reset before the first Next so the walk starts at the set's first
                        ' element; members that are not layers are logged and skipped.
                        pSet.Reset()
                        Dim obj As Object = pSet.Next
                        While obj Is Nothing = False
                            Try
                                pLayer = CType(obj, ESRI.ArcGIS.Carto.ILayer)
                                HighlightLayer(pLayer.Name, templist)
                            Catch ex As Exception
                                LogException("Unable to get the highlighted item from the ISet: Not an ILayer: ", ex)
                            End Try
                            obj = pSet.Next
                        End While
                    Catch ex As Exception
                        LogException("Unable to get the highlighted item in the TOC: Not an ISet: ", ex)
                    End Try
                End If

                ' Layers are stored only when a focus map exists, keyed by its name in DataFrame.
                Dim layers As New StepLayerInfo([step].DataFrame, templist)
                [step].Layers = layers
            End If

            Dim pCmds As New ArrayList

            If mpApp.Application.CurrentTool IsNot Nothing Then
                ' The current tool becomes a generic command only if it was not matched as a
                ' construction tool above. It is stored as "progid;category;caption".
                If bCommandFound = False Then
                    Dim pCmd As ESRI.ArcGIS.Framework.ICommandItem = mpApp.Application.CurrentTool
                    Try
                        Dim progid As String = Common.ComInterop.ProgIdFromCLSID(CStr(CType(pCmd.ID, ESRI.ArcGIS.esriSystem.IUID).Value))
                        Dim item As New ArcCommandItemConfig(progid + ";" + pCmd.Category + ";" + pCmd.Caption)
                        pCmds.Add(item)

                        Dim pCmdInfo As New StepCmdInfo(pCmds)
                        [step].Commands = pCmdInfo
                    Catch ex As Exception
                        LogException("CreateStepFromEnvironment, unable to set current tool: ", ex)
                    End Try
                End If
            End If

            ' Without classic snapping, the snap state comes from whether each configured snap
            ' command is checked, keyed by caption; commands that cannot be found are left out.
            If bUsingClassicSnapping = False Then
                list = StepConfiguration.Instance.GetAllSnapCmds()
                For Each snapItem As SnapCommandItemConfig In list
                    Dim cmditem As ESRI.ArcGIS.Framework.ICommandItem = manipulator.GetCommandItem(snapItem.msGuid)
                    If cmditem Is Nothing = False Then
                        If cmditem.Command.Checked = True Then
                            CType([step].SnapCommands, SnapAgentInfoCollection).SetSnapping(snapItem.msCaption, StepInfo.enumChangeState.[On])
                        Else
                            CType([step].SnapCommands, SnapAgentInfoCollection).SetSnapping(snapItem.msCaption, StepInfo.enumChangeState.Off)
                        End If
                    End If
                    cmditem = Nothing
                Next
            End If
        Catch 'do not use exception - Just return step
        Finally
            [step].ForceProperties = False
            editor = Nothing
            snap = Nothing
            manipulator = Nothing
        End Try
        Return [step]
    End Function

    ''' <summary>
    ''' Adds a LayerInfo for the layer and then, depth-first, for its sublayers. A name already in
    ''' layerNames is skipped together with its sublayers, so only the first of several same-named
    ''' layers is kept. The check is case-sensitive, so "Roads" and "roads" both get entries.
    ''' </summary>
    Private Sub AddLayer(ByVal ipLayer As ESRI.ArcGIS.Carto.ILayer, ByVal layerList As ArrayList, ByVal layerNames As Specialized.StringCollection, ByVal bIsEditing As Boolean, ByVal snap As Esri.Dorvito.ArcGIS.Editing.Snapping, ByVal bUsingClassicSnapping As Boolean)
        If layerNames.Contains(ipLayer.Name) = False Then
            Dim layerinfo As New LayerInfo(ipLayer.Name)

            If ipLayer.Visible = True Then
                layerinfo.Visibility = StepInfo.enumChangeState.[On]
            Else
                layerinfo.Visibility = StepInfo.enumChangeState.Off
            End If
            ' Starts Off; HighlightLayer switches it on afterwards for layers selected in the TOC.
            layerinfo.TOCHighlight = StepInfo.enumChangeState.Off

            Try
                ' Layers that are not feature layers fail this cast. The exception is logged, and
                ' the layer is still added with only Visibility and TOCHighlight set.
                Dim ipFeatLayer As ESRI.ArcGIS.Carto.IFeatureLayer = CType(ipLayer, ESRI.ArcGIS.Carto.IFeatureLayer)

                If ipFeatLayer.Selectable = True Then
                    layerinfo.Selectable = StepInfo.enumChangeState.[On]
                Else
                    layerinfo.Selectable = StepInfo.enumChangeState.Off
                End If

                If bIsEditing And bUsingClassicSnapping Then
                    Dim bVertex, bEdge, bEnd As Boolean
                    ' The vertex, edge and end flags come back by reference. If no feature snap
                    ' agent exists for the layer, all three are recorded as Off.
                    If snap.FeatureSnapAgentProperties(ipFeatLayer, bVertex, bEdge, bEnd) = True Then
                        If bVertex = True Then
                            layerinfo.Vertex = StepInfo.enumChangeState.[On]
                        Else
                            layerinfo.Vertex = StepInfo.enumChangeState.Off
                        End If
                        If bEdge = True Then
                            layerinfo.Edge = StepInfo.enumChangeState.[On]
                        Else
                            layerinfo.Edge = StepInfo.enumChangeState.Off
                        End If
                        If bEnd = True Then
                            layerinfo.End = StepInfo.enumChangeState.[On]
                        Else
                            layerinfo.End = StepInfo.enumChangeState.Off
                        End If

                    Else
                        layerinfo.Vertex = StepInfo.enumChangeState.Off
                        layerinfo.Edge = StepInfo.enumChangeState.Off
                        layerinfo.End = StepInfo.enumChangeState.Off
                        Log("No feature snapagent found for layer " & ipLayer.Name)
                    End If
                End If
            Catch ex As Exception
                LogException("AddLayer, checking for IFeatureLayer: ", ex)
            End Try
            layerList.Add(layerinfo)
            layerNames.Add(layerinfo.Name)

            'Get any sublayers:
            Try
                ' Layers that are not composite fail this cast and only log. Children of a
                ' composite layer recurse with the same list, names and snapping settings.
                Dim pCompLayer As ESRI.ArcGIS.Carto.ICompositeLayer = CType(ipLayer, ESRI.ArcGIS.Carto.ICompositeLayer)
                Dim j As Integer
                For j = 0 To pCompLayer.Count - 1
                    AddLayer(pCompLayer.Layer(j), layerList, layerNames, bIsEditing, snap, bUsingClassicSnapping)
                Next
            Catch ex As Exception
                LogException("AddLayer, checking for ICompositeLayer: ", ex)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Matches names case-insensitively and marks every matching entry, so selecting "Roads" also
    ''' highlights an entry named "roads".
    ''' </summary>
    Private Sub HighlightLayer(ByVal strLayerName As String, ByVal layerlist As ArrayList)
        Dim i As Integer
        For i = 0 To layerlist.Count - 1
            Dim layerinfo As LayerInfo = CType(layerlist(i), LayerInfo)
            If layerinfo.Name.ToLower.CompareTo(strLayerName.ToLower) = 0 Then
                layerinfo.TOCHighlight = StepInfo.enumChangeState.[On]
            End If
        Next
    End Sub
    ''' <summary>
    ''' Overridable so that a subclass can send messages somewhere other than the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        Common.Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        Common.Logging.NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
