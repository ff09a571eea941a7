<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.LinkLabelWebSite = New System.Windows.Forms.LinkLabel()
        Me.LabelAuthor = New System.Windows.Forms.Label()
        Me.PictureBoxAvatar = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(104, 241)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(96, 32)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'LinkLabelWebSite
        '
        Me.LinkLabelWebSite.Location = New System.Drawing.Point(72, 217)
        Me.LinkLabelWebSite.Name = "LinkLabelWebSite"
        Me.LinkLabelWebSite.Size = New System.Drawing.Size(160, 16)
        Me.LinkLabelWebSite.TabIndex = 1
        Me.LinkLabelWebSite.TabStop = True
        Me.LinkLabelWebSite.Text = "http://www.gtagaming.com"
        Me.LinkLabelWebSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAuthor
        '
        Me.LabelAuthor.AutoSize = True
        Me.LabelAuthor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelAuthor.Location = New System.Drawing.Point(72, 201)
        Me.LabelAuthor.Name = "LabelAuthor"
        Me.LabelAuthor.Size = New System.Drawing.Size(161, 13)
        Me.LabelAuthor.TabIndex = 0
        Me.LabelAuthor.Text = "Written by Jordan Sample (jsample)"
        Me.LabelAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxAvatar
        '
        Me.PictureBoxAvatar.Image = CType(resources.GetObject("PictureBoxAvatar.Image"), System.Drawing.Image)
        Me.PictureBoxAvatar.Location = New System.Drawing.Point(56, 9)
        Me.PictureBoxAvatar.Name = "PictureBoxAvatar"
        Me.PictureBoxAvatar.Size = New System.Drawing.Size(192, 184)
        Me.PictureBoxAvatar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxAvatar.TabIndex = 12
        Me.PictureBoxAvatar.TabStop = False
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 282)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LinkLabelWebSite)
        Me.Controls.Add(Me.LabelAuthor)
        Me.Controls.Add(Me.PictureBoxAvatar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Carcols Editor"
        CType(Me.PictureBoxAvatar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LinkLabelWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAuthor As System.Windows.Forms.Label
    Friend WithEvents PictureBoxAvatar As System.Windows.Forms.PictureBox
End Class
