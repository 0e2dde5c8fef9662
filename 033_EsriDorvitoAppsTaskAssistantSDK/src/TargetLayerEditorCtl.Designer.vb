Partial Class TargetLayerEditorCtl
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

    ''' <summary>performs resources disposal</summary>
    ''' <param name="disposing">Indicates whether to dispose managed resources</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        mTargetLayer = Nothing
        m_iwfes = Nothing

        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>initializes TargetLayerEditorCtl's controls</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TargetLayerEditorCtl))
        Me.tvwTargetLayer = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'tvwTargetLayer
        '
        resources.ApplyResources(Me.tvwTargetLayer, "tvwTargetLayer")
        Me.tvwTargetLayer.HideSelection = False
        Me.tvwTargetLayer.Name = "tvwTargetLayer"
        '
        'TargetLayerEditorCtl
        '
        Me.Controls.Add(Me.tvwTargetLayer)
        Me.Name = "TargetLayerEditorCtl"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' This TreeView control holds the list of layer info
    ''' </summary>
    Friend WithEvents tvwTargetLayer As System.Windows.Forms.TreeView

End Class
