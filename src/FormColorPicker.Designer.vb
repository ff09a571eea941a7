<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColorPicker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelColorDetails = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBoxColors = New System.Windows.Forms.GroupBox()
        Me.StatusStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelColorDetails})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 460)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(418, 22)
        Me.StatusStripMain.TabIndex = 8
        '
        'ToolStripStatusLabelColorDetails
        '
        Me.ToolStripStatusLabelColorDetails.Name = "ToolStripStatusLabelColorDetails"
        Me.ToolStripStatusLabelColorDetails.Size = New System.Drawing.Size(403, 17)
        Me.ToolStripStatusLabelColorDetails.Spring = True
        Me.ToolStripStatusLabelColorDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(160, 416)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(96, 32)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBoxColors
        '
        Me.GroupBoxColors.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxColors.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxColors.Name = "GroupBoxColors"
        Me.GroupBoxColors.Size = New System.Drawing.Size(400, 400)
        Me.GroupBoxColors.TabIndex = 9
        Me.GroupBoxColors.TabStop = False
        Me.GroupBoxColors.Text = "Colors"
        '
        'FormColorPicker
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(418, 482)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxColors)
        Me.Controls.Add(Me.StatusStripMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormColorPicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Color Picker"
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelColorDetails As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBoxColors As System.Windows.Forms.GroupBox
End Class
