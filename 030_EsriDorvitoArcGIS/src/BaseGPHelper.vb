' Wraps a geoprocessor bound to one named toolbox, optionally with an extent and output coordinate
' system, and records its environment settings when created so that subclasses can restore them on
' Dispose. The constructors create GP and then call Init, which reads the settings through GP's
' environment manager, so GP must exist first. Subclasses copy mbTempLayers and mbAddMap into
' mipGpProcSettings before running a tool, then call FetchGpMessages so that GpMessages holds that
' run's output.
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geoprocessing

Public MustInherit Class BaseGPHelper
    Implements IDisposable, IComparable
    Protected GP As GeoProcessor
    ''' <summary>
    ''' The mbOld fields keep the environment values read in Init, which subclass Dispose methods
    ''' write back.
    ''' </summary>
    Protected mbOldOverwrite As Boolean = False
    Protected mbOldTempLayers As Boolean = False
    ''' <summary>
    ''' These are the requested values, with temporary layers off and add-to-map on by default; they
    ''' reach the geoprocessor only when a subclass copies them before a tool call.
    ''' </summary>
    Protected mbTempLayers As Boolean = False
    Protected mbOldAddMap As Boolean = False
    Protected mbAddMap As Boolean = True
    Protected mipGpProcSettings As IGeoProcessorSettings
    Protected msGpMessages As String = ""
    Protected msClusterTolerance As String
    Protected msOutputCoordSys As String
    Public Sub New()

    End Sub
    Public Sub New(ByVal toolboxname As String, _
                   ByVal GpExtent As String)
        ' Any failure while creating or configuring GP is rewrapped as an ApplicationException
        ' that uses the resource message format.
        Try
            GP = New GeoProcessorClass()
            GP.Extent = GpExtent
            GP.ToolBox = toolboxname
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPError, ex.Message))

        End Try
        Try
            ' Init already throws an ApplicationException, so it is rethrown unchanged.
            Init()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub New(ByVal toolboxname As String, _
                    ByVal Gpoutcoordsys As String, _
                    ByVal GpExtent As String)
        Try
            GP = New GeoProcessorClass()
            GP.Extent = GpExtent
            GP.outputCoordinateSystem = Gpoutcoordsys
            GP.ToolBox = toolboxname
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPError, ex.Message))
        End Try
        Try
            Init()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Reads the geoprocessor's current TemporaryMapLayers, AddOutputsToMap and OverwriteOutput
    ''' values and keeps the settings interface for later writes.
    ''' </summary>
    Protected Sub Init()

        Try
            ' Upcast the GeoProcessor object to the IGeoProcessorSettings interface.
            Dim gpEnvMgr As IGPEnvironmentManager = CType(GP, IGPComHelper).EnvironmentManager
            mipGpProcSettings = CType(gpEnvMgr, IGeoProcessorSettings)
            mbOldTempLayers = mipGpProcSettings.TemporaryMapLayers
            mbOldAddMap = mipGpProcSettings.AddOutputsToMap
            mbOldOverwrite = mipGpProcSettings.OverwriteOutput

        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPError, ex.Message))
        End Try
    End Sub
    Public Sub New(ByVal toolboxname As String)
        Try
            GP = New GeoProcessorClass()
            GP.ToolBox = toolboxname
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPError, ex.Message))

        End Try
        Try
            Init()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public ReadOnly Property GpMessages() As String
        Get
            Return msGpMessages
        End Get
    End Property
    Public Property TemporaryOutput() As Boolean
        Get
            Return mbTempLayers
        End Get
        Set(ByVal value As Boolean)
            mbTempLayers = value
        End Set
    End Property
    Public Property AddLayersToMap() As Boolean
        Get
            Return mbAddMap
        End Get
        Set(ByVal value As Boolean)
            mbAddMap = value
        End Set
    End Property
    Public Property ClusterTolerance() As String
        Get
            Return msClusterTolerance
        End Get
        Set(ByVal value As String)
            msClusterTolerance = value
        End Set
    End Property
    Public Property OutputCoordinateSystem() As String
        Get
            Return msOutputCoordSys
        End Get
        Set(ByVal value As String)
            msOutputCoordSys = value
        End Set
    End Property
#Region "Protected"
    Protected Sub FetchGpMessages()
        Try
            ' Type.Missing leaves the optional message-type argument unspecified in the COM call.
            Dim vMsgType As Object = Type.Missing
            ' Errors are swallowed here, so msGpMessages keeps its previous text if the call
            ' fails.
            msGpMessages = GP.GetMessages(vMsgType)
        Catch ex As Exception

        End Try

    End Sub
    Public Overrides Function GetHashCode() As Integer
        ' MyBase.ToString is Object.ToString, which returns the type name, so every instance of
        ' the same subclass gets the same hash.
        Return MyBase.ToString.GetHashCode
    End Function
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim iReturn As Integer
        ' For example, the argument " Management " against the ToString value "management" gives
        ' 0.
        If TypeOf (obj) Is String Then
            ' Case and surrounding spaces are ignored, and the comparison uses the overridden
            ' ToString. Any non-String argument throws.
            iReturn = Me.ToString.Trim.ToLower.CompareTo(CStr(obj).Trim.ToLower)
        Else
            Throw New ArgumentException("Invalid argument. Unsupported type for CompareTo")
        End If
        Return iReturn
    End Function
#End Region
    ''' <summary>
    ''' Each subclass must supply Dispose, which is where the saved settings are restored.
    ''' </summary>
    Public MustOverride Sub Dispose() Implements IDisposable.Dispose

End Class
