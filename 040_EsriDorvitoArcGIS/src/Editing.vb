Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports Esri.Dorvito.Common.Logging

Namespace Editing

    ''' <summary>
    ''' The host's editor: whether an edit session is open, and its edit task, target layer and snapping window.
    ''' </summary>
    Public Class BaseEditor
        Protected mipEditor As IEditor

        Public Sub New(ByVal ipApp As IApplication)
            Me.New(ArcGISCommon.GetEditor(ipApp))
        End Sub

        Public Sub New(ByVal ipEditor As IEditor)
            mipEditor = ipEditor
        End Sub

        Public ReadOnly Property Editor() As IEditor
            Get
                Return mipEditor
            End Get
        End Property

        Public ReadOnly Property IsEditing() As Boolean
            Get
                Return mipEditor.EditState <> esriEditState.esriStateNotEditing
            End Get
        End Property

        ''' <summary>
        ''' The layer that new features go to.
        ''' </summary>
        Public ReadOnly Property TargetLayer() As ILayer
            Get
                Return CType(mipEditor, IEditLayers).CurrentLayer
            End Get
        End Property

        ''' <summary>
        ''' The name of the target layer's subtype; empty when its feature class has none.
        ''' </summary>
        Public ReadOnly Property TargetLayerSubtype() As String
            Get
                Dim ipEditLayers As IEditLayers = CType(mipEditor, IEditLayers)
                Return New FeatureLayerHelper(ipEditLayers.CurrentLayer).FindSubTypeName(ipEditLayers.CurrentSubtype)
            End Get
        End Property

        ''' <summary>
        ''' Nothing when the editor has no snapping window.
        ''' </summary>
        Public ReadOnly Property SnappingWindow() As ISnappingWindow
            Get
                Return CType(ArcGISCommon.GetExtension(mipEditor, ArcGISCommon.SnappingWindowProgID), ISnappingWindow)
            End Get
        End Property

        ''' <summary>
        ''' Makes the edit task of that name (case ignored) the current one; False when the editor has none.
        ''' </summary>
        Public Function SetEditTask(ByVal sEditTask As String) As Boolean
            For i As Integer = 0 To mipEditor.TaskCount - 1
                If String.Compare(mipEditor.Task(i).Name, sEditTask, True) = 0 Then
                    mipEditor.CurrentTask = mipEditor.Task(i)
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Makes the layer the target of new features, with the subtype of that name, or the class's default
        ''' subtype when the name is empty or unknown; False when that fails.
        ''' </summary>
        Public Function SetTargetLayer(ByVal ipFLayer As IFeatureLayer, ByVal sSubtype As String) As Boolean
            Try
                Dim pHelper As New FeatureLayerHelper(ipFLayer)
                Dim iSubtype As Integer = pHelper.FindDefaultSubTypeNumber()
                If Not String.IsNullOrEmpty(sSubtype) AndAlso pHelper.LayerSubtypes.Contains(sSubtype) Then
                    iSubtype = pHelper.FindSubTypeNumber(sSubtype)
                End If
                CType(mipEditor, IEditLayers).SetCurrentLayer(ipFLayer, iSubtype)
            Catch ex As Exception
                NewLogger.DefaultLogger.LogException("SetTargetLayer:", ex)
                Return False
            End Try
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The snap agents of the editor's snap environment, found by name (case ignored).
    ''' </summary>
    Public Class Snapping
        Protected mipSnapEnv As ISnapEnvironment

        Public Sub New(ByVal ipApp As IApplication)
            Me.New(ArcGISCommon.GetEditor(ipApp))
        End Sub

        Public Sub New(ByVal ipEditor As IEditor)
            mipSnapEnv = CType(ipEditor, ISnapEnvironment)
        End Sub

        Private Function IndexOf(ByVal sName As String) As Integer
            For i As Integer = 0 To mipSnapEnv.SnapAgentCount - 1
                If String.Compare(mipSnapEnv.SnapAgent(i).Name, sName, True) = 0 Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Nothing when the environment has no agent of that name.
        ''' </summary>
        Public Function SnapAgent(ByVal sName As String) As ISnapAgent
            Dim i As Integer = IndexOf(sName)
            If i < 0 Then Return Nothing
            Return mipSnapEnv.SnapAgent(i)
        End Function

        ''' <summary>
        ''' Adds the registered snap agent of that name, unless the environment has it already.
        ''' </summary>
        Public Sub AddSnapAgent(ByVal sName As String)
            If IndexOf(sName) >= 0 Then Return
            Dim htAgents As IDictionary = New MakeSnapAgent().SnapAgents
            If htAgents.Contains(sName) Then mipSnapEnv.AddSnapAgent(CType(htAgents(sName), SnapAgentWrapper).SnapAgent)
        End Sub

        Public Sub RemoveSnapAgent(ByVal sName As String)
            Dim i As Integer = IndexOf(sName)
            If i >= 0 Then mipSnapEnv.RemoveSnapAgent(i)
        End Sub

        ''' <summary>
        ''' The agent that snaps to the features of the layer's feature class; Nothing when there is none.
        ''' </summary>
        Public Function FeatureSnapAgent(ByVal ipFLayer As IFeatureLayer) As IFeatureSnapAgent
            For i As Integer = 0 To mipSnapEnv.SnapAgentCount - 1
                Dim ipAgent As IFeatureSnapAgent = TryCast(mipSnapEnv.SnapAgent(i), IFeatureSnapAgent)
                If ipAgent IsNot Nothing AndAlso ipAgent.FeatureClass Is ipFLayer.FeatureClass Then Return ipAgent
            Next
            Return Nothing
        End Function

        Public Sub AddFeatureSnapAgent(ByVal ipFLayer As IFeatureLayer, ByVal eHitType As esriGeometryHitPartType)
            Dim ipAgent As IFeatureSnapAgent = New FeatureSnap
            ipAgent.FeatureClass = ipFLayer.FeatureClass
            ipAgent.HitType = eHitType
            mipSnapEnv.AddSnapAgent(ipAgent)
        End Sub

        ''' <summary>
        ''' False when the layer has no feature snap agent; else which parts of its features it snaps to.
        ''' </summary>
        Public Function FeatureSnapAgentProperties(ByVal ipFLayer As IFeatureLayer, ByRef bVertex As Boolean, ByRef bEdge As Boolean, ByRef bEnd As Boolean) As Boolean
            Dim ipAgent As IFeatureSnapAgent = FeatureSnapAgent(ipFLayer)
            If ipAgent Is Nothing Then Return False
            bVertex = (ipAgent.HitType And esriGeometryHitPartType.esriGeometryPartVertex) <> 0
            bEdge = (ipAgent.HitType And esriGeometryHitPartType.esriGeometryPartBoundary) <> 0
            bEnd = (ipAgent.HitType And esriGeometryHitPartType.esriGeometryPartEndpoint) <> 0
            Return True
        End Function
    End Class

    ''' <summary>
    ''' A snap agent registered with the host, and its name.
    ''' </summary>
    Public Class SnapAgentWrapper
        Public ReadOnly Name As String
        Public ReadOnly SnapAgent As ISnapAgent

        Public Sub New(ByVal ipSnapAgent As ISnapAgent)
            SnapAgent = ipSnapAgent
            Name = ipSnapAgent.Name
        End Sub
    End Class

    ''' <summary>
    ''' The snap agents registered with the host (their component category), by name.
    ''' </summary>
    Public Class MakeSnapAgent
        Public Const SnapAgentsCATID As String = "{5844F9F6-DC03-11D2-9F26-00C04F6BC979}"
        Protected mhtSnapAgents As New Hashtable

        Public Sub New()
            For Each obj As Object In ComponentCategory.CreateAll(SnapAgentsCATID)
                If TypeOf obj Is ISnapAgent Then
                    Dim pWrapper As New SnapAgentWrapper(CType(obj, ISnapAgent))
                    If Not mhtSnapAgents.Contains(pWrapper.Name) Then mhtSnapAgents.Add(pWrapper.Name, pWrapper)
                End If
            Next
        End Sub

        Public ReadOnly Property SnapAgents() As IDictionary
            Get
                Return mhtSnapAgents
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The edit tasks registered with the host (their component category), by name.
    ''' </summary>
    Public Class MakeEditTask
        Public Const EditTasksCATID As String = "{58122E50-D89C-11D2-9F25-00C04F6BC979}"

        Public Function EditTasks() As IDictionary
            Dim htTasks As New Hashtable
            For Each obj As Object In ComponentCategory.CreateAll(EditTasksCATID)
                If TypeOf obj Is IEditTask AndAlso Not htTasks.Contains(CType(obj, IEditTask).Name) Then
                    htTasks.Add(CType(obj, IEditTask).Name, obj)
                End If
            Next
            Return htTasks
        End Function
    End Class

    Friend Module ComponentCategory
        ''' <summary>
        ''' One object of each class registered in the component category.
        ''' </summary>
        Friend Function CreateAll(ByVal sCATID As String) As IList
            Dim list As New ArrayList
            Dim ipUID As New UIDClass
            ipUID.Value = sCATID
            Dim ipFactory As ICategoryFactory = New CategoryFactory
            ipFactory.CategoryID = ipUID
            Dim obj As Object = ipFactory.CreateNext()
            While obj IsNot Nothing
                list.Add(obj)
                obj = ipFactory.CreateNext()
            End While
            Return list
        End Function
    End Module

End Namespace
