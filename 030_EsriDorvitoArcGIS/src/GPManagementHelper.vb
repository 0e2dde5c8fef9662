Imports ESRI.ArcGIS.Carto
Imports Esri.Dorvito.Common.CommonUtils
Imports System.IO
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Geodatabase
''' <summary>
'''  Helper class that helps execute GP Tools available in the Management
'''  toolbox
'''  No Inits have been provided for parameters
''' </summary>
Public Class GpManagementHelper
    Inherits BaseGPHelper
#Region "Constants"
    ''' <summary>
    ''' Fixed/unmodifiable ToolBox name
    ''' </summary>
    Private Const GPToolBoxName As String = "management"
#End Region

    Public Sub New()
        MyBase.New(GPToolBoxName)
    End Sub
    ''' <summary>
    ''' Overloaded constructor that allows the caller to set the extent
    ''' </summary>
    Public Sub New(ByVal GpOutcoordSys As String, ByVal GpExtent As String)
        MyBase.New(GPToolBoxName, GpOutcoordSys, GpExtent)
    End Sub
#Region "GP Tool Invokators"
    Public Overloads Sub DissolveFeatures(ByVal ClassName As String, _
                                           ByVal DestinationFolder As String, _
                                           ByVal OutputName As String, _
                                           ByVal sFldName As String, _
                                           ByVal bMultiPart As Boolean)
        ' Rejects an empty folder before the environment is touched. A Nothing folder raises
        ' NullReferenceException here instead.
        If DestinationFolder.Length < 1 Then
            Throw New ApplicationException(My.Resources.sGPPathError)
        End If
        Dim gpOutput As String
        Try
            ' This whey even if the caller hasn't set the OverwriteOutput
            ' property before calling this method, we still execute
            ' our tool with this setting
            mipGpProcSettings.TemporaryMapLayers = mbTempLayers
            mipGpProcSettings.AddOutputsToMap = mbAddMap
            mipGpProcSettings.OverwriteOutput = True

            ' "D:\data" and "roads" give "D:\data\roads". A folder with a trailing separator
            ' yields a doubled one.
            gpOutput = DestinationFolder & Path.DirectorySeparatorChar & OutputName

            ' Nothing leaves the statistics fields unset. IIf returns Object, hence ToString.
            ' MULTI_PART lets dissolved pieces share one feature, and SINGLE_PART splits them.
            GP.Dissolve(ClassName, gpOutput, sFldName, Nothing, IIf(bMultiPart, "MULTI_PART", "SINGLE_PART").ToString())
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPExportLayerError2, ClassName, DestinationFolder, ex.Message))
        End Try
        FetchGPMessages()


    End Sub
    ''' <summary>
    ''' The layer object itself is passed to the tool, not a path.
    ''' </summary>
    Public Sub Copyfeatures(ByVal pLayer As ILayer, ByVal destinationfolder As String, OutputName As String)
        If IsNothing(pLayer) Then
            Throw New ApplicationException(My.Resources.sGPLayerError)
        End If
        ' Same empty-folder rule as DissolveFeatures. It runs after the layer check, so a
        ' Nothing layer is reported first.
        If destinationfolder.Length < 1 Then
            Throw New ApplicationException(My.Resources.sGPPathError)
        End If
        Dim gpOutput As String

        Try
            mipGpProcSettings.TemporaryMapLayers = mbTempLayers
            mipGpProcSettings.AddOutputsToMap = mbAddMap
            ' Forced on so rerunning into the same folder and name replaces the earlier
            ' output.
            mipGpProcSettings.OverwriteOutput = True
            gpOutput = destinationfolder & Path.DirectorySeparatorChar & OutputName
            GP.CopyFeatures(pLayer, gpOutput)
        Catch ex As Exception
            ' pLayer is known to be non-null here because of the earlier check.
            Throw New ApplicationException(String.Format(My.Resources.sGPExportLayerError2, pLayer.Name, destinationfolder, ex.Message))
        End Try
        FetchGPMessages()
    End Sub

#End Region
#Region "Overridable methods from BaseGpHelper"
    ''' <summary>
    ''' Returns - the toolbox name managed by this class
    ''' </summary>
    Public Overrides Function ToString() As String
        Return GPToolBoxName
    End Function
    ''' <summary>
    ''' Releases resources held by the class. Errors are ignored.
    ''' </summary>
    Public Overrides Sub Dispose()
        Try
            ' Restore environement settings back to the original status.
            mipGpProcSettings.TemporaryMapLayers = mbOldTempLayers
            mipGpProcSettings.AddOutputsToMap = mbOldAddMap
            mipGpProcSettings.OverwriteOutput = mbOldOverwrite

            ' Environment restoration above must precede this release, since the settings come
            ' from GP.
            While Marshal.ReleaseComObject(GP) > 0

            End While
            GP = Nothing
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
