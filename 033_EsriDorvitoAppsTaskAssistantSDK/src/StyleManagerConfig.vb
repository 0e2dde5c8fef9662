Imports Esri.Dorvito.Windows


''' <summary>
''' configuration component for Style Manager component
''' </summary>
Public Class StyleManagerConfig
    Inherits Esri.Dorvito.Common.Config.BaseAppConfig

    ''' <summary>
    ''' xml element name for this config section within the config file
    ''' </summary>
    Public Const ConfigSectionName As String = "StepInfoStyleManager"

    ''' <summary>
    ''' singleton instance of configuration object
    ''' </summary>
    Public Shared Instance As StyleManagerConfig = New StyleManagerConfig()

    ''' <summary>
    ''' ctor
    ''' </summary>
    Public Sub New()
        MyBase.New()

        MyBase.Init(ConfigSectionName)
    End Sub

    ''' <summary>
    ''' default StepInfo style folder
    ''' </summary>
    Public Property StepInfoStyleFolder() As String
        Get
            Dim StrValue As String

            ' Without a stored folder the fixed install path is tried first, and it still has to
            ' pass the existence check below.
            If (Not Me.mpParams.HasParameter("StepInfoStyleFolder")) Then
                StrValue = "C:\Program Files\Esri\Task Assistant Manager\Data\Resources\Styles"
            Else
                StrValue = Me.mpParams.ReadString("StepInfoStyleFolder")
            End If

            ' A missing folder falls back to the registry install path plus Data\Resources\Styles,
            ' then to the current directory. The fallback is written back so later reads return it
            ' directly.
            If Not System.IO.Directory.Exists(StrValue) Then
                StrValue = New TAMRegistryHelper().GetInstallPath()
                If StrValue.Length > 0 Then
                    StrValue = Esri.Dorvito.Common.IO.FileName.EnsureHasTrailingSeparator(StrValue) & _
                        "Data\Resources\Styles"
                End If
                If StrValue.Length = 0 Then StrValue = System.IO.Directory.GetCurrentDirectory()
                Me.mpParams.WriteString("StepInfoStyleFolder") = StrValue
            End If

            Return Esri.Dorvito.Common.IO.FileName.EnsureHasTrailingSeparator(StrValue)
        End Get
        Set(ByVal Value As String)
            Me.mpParams.WriteString("StepInfoStyleFolder") = Value
        End Set
    End Property

End Class
