<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutCarcolsEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialogMain = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogMain = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelColorDetails = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ColorDialogMain = New System.Windows.Forms.ColorDialog()
        Me.GroupBoxColors = New System.Windows.Forms.GroupBox()
        Me.LabelColorsDescription = New System.Windows.Forms.Label()
        Me.GroupBoxCar3 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxSpecularCar3 = New System.Windows.Forms.PictureBox()
        Me.LabelSpecularCar3 = New System.Windows.Forms.Label()
        Me.ButtonRemoveAllCar3 = New System.Windows.Forms.Button()
        Me.ButtonRemoveCar3 = New System.Windows.Forms.Button()
        Me.ButtonAddCar3 = New System.Windows.Forms.Button()
        Me.LabelDescriptionCar3 = New System.Windows.Forms.Label()
        Me.PictureBoxSecondaryCar3 = New System.Windows.Forms.PictureBox()
        Me.LabelSecondaryCar3 = New System.Windows.Forms.Label()
        Me.PictureBoxPrimaryCar3 = New System.Windows.Forms.PictureBox()
        Me.LabelPrimaryCar3 = New System.Windows.Forms.Label()
        Me.ComboBoxColorSetsCar3 = New System.Windows.Forms.ComboBox()
        Me.LabelColorSetsCar3 = New System.Windows.Forms.Label()
        Me.ComboBoxNameCar3 = New System.Windows.Forms.ComboBox()
        Me.LabelNameCar3 = New System.Windows.Forms.Label()
        Me.GroupBoxCar4 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxTertiaryCar4 = New System.Windows.Forms.PictureBox()
        Me.LabelTertiaryCar4 = New System.Windows.Forms.Label()
        Me.PictureBoxSpecularCar4 = New System.Windows.Forms.PictureBox()
        Me.LabelSpecularCar4 = New System.Windows.Forms.Label()
        Me.ButtonRemoveAllCar4 = New System.Windows.Forms.Button()
        Me.ButtonRemoveCar4 = New System.Windows.Forms.Button()
        Me.ButtonAddCar4 = New System.Windows.Forms.Button()
        Me.LabelDescriptionCar4 = New System.Windows.Forms.Label()
        Me.PictureBoxSecondaryCar4 = New System.Windows.Forms.PictureBox()
        Me.LabelSecondaryCar4 = New System.Windows.Forms.Label()
        Me.PictureBoxPrimaryCar4 = New System.Windows.Forms.PictureBox()
        Me.LabelPrimaryCar4 = New System.Windows.Forms.Label()
        Me.ComboBoxColorSetsCar4 = New System.Windows.Forms.ComboBox()
        Me.LabelColorSetsCar4 = New System.Windows.Forms.Label()
        Me.ComboBoxNameCar4 = New System.Windows.Forms.ComboBox()
        Me.LabelNameCar4 = New System.Windows.Forms.Label()
        Me.MenuStripMain.SuspendLayout()
        Me.StatusStripMain.SuspendLayout()
        Me.GroupBoxColors.SuspendLayout()
        Me.GroupBoxCar3.SuspendLayout()
        CType(Me.PictureBoxSpecularCar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSecondaryCar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPrimaryCar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCar4.SuspendLayout()
        CType(Me.PictureBoxTertiaryCar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSpecularCar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSecondaryCar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPrimaryCar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStripMain.TabIndex = 3
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutCarcolsEditorToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutCarcolsEditorToolStripMenuItem
        '
        Me.AboutCarcolsEditorToolStripMenuItem.Name = "AboutCarcolsEditorToolStripMenuItem"
        Me.AboutCarcolsEditorToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AboutCarcolsEditorToolStripMenuItem.Text = "&About Carcols Editor"
        '
        'OpenFileDialogMain
        '
        Me.OpenFileDialogMain.DefaultExt = "DAT Files|*.dat"
        Me.OpenFileDialogMain.FileName = "carcols.dat"
        Me.OpenFileDialogMain.Filter = "DAT Files|carcols.dat"
        Me.OpenFileDialogMain.RestoreDirectory = True
        Me.OpenFileDialogMain.Title = "Open..."
        '
        'SaveFileDialogMain
        '
        Me.SaveFileDialogMain.DefaultExt = "DAT Files|*.dat"
        Me.SaveFileDialogMain.FileName = "carcols.dat"
        Me.SaveFileDialogMain.Filter = "DAT Files|*.dat"
        Me.SaveFileDialogMain.RestoreDirectory = True
        Me.SaveFileDialogMain.Title = "Save As..."
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelColorDetails})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 540)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStripMain.TabIndex = 8
        '
        'ToolStripStatusLabelColorDetails
        '
        Me.ToolStripStatusLabelColorDetails.AutoSize = False
        Me.ToolStripStatusLabelColorDetails.Name = "ToolStripStatusLabelColorDetails"
        Me.ToolStripStatusLabelColorDetails.Size = New System.Drawing.Size(993, 17)
        Me.ToolStripStatusLabelColorDetails.Spring = True
        Me.ToolStripStatusLabelColorDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ColorDialogMain
        '
        Me.ColorDialogMain.AnyColor = True
        Me.ColorDialogMain.FullOpen = True
        '
        'GroupBoxColors
        '
        Me.GroupBoxColors.Controls.Add(Me.LabelColorsDescription)
        Me.GroupBoxColors.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxColors.Location = New System.Drawing.Point(8, 32)
        Me.GroupBoxColors.Name = "GroupBoxColors"
        Me.GroupBoxColors.Size = New System.Drawing.Size(400, 496)
        Me.GroupBoxColors.TabIndex = 9
        Me.GroupBoxColors.TabStop = False
        Me.GroupBoxColors.Text = "Colors"
        '
        'LabelColorsDescription
        '
        Me.LabelColorsDescription.AutoSize = True
        Me.LabelColorsDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColorsDescription.Location = New System.Drawing.Point(8, 408)
        Me.LabelColorsDescription.Name = "LabelColorsDescription"
        Me.LabelColorsDescription.Size = New System.Drawing.Size(220, 13)
        Me.LabelColorsDescription.TabIndex = 1
        Me.LabelColorsDescription.Text = "Click on any picture box to add or edit a color"
        '
        'GroupBoxCar3
        '
        Me.GroupBoxCar3.Controls.Add(Me.PictureBoxSpecularCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelSpecularCar3)
        Me.GroupBoxCar3.Controls.Add(Me.ButtonRemoveAllCar3)
        Me.GroupBoxCar3.Controls.Add(Me.ButtonRemoveCar3)
        Me.GroupBoxCar3.Controls.Add(Me.ButtonAddCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelDescriptionCar3)
        Me.GroupBoxCar3.Controls.Add(Me.PictureBoxSecondaryCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelSecondaryCar3)
        Me.GroupBoxCar3.Controls.Add(Me.PictureBoxPrimaryCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelPrimaryCar3)
        Me.GroupBoxCar3.Controls.Add(Me.ComboBoxColorSetsCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelColorSetsCar3)
        Me.GroupBoxCar3.Controls.Add(Me.ComboBoxNameCar3)
        Me.GroupBoxCar3.Controls.Add(Me.LabelNameCar3)
        Me.GroupBoxCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxCar3.Location = New System.Drawing.Point(416, 32)
        Me.GroupBoxCar3.Name = "GroupBoxCar3"
        Me.GroupBoxCar3.Size = New System.Drawing.Size(584, 240)
        Me.GroupBoxCar3.TabIndex = 10
        Me.GroupBoxCar3.TabStop = False
        Me.GroupBoxCar3.Text = "Car3"
        '
        'PictureBoxSpecularCar3
        '
        Me.PictureBoxSpecularCar3.BackColor = System.Drawing.Color.Black
        Me.PictureBoxSpecularCar3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSpecularCar3.Location = New System.Drawing.Point(136, 128)
        Me.PictureBoxSpecularCar3.Name = "PictureBoxSpecularCar3"
        Me.PictureBoxSpecularCar3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxSpecularCar3.TabIndex = 20
        Me.PictureBoxSpecularCar3.TabStop = False
        '
        'LabelSpecularCar3
        '
        Me.LabelSpecularCar3.AutoSize = True
        Me.LabelSpecularCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelSpecularCar3.Location = New System.Drawing.Point(136, 112)
        Me.LabelSpecularCar3.Name = "LabelSpecularCar3"
        Me.LabelSpecularCar3.Size = New System.Drawing.Size(49, 13)
        Me.LabelSpecularCar3.TabIndex = 6
        Me.LabelSpecularCar3.Text = "Specular"
        '
        'ButtonRemoveAllCar3
        '
        Me.ButtonRemoveAllCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRemoveAllCar3.Location = New System.Drawing.Point(488, 200)
        Me.ButtonRemoveAllCar3.Name = "ButtonRemoveAllCar3"
        Me.ButtonRemoveAllCar3.Size = New System.Drawing.Size(88, 32)
        Me.ButtonRemoveAllCar3.TabIndex = 10
        Me.ButtonRemoveAllCar3.Text = "Remove All"
        Me.ButtonRemoveAllCar3.UseVisualStyleBackColor = True
        '
        'ButtonRemoveCar3
        '
        Me.ButtonRemoveCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRemoveCar3.Location = New System.Drawing.Point(248, 200)
        Me.ButtonRemoveCar3.Name = "ButtonRemoveCar3"
        Me.ButtonRemoveCar3.Size = New System.Drawing.Size(88, 32)
        Me.ButtonRemoveCar3.TabIndex = 9
        Me.ButtonRemoveCar3.Text = "Remove"
        Me.ButtonRemoveCar3.UseVisualStyleBackColor = True
        '
        'ButtonAddCar3
        '
        Me.ButtonAddCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAddCar3.Location = New System.Drawing.Point(8, 200)
        Me.ButtonAddCar3.Name = "ButtonAddCar3"
        Me.ButtonAddCar3.Size = New System.Drawing.Size(88, 32)
        Me.ButtonAddCar3.TabIndex = 8
        Me.ButtonAddCar3.Text = "Add"
        Me.ButtonAddCar3.UseVisualStyleBackColor = True
        '
        'LabelDescriptionCar3
        '
        Me.LabelDescriptionCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelDescriptionCar3.Location = New System.Drawing.Point(8, 168)
        Me.LabelDescriptionCar3.Name = "LabelDescriptionCar3"
        Me.LabelDescriptionCar3.Size = New System.Drawing.Size(568, 24)
        Me.LabelDescriptionCar3.TabIndex = 7
        Me.LabelDescriptionCar3.Text = "Click on the primary, secondary and specular picture boxes to add a new color set" & _
    ".  Click remove to delete a color set or click remove all to delete all of the c" & _
    "olors sets from the car."
        '
        'PictureBoxSecondaryCar3
        '
        Me.PictureBoxSecondaryCar3.BackColor = System.Drawing.Color.Black
        Me.PictureBoxSecondaryCar3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSecondaryCar3.Location = New System.Drawing.Point(72, 128)
        Me.PictureBoxSecondaryCar3.Name = "PictureBoxSecondaryCar3"
        Me.PictureBoxSecondaryCar3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxSecondaryCar3.TabIndex = 19
        Me.PictureBoxSecondaryCar3.TabStop = False
        '
        'LabelSecondaryCar3
        '
        Me.LabelSecondaryCar3.AutoSize = True
        Me.LabelSecondaryCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelSecondaryCar3.Location = New System.Drawing.Point(72, 112)
        Me.LabelSecondaryCar3.Name = "LabelSecondaryCar3"
        Me.LabelSecondaryCar3.Size = New System.Drawing.Size(58, 13)
        Me.LabelSecondaryCar3.TabIndex = 5
        Me.LabelSecondaryCar3.Text = "Secondary"
        '
        'PictureBoxPrimaryCar3
        '
        Me.PictureBoxPrimaryCar3.BackColor = System.Drawing.Color.Black
        Me.PictureBoxPrimaryCar3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxPrimaryCar3.Location = New System.Drawing.Point(8, 128)
        Me.PictureBoxPrimaryCar3.Name = "PictureBoxPrimaryCar3"
        Me.PictureBoxPrimaryCar3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxPrimaryCar3.TabIndex = 17
        Me.PictureBoxPrimaryCar3.TabStop = False
        '
        'LabelPrimaryCar3
        '
        Me.LabelPrimaryCar3.AutoSize = True
        Me.LabelPrimaryCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelPrimaryCar3.Location = New System.Drawing.Point(8, 112)
        Me.LabelPrimaryCar3.Name = "LabelPrimaryCar3"
        Me.LabelPrimaryCar3.Size = New System.Drawing.Size(41, 13)
        Me.LabelPrimaryCar3.TabIndex = 4
        Me.LabelPrimaryCar3.Text = "Primary"
        '
        'ComboBoxColorSetsCar3
        '
        Me.ComboBoxColorSetsCar3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColorSetsCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxColorSetsCar3.FormattingEnabled = True
        Me.ComboBoxColorSetsCar3.Location = New System.Drawing.Point(8, 80)
        Me.ComboBoxColorSetsCar3.Name = "ComboBoxColorSetsCar3"
        Me.ComboBoxColorSetsCar3.Size = New System.Drawing.Size(568, 21)
        Me.ComboBoxColorSetsCar3.TabIndex = 3
        '
        'LabelColorSetsCar3
        '
        Me.LabelColorSetsCar3.AutoSize = True
        Me.LabelColorSetsCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColorSetsCar3.Location = New System.Drawing.Point(8, 64)
        Me.LabelColorSetsCar3.Name = "LabelColorSetsCar3"
        Me.LabelColorSetsCar3.Size = New System.Drawing.Size(55, 13)
        Me.LabelColorSetsCar3.TabIndex = 2
        Me.LabelColorSetsCar3.Text = "Color Sets"
        '
        'ComboBoxNameCar3
        '
        Me.ComboBoxNameCar3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNameCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxNameCar3.FormattingEnabled = True
        Me.ComboBoxNameCar3.Location = New System.Drawing.Point(8, 32)
        Me.ComboBoxNameCar3.Name = "ComboBoxNameCar3"
        Me.ComboBoxNameCar3.Size = New System.Drawing.Size(568, 21)
        Me.ComboBoxNameCar3.TabIndex = 1
        '
        'LabelNameCar3
        '
        Me.LabelNameCar3.AutoSize = True
        Me.LabelNameCar3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelNameCar3.Location = New System.Drawing.Point(8, 16)
        Me.LabelNameCar3.Name = "LabelNameCar3"
        Me.LabelNameCar3.Size = New System.Drawing.Size(35, 13)
        Me.LabelNameCar3.TabIndex = 0
        Me.LabelNameCar3.Text = "Name"
        '
        'GroupBoxCar4
        '
        Me.GroupBoxCar4.Controls.Add(Me.PictureBoxTertiaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelTertiaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.PictureBoxSpecularCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelSpecularCar4)
        Me.GroupBoxCar4.Controls.Add(Me.ButtonRemoveAllCar4)
        Me.GroupBoxCar4.Controls.Add(Me.ButtonRemoveCar4)
        Me.GroupBoxCar4.Controls.Add(Me.ButtonAddCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelDescriptionCar4)
        Me.GroupBoxCar4.Controls.Add(Me.PictureBoxSecondaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelSecondaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.PictureBoxPrimaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelPrimaryCar4)
        Me.GroupBoxCar4.Controls.Add(Me.ComboBoxColorSetsCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelColorSetsCar4)
        Me.GroupBoxCar4.Controls.Add(Me.ComboBoxNameCar4)
        Me.GroupBoxCar4.Controls.Add(Me.LabelNameCar4)
        Me.GroupBoxCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxCar4.Location = New System.Drawing.Point(416, 288)
        Me.GroupBoxCar4.Name = "GroupBoxCar4"
        Me.GroupBoxCar4.Size = New System.Drawing.Size(584, 240)
        Me.GroupBoxCar4.TabIndex = 11
        Me.GroupBoxCar4.TabStop = False
        Me.GroupBoxCar4.Text = "Car4"
        '
        'PictureBoxTertiaryCar4
        '
        Me.PictureBoxTertiaryCar4.BackColor = System.Drawing.Color.Black
        Me.PictureBoxTertiaryCar4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxTertiaryCar4.Location = New System.Drawing.Point(200, 128)
        Me.PictureBoxTertiaryCar4.Name = "PictureBoxTertiaryCar4"
        Me.PictureBoxTertiaryCar4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxTertiaryCar4.TabIndex = 35
        Me.PictureBoxTertiaryCar4.TabStop = False
        '
        'LabelTertiaryCar4
        '
        Me.LabelTertiaryCar4.AutoSize = True
        Me.LabelTertiaryCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelTertiaryCar4.Location = New System.Drawing.Point(200, 112)
        Me.LabelTertiaryCar4.Name = "LabelTertiaryCar4"
        Me.LabelTertiaryCar4.Size = New System.Drawing.Size(42, 13)
        Me.LabelTertiaryCar4.TabIndex = 7
        Me.LabelTertiaryCar4.Text = "Tertiary"
        '
        'PictureBoxSpecularCar4
        '
        Me.PictureBoxSpecularCar4.BackColor = System.Drawing.Color.Black
        Me.PictureBoxSpecularCar4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSpecularCar4.Location = New System.Drawing.Point(136, 128)
        Me.PictureBoxSpecularCar4.Name = "PictureBoxSpecularCar4"
        Me.PictureBoxSpecularCar4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxSpecularCar4.TabIndex = 33
        Me.PictureBoxSpecularCar4.TabStop = False
        '
        'LabelSpecularCar4
        '
        Me.LabelSpecularCar4.AutoSize = True
        Me.LabelSpecularCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelSpecularCar4.Location = New System.Drawing.Point(136, 112)
        Me.LabelSpecularCar4.Name = "LabelSpecularCar4"
        Me.LabelSpecularCar4.Size = New System.Drawing.Size(49, 13)
        Me.LabelSpecularCar4.TabIndex = 6
        Me.LabelSpecularCar4.Text = "Specular"
        '
        'ButtonRemoveAllCar4
        '
        Me.ButtonRemoveAllCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRemoveAllCar4.Location = New System.Drawing.Point(488, 200)
        Me.ButtonRemoveAllCar4.Name = "ButtonRemoveAllCar4"
        Me.ButtonRemoveAllCar4.Size = New System.Drawing.Size(88, 32)
        Me.ButtonRemoveAllCar4.TabIndex = 11
        Me.ButtonRemoveAllCar4.Text = "Remove All"
        Me.ButtonRemoveAllCar4.UseVisualStyleBackColor = True
        '
        'ButtonRemoveCar4
        '
        Me.ButtonRemoveCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRemoveCar4.Location = New System.Drawing.Point(248, 200)
        Me.ButtonRemoveCar4.Name = "ButtonRemoveCar4"
        Me.ButtonRemoveCar4.Size = New System.Drawing.Size(88, 32)
        Me.ButtonRemoveCar4.TabIndex = 10
        Me.ButtonRemoveCar4.Text = "Remove"
        Me.ButtonRemoveCar4.UseVisualStyleBackColor = True
        '
        'ButtonAddCar4
        '
        Me.ButtonAddCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAddCar4.Location = New System.Drawing.Point(8, 200)
        Me.ButtonAddCar4.Name = "ButtonAddCar4"
        Me.ButtonAddCar4.Size = New System.Drawing.Size(88, 32)
        Me.ButtonAddCar4.TabIndex = 9
        Me.ButtonAddCar4.Text = "Add"
        Me.ButtonAddCar4.UseVisualStyleBackColor = True
        '
        'LabelDescriptionCar4
        '
        Me.LabelDescriptionCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelDescriptionCar4.Location = New System.Drawing.Point(8, 168)
        Me.LabelDescriptionCar4.Name = "LabelDescriptionCar4"
        Me.LabelDescriptionCar4.Size = New System.Drawing.Size(568, 24)
        Me.LabelDescriptionCar4.TabIndex = 8
        Me.LabelDescriptionCar4.Text = "Click on the primary, secondary, specular and tertiary picture boxes to add a new" & _
    " color set. Click remove to delete a color set or click remove all to delete all" & _
    " of the color sets from the car."
        '
        'PictureBoxSecondaryCar4
        '
        Me.PictureBoxSecondaryCar4.BackColor = System.Drawing.Color.Black
        Me.PictureBoxSecondaryCar4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxSecondaryCar4.Location = New System.Drawing.Point(72, 128)
        Me.PictureBoxSecondaryCar4.Name = "PictureBoxSecondaryCar4"
        Me.PictureBoxSecondaryCar4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxSecondaryCar4.TabIndex = 31
        Me.PictureBoxSecondaryCar4.TabStop = False
        '
        'LabelSecondaryCar4
        '
        Me.LabelSecondaryCar4.AutoSize = True
        Me.LabelSecondaryCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelSecondaryCar4.Location = New System.Drawing.Point(72, 112)
        Me.LabelSecondaryCar4.Name = "LabelSecondaryCar4"
        Me.LabelSecondaryCar4.Size = New System.Drawing.Size(58, 13)
        Me.LabelSecondaryCar4.TabIndex = 5
        Me.LabelSecondaryCar4.Text = "Secondary"
        '
        'PictureBoxPrimaryCar4
        '
        Me.PictureBoxPrimaryCar4.BackColor = System.Drawing.Color.Black
        Me.PictureBoxPrimaryCar4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxPrimaryCar4.Location = New System.Drawing.Point(8, 128)
        Me.PictureBoxPrimaryCar4.Name = "PictureBoxPrimaryCar4"
        Me.PictureBoxPrimaryCar4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxPrimaryCar4.TabIndex = 30
        Me.PictureBoxPrimaryCar4.TabStop = False
        '
        'LabelPrimaryCar4
        '
        Me.LabelPrimaryCar4.AutoSize = True
        Me.LabelPrimaryCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelPrimaryCar4.Location = New System.Drawing.Point(8, 112)
        Me.LabelPrimaryCar4.Name = "LabelPrimaryCar4"
        Me.LabelPrimaryCar4.Size = New System.Drawing.Size(41, 13)
        Me.LabelPrimaryCar4.TabIndex = 4
        Me.LabelPrimaryCar4.Text = "Primary"
        '
        'ComboBoxColorSetsCar4
        '
        Me.ComboBoxColorSetsCar4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxColorSetsCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxColorSetsCar4.FormattingEnabled = True
        Me.ComboBoxColorSetsCar4.Location = New System.Drawing.Point(8, 80)
        Me.ComboBoxColorSetsCar4.Name = "ComboBoxColorSetsCar4"
        Me.ComboBoxColorSetsCar4.Size = New System.Drawing.Size(568, 21)
        Me.ComboBoxColorSetsCar4.TabIndex = 3
        '
        'LabelColorSetsCar4
        '
        Me.LabelColorSetsCar4.AutoSize = True
        Me.LabelColorSetsCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelColorSetsCar4.Location = New System.Drawing.Point(8, 64)
        Me.LabelColorSetsCar4.Name = "LabelColorSetsCar4"
        Me.LabelColorSetsCar4.Size = New System.Drawing.Size(55, 13)
        Me.LabelColorSetsCar4.TabIndex = 2
        Me.LabelColorSetsCar4.Text = "Color Sets"
        '
        'ComboBoxNameCar4
        '
        Me.ComboBoxNameCar4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNameCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBoxNameCar4.FormattingEnabled = True
        Me.ComboBoxNameCar4.Location = New System.Drawing.Point(8, 32)
        Me.ComboBoxNameCar4.Name = "ComboBoxNameCar4"
        Me.ComboBoxNameCar4.Size = New System.Drawing.Size(568, 21)
        Me.ComboBoxNameCar4.TabIndex = 1
        '
        'LabelNameCar4
        '
        Me.LabelNameCar4.AutoSize = True
        Me.LabelNameCar4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelNameCar4.Location = New System.Drawing.Point(8, 16)
        Me.LabelNameCar4.Name = "LabelNameCar4"
        Me.LabelNameCar4.Size = New System.Drawing.Size(35, 13)
        Me.LabelNameCar4.TabIndex = 0
        Me.LabelNameCar4.Text = "Name"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 562)
        Me.Controls.Add(Me.GroupBoxCar4)
        Me.Controls.Add(Me.GroupBoxCar3)
        Me.Controls.Add(Me.GroupBoxColors)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.MenuStripMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carcols Editor v1.2 - GTAIV"
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.GroupBoxColors.ResumeLayout(False)
        Me.GroupBoxColors.PerformLayout()
        Me.GroupBoxCar3.ResumeLayout(False)
        Me.GroupBoxCar3.PerformLayout()
        CType(Me.PictureBoxSpecularCar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSecondaryCar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPrimaryCar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCar4.ResumeLayout(False)
        Me.GroupBoxCar4.PerformLayout()
        CType(Me.PictureBoxTertiaryCar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSpecularCar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSecondaryCar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPrimaryCar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutCarcolsEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialogMain As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialogMain As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelColorDetails As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColorDialogMain As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBoxColors As System.Windows.Forms.GroupBox
    Friend WithEvents LabelColorsDescription As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCar3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxSpecularCar3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSpecularCar3 As System.Windows.Forms.Label
    Friend WithEvents ButtonRemoveAllCar3 As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveCar3 As System.Windows.Forms.Button
    Friend WithEvents ButtonAddCar3 As System.Windows.Forms.Button
    Friend WithEvents LabelDescriptionCar3 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSecondaryCar3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSecondaryCar3 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPrimaryCar3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPrimaryCar3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColorSetsCar3 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelColorSetsCar3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxNameCar3 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelNameCar3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCar4 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxTertiaryCar4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTertiaryCar4 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSpecularCar4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSpecularCar4 As System.Windows.Forms.Label
    Friend WithEvents ButtonRemoveAllCar4 As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveCar4 As System.Windows.Forms.Button
    Friend WithEvents ButtonAddCar4 As System.Windows.Forms.Button
    Friend WithEvents LabelDescriptionCar4 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSecondaryCar4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSecondaryCar4 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxPrimaryCar4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPrimaryCar4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColorSetsCar4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelColorSetsCar4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxNameCar4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelNameCar4 As System.Windows.Forms.Label

End Class
