<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColorDetails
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
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBoxColorDetails = New System.Windows.Forms.GroupBox()
        Me.ComboBoxRadioColor = New System.Windows.Forms.ComboBox()
        Me.LabelRadioName = New System.Windows.Forms.Label()
        Me.TextBoxColorName = New System.Windows.Forms.TextBox()
        Me.LabelColorName = New System.Windows.Forms.Label()
        Me.PictureBoxColor = New System.Windows.Forms.PictureBox()
        Me.LabelColor = New System.Windows.Forms.Label()
        Me.LabelColorNumber = New System.Windows.Forms.Label()
        Me.LabelRadioPrefix = New System.Windows.Forms.Label()
        Me.ComboBoxRadioPrefix = New System.Windows.Forms.ComboBox()
        Me.GroupBoxColorDetails.SuspendLayout()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(104, 248)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(96, 33)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBoxColorDetails
        '
        Me.GroupBoxColorDetails.Controls.Add(Me.ComboBoxRadioPrefix)
        Me.GroupBoxColorDetails.Controls.Add(Me.LabelRadioPrefix)
        Me.GroupBoxColorDetails.Controls.Add(Me.ComboBoxRadioColor)
        Me.GroupBoxColorDetails.Controls.Add(Me.LabelRadioName)
        Me.GroupBoxColorDetails.Controls.Add(Me.TextBoxColorName)
        Me.GroupBoxColorDetails.Controls.Add(Me.LabelColorName)
        Me.GroupBoxColorDetails.Controls.Add(Me.PictureBoxColor)
        Me.GroupBoxColorDetails.Controls.Add(Me.LabelColor)
        Me.GroupBoxColorDetails.Controls.Add(Me.LabelColorNumber)
        Me.GroupBoxColorDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxColorDetails.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxColorDetails.Name = "GroupBoxColorDetails"
        Me.GroupBoxColorDetails.Size = New System.Drawing.Size(288, 232)
        Me.GroupBoxColorDetails.TabIndex = 6
        Me.GroupBoxColorDetails.TabStop = False
        Me.GroupBoxColorDetails.Text = "Color Details"
        '
        'ComboBoxRadioColor
        '
        Me.ComboBoxRadioColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRadioColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxRadioColor.FormattingEnabled = True
        Me.ComboBoxRadioColor.Items.AddRange(New Object() {"black", "blue", "brown", "beige", "dewbauchegreen", "graphite", "green", "grey", "grottired", "orange", "pink", "red", "silver", "white", "yellow"})
        Me.ComboBoxRadioColor.Location = New System.Drawing.Point(8, 152)
        Me.ComboBoxRadioColor.Name = "ComboBoxRadioColor"
        Me.ComboBoxRadioColor.Size = New System.Drawing.Size(272, 21)
        Me.ComboBoxRadioColor.TabIndex = 5
        '
        'LabelRadioName
        '
        Me.LabelRadioName.AutoSize = True
        Me.LabelRadioName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelRadioName.Location = New System.Drawing.Point(8, 136)
        Me.LabelRadioName.Name = "LabelRadioName"
        Me.LabelRadioName.Size = New System.Drawing.Size(62, 13)
        Me.LabelRadioName.TabIndex = 4
        Me.LabelRadioName.Text = "Radio Color"
        '
        'TextBoxColorName
        '
        Me.TextBoxColorName.Location = New System.Drawing.Point(8, 200)
        Me.TextBoxColorName.MaxLength = 31
        Me.TextBoxColorName.Name = "TextBoxColorName"
        Me.TextBoxColorName.Size = New System.Drawing.Size(272, 20)
        Me.TextBoxColorName.TabIndex = 7
        '
        'LabelColorName
        '
        Me.LabelColorName.AutoSize = True
        Me.LabelColorName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColorName.Location = New System.Drawing.Point(8, 184)
        Me.LabelColorName.Name = "LabelColorName"
        Me.LabelColorName.Size = New System.Drawing.Size(62, 13)
        Me.LabelColorName.TabIndex = 6
        Me.LabelColorName.Text = "Color Name"
        '
        'PictureBoxColor
        '
        Me.PictureBoxColor.BackColor = System.Drawing.Color.Black
        Me.PictureBoxColor.Location = New System.Drawing.Point(8, 48)
        Me.PictureBoxColor.Name = "PictureBoxColor"
        Me.PictureBoxColor.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxColor.TabIndex = 3
        Me.PictureBoxColor.TabStop = False
        '
        'LabelColor
        '
        Me.LabelColor.AutoSize = True
        Me.LabelColor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColor.Location = New System.Drawing.Point(8, 32)
        Me.LabelColor.Name = "LabelColor"
        Me.LabelColor.Size = New System.Drawing.Size(31, 13)
        Me.LabelColor.TabIndex = 1
        Me.LabelColor.Text = "Color"
        '
        'LabelColorNumber
        '
        Me.LabelColorNumber.AutoSize = True
        Me.LabelColorNumber.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColorNumber.Location = New System.Drawing.Point(8, 16)
        Me.LabelColorNumber.Name = "LabelColorNumber"
        Me.LabelColorNumber.Size = New System.Drawing.Size(14, 13)
        Me.LabelColorNumber.TabIndex = 0
        Me.LabelColorNumber.Text = "#"
        '
        'LabelRadioPrefix
        '
        Me.LabelRadioPrefix.AutoSize = True
        Me.LabelRadioPrefix.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelRadioPrefix.Location = New System.Drawing.Point(8, 88)
        Me.LabelRadioPrefix.Name = "LabelRadioPrefix"
        Me.LabelRadioPrefix.Size = New System.Drawing.Size(64, 13)
        Me.LabelRadioPrefix.TabIndex = 2
        Me.LabelRadioPrefix.Text = "Radio Prefix"
        '
        'ComboBoxRadioPrefix
        '
        Me.ComboBoxRadioPrefix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRadioPrefix.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxRadioPrefix.FormattingEnabled = True
        Me.ComboBoxRadioPrefix.Items.AddRange(New Object() {"-", "bright", "dark", "light"})
        Me.ComboBoxRadioPrefix.Location = New System.Drawing.Point(8, 104)
        Me.ComboBoxRadioPrefix.Name = "ComboBoxRadioPrefix"
        Me.ComboBoxRadioPrefix.Size = New System.Drawing.Size(272, 21)
        Me.ComboBoxRadioPrefix.TabIndex = 3
        '
        'FormColorDetails
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 291)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBoxColorDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormColorDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Color Details"
        Me.GroupBoxColorDetails.ResumeLayout(False)
        Me.GroupBoxColorDetails.PerformLayout()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBoxColorDetails As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxRadioColor As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRadioName As System.Windows.Forms.Label
    Friend WithEvents TextBoxColorName As System.Windows.Forms.TextBox
    Friend WithEvents LabelColorName As System.Windows.Forms.Label
    Friend WithEvents PictureBoxColor As System.Windows.Forms.PictureBox
    Friend WithEvents LabelColor As System.Windows.Forms.Label
    Friend WithEvents LabelColorNumber As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRadioPrefix As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRadioPrefix As System.Windows.Forms.Label
End Class
