Imports System.Threading

Imports Esri.Dorvito.Common.CommonUtils
Imports Esri.Dorvito.Common.XML.XMLSupport
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Common.IO.IOSupport
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports System.ComponentModel.Design
Imports Esri.Dorvito.Windows.WinForms
Imports Esri.Dorvito.Windows.Components
Partial Public Class TaskAssistant
    Inherits BaseControl
#Region "Fields"

#End Region

End Class
