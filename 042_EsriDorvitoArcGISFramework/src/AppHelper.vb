Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.Framework

''' <summary>
''' Reaches the parts of the host application that the task assistant works with. Each property reads the
''' application when it is called, so a new document or focus map is seen at once.
''' </summary>
Public Class AppHelper

    Protected mipApp As IApplication

    Public Sub New(ByVal ipApp As IApplication)
        mipApp = ipApp
    End Sub

    Public ReadOnly Property Application() As IApplication
        Get
            Return mipApp
        End Get
    End Property

    Public ReadOnly Property Document() As IMxDocument
        Get
            Return CType(mipApp.Document, IMxDocument)
        End Get
    End Property

    Public ReadOnly Property Editor() As IEditor
        Get
            Return ArcGISCommon.GetEditor(mipApp)
        End Get
    End Property

    Public ReadOnly Property FocusMap() As IMap
        Get
            Return Document.FocusMap
        End Get
    End Property

    Public ReadOnly Property ActiveView() As IActiveView
        Get
            Return Document.ActiveView
        End Get
    End Property

End Class
