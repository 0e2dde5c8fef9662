Imports ESRI.ArcGIS.Carto
Imports System.Runtime.InteropServices
Imports Esri.Dorvito.Common.CommonUtils
Imports ESRI.ArcGIS.Geodatabase
''' <summary>
''' Helper class that helps execute GP Tools available in the Analysis
''' toolbox
''' </summary>
Public Class GpAnalysisHelper
    Inherits BaseGPHelper
#Region "Constants"
    ''' <summary>
    ''' Fixed/unmodifiable ToolBox name
    ''' </summary>
    Private Const GPToolBoxName As String = "analysis"
#End Region
    Public Sub New()
        MyBase.New(GPToolBoxName)
    End Sub
    ''' <summary>
    ''' The settings are reapplied on every call, so changes to TemporaryOutput or
    ''' AddLayersToMap take effect on the next run.
    ''' </summary>
    Public Overloads Sub Identity(ByVal InputClassPath As String, _
                                  ByVal IdentityClassPath As String, _
                                  ByVal OutputClass As String, _
                                  ByVal sCluster As String)
        Try

            mipGpProcSettings.TemporaryMapLayers = mbTempLayers
            mipGpProcSettings.AddOutputsToMap = mbAddMap
            ' Forced on, so an existing OutputClass is replaced instead of making the tool
            ' fail.
            mipGpProcSettings.OverwriteOutput = True
            ' "ALL" carries every input attribute to the output. sCluster is passed through as
            ' the cluster tolerance.
            GP.Identity(InputClassPath, IdentityClassPath, OutputClass, "ALL", sCluster, _
                        "NO_RELATIONSHIPS")
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sGPIdentifyError, ex.Message))
        End Try
        ' Runs only on success. After a failure GpMessages still holds the previous run's
        ' messages.
        FetchGPMessages()
    End Sub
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

            ' Loops until the COM reference count reaches zero, so the geoprocessor is freed
            ' even if it was acquired several times.
            While Marshal.ReleaseComObject(GP) > 0

            End While
            GP = Nothing
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
