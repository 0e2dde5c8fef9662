<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiniButtonControl
  Inherits BaseControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MiniButtonControl))
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.btnDropDown = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'TextBox1
    '
    Me.TextBox1.Location = New System.Drawing.Point(26, 27)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(32, 20)
    Me.TextBox1.TabIndex = 1
    '
    'btnDropDown
    '
    Me.btnDropDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnDropDown.ForeColor = System.Drawing.SystemColors.Control
    Me.btnDropDown.Image = CType(resources.GetObject("btnDropDown.Image"), System.Drawing.Image)
    Me.btnDropDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btnDropDown.Location = New System.Drawing.Point(2, 3)
    Me.btnDropDown.Name = "btnDropDown"
    Me.btnDropDown.Size = New System.Drawing.Size(12, 12)
    Me.btnDropDown.TabIndex = 0
    Me.btnDropDown.TabStop = False
    Me.btnDropDown.UseVisualStyleBackColor = True
    '
    'MiniButtonControl
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.btnDropDown)
    Me.Name = "MiniButtonControl"
    Me.Size = New System.Drawing.Size(66, 70)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents btnDropDown As System.Windows.Forms.Button

End Class
