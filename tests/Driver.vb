Imports System.Reflection

' Every test runs the whole program, and Application.OpenForms is shared: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: starts the program as My.MyApplication does, on a thread of its own, and
''' answers its modal dialogs from a timer while they show.
''' </summary>
Module Driver

    ''' <summary>
    ''' The dialogs answered so far: a MessageBox by its message, any other form by its title.
    ''' </summary>
    Public lstDialogs As New List(Of String)

    ''' <summary>
    ''' Runs the program, calls body with its shown main form, then closes it if still open.
    ''' </summary>
    Public Sub RunProgram(body As Action(Of FormMain))

        Dim exFailure As Exception = Nothing
        lstDialogs.Clear()

        Dim thrProgram As New Threading.Thread(
            Sub()
                Dim tmrStart As New Timer With {.Interval = 100}
                AddHandler tmrStart.Tick,
                    Sub()
                        tmrStart.Stop()
                        Dim frmMain As FormMain = CarcolsEditor_GTAIV.My.Forms.FormMain
                        Try
                            body(frmMain)
                        Catch ex As Exception
                            exFailure = ex
                        End Try
                        If Not frmMain.IsDisposed Then frmMain.Close()
                    End Sub
                tmrStart.Start()
                Try
                    CarcolsEditor_GTAIV.My.Application.Run(New String() {})
                Catch ex As Exception
                    exFailure = ex
                End Try
            End Sub)

        thrProgram.IsBackground = True
        thrProgram.SetApartmentState(Threading.ApartmentState.STA)
        thrProgram.Start()
        Assert.True(thrProgram.Join(TimeSpan.FromSeconds(60)), "The program did not finish: a dialog was left unanswered.")
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.ToString())

    End Sub

    ''' <summary>
    ''' Answers the dialogs that open next, one step each, in order. A step returns False while
    ''' its dialog is not the one showing.
    ''' </summary>
    Public Sub Answer(ParamArray aryStep() As Func(Of Form, Boolean))

        Dim queSteps As New Queue(Of Func(Of Form, Boolean))(aryStep)
        Dim lstAnswered As New List(Of Form)
        Dim tmrAnswer As New Timer With {.Interval = 100}

        AddHandler tmrAnswer.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf frm Is FormMain OrElse lstAnswered.Contains(frm) OrElse Not frm.Visible Then Continue For
                    Dim fldText As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim strSeen As String = If(fldText Is Nothing, frm.Text, CStr(fldText.GetValue(frm)))
                    If queSteps.Peek()(frm) Then
                        lstAnswered.Add(frm)
                        lstDialogs.Add(strSeen)
                        queSteps.Dequeue()
                        If queSteps.Count = 0 Then tmrAnswer.Stop()
                        Exit For
                    End If
                Next
            End Sub
        tmrAnswer.Start()

    End Sub

    ''' <summary>
    ''' A step that presses the button of this text on whatever dialog shows.
    ''' </summary>
    Public Function Press(strButton As String) As Func(Of Form, Boolean)

        Return Function(frm) PressIn(frm, strButton)

    End Function

    Private Function PressIn(ctlParent As Control, strButton As String) As Boolean

        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strButton Then
                DirectCast(ctl, Button).PerformClick()
                Return True
            End If
            If PressIn(ctl, strButton) Then Return True
        Next
        Return False

    End Function

    ''' <summary>
    ''' A step for the Open or Save file dialog: types the path as the file name and presses the
    ''' dialog's Open or Save button.
    ''' </summary>
    Public Function ChooseFile(strPath As String) As Func(Of Form, Boolean)

        Return Function(frm)
                   Dim lblName As Control = frm.Controls.Cast(Of Control).FirstOrDefault(Function(ctl) ctl.Text = "File name:")
                   If lblName Is Nothing Then Return False
                   frm.Controls.OfType(Of ComboBox).First(Function(cbo) Math.Abs(cbo.Top - lblName.Top) < 10).Text = strPath
                   Return PressIn(frm, "Open") OrElse PressIn(frm, "Save")
               End Function

    End Function

    ''' <summary>
    ''' A step for the colour dialog: chooses this colour and presses OK.
    ''' </summary>
    Public Function ChooseColor(dlgColor As ColorDialog, clrChosen As Color) As Func(Of Form, Boolean)

        Return Function(frm)
                   If frm.Text <> "Color" Then Return False
                   dlgColor.Color = clrChosen
                   Return PressIn(frm, "OK")
               End Function

    End Function

    ''' <summary>
    ''' Clicks or hovers a PictureBox, which has no PerformClick, through its protected OnClick
    ''' or OnMouseHover.
    ''' </summary>
    Public Sub Raise(picBox As PictureBox, strEvent As String)

        GetType(Control).GetMethod(strEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picBox, New Object() {EventArgs.Empty})

    End Sub

    ''' <summary>
    ''' File > Open on this path, through the real file dialog.
    ''' </summary>
    Public Sub OpenFile(frm As FormMain, strPath As String)

        Answer(ChooseFile(strPath))
        frm.OpenToolStripMenuItem.PerformClick()

    End Sub

    ''' <summary>
    ''' The lines of a carcols.dat that carry data: no blank or '#' lines, and no black rows
    ''' "0,0,0,-, black", which Save writes for every unused palette entry.
    ''' </summary>
    Public Function DataLines(strPath As String) As String()

        Return IO.File.ReadAllLines(strPath).Where(Function(strLine) strLine <> "" AndAlso Not strLine.StartsWith("#") AndAlso Not Text.RegularExpressions.Regex.IsMatch(strLine, "^0,0,0,-, black\t+# \d+ black$")).ToArray()

    End Function

    ''' <summary>
    ''' Copies tests/data/carcols.dat into a new folder and returns the copy's path.
    ''' </summary>
    Public Function CopyData() As String

        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(strFolder)
        Dim strPath As String = IO.Path.Combine(strFolder, "carcols.dat")
        IO.File.Copy(DataFile, strPath)
        Return strPath

    End Function

    ''' <summary>
    ''' The original tests/data/carcols.dat, beside the test assembly.
    ''' </summary>
    Public ReadOnly Property DataFile As String
        Get
            Return IO.Path.Combine(AppContext.BaseDirectory, "data", "carcols.dat")
        End Get
    End Property

End Module
