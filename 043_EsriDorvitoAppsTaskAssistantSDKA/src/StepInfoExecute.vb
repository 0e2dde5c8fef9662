Imports System.ComponentModel
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Apps.TaskAssistantSDK.TaskAssistantControl
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo

''' <summary>
''' Component hosting an instance of the 'StepInfoExecuteHandler'. 
''' </summary>
<Description("Use this component to handle step execution in Arcmap"), DefaultProperty("TaskAssistant"),
 DefaultEvent("StepExecuted")>
Public Class StepInfoExecute
    Inherits Windows.BaseComponent

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach as soon as a handler is assigned, with no
    ''' explicit AddHandler.
    ''' </summary>
    Friend WithEvents mpStepExec As StepInfoExecuteHandler


    Friend mpTaskAssistant As TaskAssistant
    Protected mpLayerSearchOption1 As enumLayerSearchOption
    Protected mpLayerSearchOption2 As enumLayerSearchOption
    Protected mpLayerResults As enumLayerSearchResults
    ''' <summary>
    ''' This default is set at declaration, and neither constructor resets it. The designer treats
    ''' True as the default value.
    ''' </summary>
    Protected mbExecuteSteps As Boolean = True
    Protected mHost As ITaskAssistantControlHost

    Private components As System.ComponentModel.IContainer

#Region "Public events"
    Public Event StepExecuted As StepExecutedEventHandler
    Public Delegate Sub StepExecutedEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)

    Public Event StepEvaluated As StepEvaluatedEventHandler
    Public Delegate Sub StepEvaluatedEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)

#End Region

#Region "Constructor/Destructor"
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        ' Registering with the container lets the owning form dispose this component together with
        ' its other components.
        Container.Add(Me)

        mpLayerSearchOption1 = enumLayerSearchOption.byLayerName
        ' None means the second search is skipped, so by default layers are looked up by layer
        ' name only.
        mpLayerSearchOption2 = enumLayerSearchOption.None
        ' By default only the first matching layer is returned.
        mpLayerResults = enumLayerSearchResults.First
        ' The host stays Nothing unless it is assigned before ArcMapHasStarted, since it is passed
        ' to the handler only at creation.
        mHost = Nothing
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        mpLayerSearchOption1 = enumLayerSearchOption.byLayerName
        mpLayerSearchOption2 = enumLayerSearchOption.None
        mpLayerResults = enumLayerSearchResults.First
        mHost = Nothing
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The component list is disposed only on an explicit Dispose, never from a finalizer.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub
#End Region

    ''' <summary>
    ''' The task assistant control to be used with this command.
    ''' </summary>
    <Browsable(True), Category("StepExecute"), DefaultValue(GetType(TaskAssistant), Nothing), Description("Assign the task assistant control to execute workflow steps in Arcmap")>
    Public Property TaskAssistant() As TaskAssistant
        Get
            Return mpTaskAssistant
        End Get
        Set(ByVal value As TaskAssistant)
            Try
                mpTaskAssistant = value
            Catch ex As Exception
                LogException("Exception setting TaskAssistant", ex)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Configure layer search option during step execution.  
    ''' </summary>
    ''' <remarks>
    ''' The background layer used for matching features is
    ''' found by searching the Open Layers specified in the 'Input Data'-section of the source value
    ''' by either the featureclass name or by the layername in the source.
    ''' If this first option fails to return the correct background layer, 
    ''' it is possible set a second search option to find the background layer.
    ''' </remarks>
    <Browsable(True), Category("StepExecute"), DefaultValue(enumLayerSearchOption.byLayerName)>
    <Description("Configure layer search behavior. This behaviour is executed first. Select  byFeatureClass to select based on feature class name (feature layers only) or  byLayerName to select based on the layer name (in the Arcmap TOC). None skips the search.")>
    <TypeConverter(GetType(EnumConverter))> Public Property FirstSearchOption() As enumLayerSearchOption
        Get
            Return mpLayerSearchOption1
        End Get
        Set(ByVal value As enumLayerSearchOption)
            mpLayerSearchOption1 = value
            ' At design time, or before ArcMapHasStarted, the value is only stored. It is applied
            ' when the handler is created.
            If (Not Me.DesignMode) AndAlso (Not mpStepExec Is Nothing) Then
                mpStepExec.FirstSearchOption = mpLayerSearchOption1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Configure layer search option during step execution.  
    ''' </summary>
    ''' <remarks>
    ''' The background layer used for matching features is
    ''' found by searching the Open Layers specified in the 'Input Data'-section of the source value
    ''' by either the featureclass name or by the layername in the source.
    ''' If this first option fails to return the correct background layer, 
    ''' it is possible set a second search option to find the background layer.
    ''' </remarks>
    <Browsable(True), Category("StepExecute"), DefaultValue(enumLayerSearchOption.None)>
    <Description(
        "Configure layer search behavior. Typically, this behaviour should either be 'None' to skip or the alternate option to FirstSearchOption (byLayerName if the first option is byFeatureClass or vice-versa)")>
    <TypeConverter(GetType(EnumConverter))> Public Property SecondSearchOption() As enumLayerSearchOption
        Get
            Return mpLayerSearchOption2
        End Get
        Set(ByVal value As enumLayerSearchOption)
            mpLayerSearchOption2 = value
            If (Not Me.DesignMode) AndAlso (Not mpStepExec Is Nothing) Then
                mpStepExec.SecondSearchOption = mpLayerSearchOption2
            End If
        End Set
    End Property


    ''' <summary>
    ''' Configure the layer search result behavior during step execution.
    ''' </summary>
    ''' <remarks>
    ''' First will return the first layer found, All will return all layers found.
    ''' </remarks>
    <Browsable(True), Category("StepExecute"), DefaultValue(enumLayerSearchResults.First)>
    <Description(
        "Configure the layer search result behavior during step execution. 'First' will return the first layer found. 'All' will  return all layers found. Layers are found based on either their underlying featureclass name (feature layers only), or their layername.")>
    <TypeConverter(GetType(EnumConverter))> Public Property SearchResults() As enumLayerSearchResults
        Get
            Return mpLayerResults
        End Get
        Set(ByVal value As enumLayerSearchResults)
            mpLayerResults = value
            If (Not Me.DesignMode) AndAlso (Not mpStepExec Is Nothing) Then
                mpStepExec.SearchResults = mpLayerResults
            End If
        End Set
    End Property

    ''' <summary>
    ''' Configure whether to execute or not to execute steps when evaluated (allows for execution of just a command).  
    ''' </summary>
    <Browsable(False), Category("Internal"), DefaultValue(True),
     Description("Turn On/Off step execution at runtime")>
    Public Property ExecuteSteps() As Boolean
        Get
            Return mbExecuteSteps
        End Get
        Set(ByVal value As Boolean)
            mbExecuteSteps = value
            If (Not Me.DesignMode) AndAlso (Not mpStepExec Is Nothing) Then
                mpStepExec.ExecuteSteps = mbExecuteSteps
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assign the TaskAssistantControl Host to control message reporting
    ''' </summary>
    <Browsable(False), Category("Internal"), DefaultValue(GetType(ITaskAssistantControlHost), Nothing),
     Description("Assign the host")>
    Public WriteOnly Property Host() As ITaskAssistantControlHost
        Set(ByVal Value As ITaskAssistantControlHost)
            Try
                mHost = Value
            Catch ex As Exception
                LogException("Exception setting Host", ex)
            End Try
        End Set
    End Property

#Region "Protected events"

    Protected Sub OnStepExecuted(ByVal e As StepEventArgs)
        ' The sender is this component, not the inner handler, so subscribers never see
        ' StepInfoExecuteHandler.
        RaiseEvent StepExecuted(Me, e)
    End Sub

    Protected Sub OnStepEvaulated(ByVal e As StepEventArgs)
        RaiseEvent StepEvaluated(Me, e)
    End Sub

#End Region

#Region "Private methods"

    Private Sub mpStepExec_StepExecuted(sender As Object, e As StepEventArgs) _
        Handles mpStepExec.StepExecuted
        ' Forwards the handler's event unchanged except for the sender.
        OnStepExecuted(e)
    End Sub

    Private Sub mpStepExec_StepEvaluated(sender As Object, e As StepEventArgs) _
        Handles mpStepExec.StepEvaluated
        OnStepEvaulated(e)
    End Sub
#End Region

    Public Sub PerformEvaluateSteps()
        ' Does nothing until ArcMapHasStarted has created the handler.
        If Not mpStepExec Is Nothing Then
            mpStepExec.PerformEvaluateSteps()
        End If
    End Sub

    Public Sub ArcMapHasStarted(ByVal ipApp As IApplication)
        ' A second call, or any call in the designer, is ignored.
        If ((Not DesignMode) AndAlso (mpStepExec Is Nothing)) Then
            Try
                ' The handler is built only once and only at runtime. TaskAssistant and Host are
                ' read here, so changing either property afterwards never reaches the running
                ' handler.
                mpStepExec = New StepInfoExecuteHandler(ipApp, mpTaskAssistant, mHost)

                ' Setters forward values only while a handler exists. Anything set before this
                ' call lives only in the fields, so it is copied across here.
                mpStepExec.FirstSearchOption = Me.FirstSearchOption
                mpStepExec.SecondSearchOption = Me.SecondSearchOption
                mpStepExec.SearchResults = Me.SearchResults
                mpStepExec.ExecuteSteps = mbExecuteSteps
            Catch ex As Exception
                ' If the constructor throws, mpStepExec stays Nothing: a later call tries again,
                ' and PerformEvaluateSteps does nothing until then. If a later assignment throws,
                ' the handler stays in place, partly configured, and is not rebuilt.
                LogException("Creation of Step Execution Handler failed.", ex)
            End Try
        End If
    End Sub
End Class
