Imports Esri.Dorvito.Windows


Partial Friend Class LayerSelectionDlg
    Inherits BaseForm

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblDataFrame As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents lstLayers As System.Windows.Forms.ListBox
    Friend WithEvents lstSelectedLayers As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LayerSelectionDlg))
        Me.lblDataFrame = New System.Windows.Forms.Label()
        Me.lstLayers = New System.Windows.Forms.ListBox()
        Me.lstSelectedLayers = New System.Windows.Forms.ListBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnRight = New System.Windows.Forms.Button()
        Me.btnLeft = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDataFrame
        '
        resources.ApplyResources(Me.lblDataFrame, "lblDataFrame")
        Me.lblDataFrame.Name = "lblDataFrame"
        '
        'lstLayers
        '
        resources.ApplyResources(Me.lstLayers, "lstLayers")
        Me.lstLayers.Name = "lstLayers"
        Me.lstLayers.Sorted = True
        '
        'lstSelectedLayers
        '
        resources.ApplyResources(Me.lstSelectedLayers, "lstSelectedLayers")
        Me.lstSelectedLayers.Name = "lstSelectedLayers"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'btnRight
        '
        resources.ApplyResources(Me.btnRight, "btnRight")
        Me.btnRight.ImageList = Me.ImageList1
        Me.btnRight.Name = "btnRight"
        '
        'btnLeft
        '
        resources.ApplyResources(Me.btnLeft, "btnLeft")
        Me.btnLeft.ImageList = Me.ImageList1
        Me.btnLeft.Name = "btnLeft"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'LayerSelectionDlg
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.btnRight)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lstSelectedLayers)
        Me.Controls.Add(Me.lstLayers)
        Me.Controls.Add(Me.lblDataFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "LayerSelectionDlg"
        Me.ResumeLayout(False)

    End Sub

End Class
