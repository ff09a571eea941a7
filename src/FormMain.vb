' Edits a text colour file of three sections: col, up to 255 rows of R, G, B, a prefix word, a
' radio word and a name; car3, rows of a car name plus groups of three table indices; and car4,
' with groups of four. Opening the file fills strColors, the 255 swatches built at load, lstCar3
' and lstCar4. The name combo boxes list a car's sets, the set combo boxes load one set into
' strCar3 or strCar4 and their swatches, and the buttons add or remove index groups. Save and
' SaveAs write everything back in the layout the reader parses; booFileOpen gates edits and saves,
' and booFileEdited marks unsaved changes.
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Gta IV - Carcols Editor
''' </summary>
''' <version>1.2</version>
Public Class FormMain

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           Start - VARIABLES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    Public picColors(254) As PictureBox
    ''' <summary>
    ''' One entry per colour-table row, 255 in all (indices 0 to 254), and entry n belongs to swatch
    ''' picColors(n). The car handlers look colours up here by the index strings stored in lstCar3
    ''' and lstCar4. A row's position in the col section is therefore its identity: it is the number
    ''' the car rows point at.
    ''' </summary>
    Private strColors(254) As Colors
    ''' <summary>
    ''' Working copy of the three colours on the car3 swatches: primary, secondary and specular, in
    ''' that order. ButtonAddCar3 reads only the Number field, in the form '# n', from each entry to
    ''' build the new set. The other fields feed the combo item text and the swatch Tags.
    ''' </summary>
    Private strCar3(2) As Colors
    ''' <summary>
    ''' Working copy of the four colours on the car4 swatches, in the order primary, secondary,
    ''' specular and tertiary. ButtonAddCar4 reads only the '# n' Number of each entry.
    ''' </summary>
    Private strCar4(3) As Colors
    ''' <summary>
    ''' One String() per car3 row. Element 0 is the car name, and the elements after it are index
    ''' strings in groups of three, so 'admiral, 0,0,0, 1,1,1,' is held as the name and six indices.
    ''' The list keeps the order of ComboBoxNameCar3, so the combo's SelectedIndex picks the
    ''' matching row.
    ''' </summary>
    Private lstCar3 As List(Of String())
    ''' <summary>
    ''' One String() per car4 row: the car name, then index strings in groups of four. It is kept in
    ''' the same order as ComboBoxNameCar4.
    ''' </summary>
    Private lstCar4 As List(Of String())
    ''' <summary>
    ''' Raised only after the user picks a file to open, and dropped by InitializeForm. While it is
    ''' False, clicks, hovers, adds, removes and saves do nothing, so a fresh form cannot be written
    ''' out.
    ''' </summary>
    Private booFileOpen As Boolean
    ''' <summary>
    ''' Set by each change to the table or a car row. Only the last step of a completed Save or
    ''' SaveAs clears it, and the exit menu reads it to decide whether to ask about saving.
    ''' </summary>
    Private booFileEdited As Boolean
    ''' <summary>
    ''' Index of the swatch being edited. PictureBox_Click reads it from the clicked swatch's Tag;
    ''' the car swatch handlers copy it from FormColorPicker's field of the same name.
    ''' </summary>
    Public intPictureBoxNumber As Integer
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           End - VARIABLES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           Start - MISC SUBROUTINES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Create and position picture boxes
        Dim i As Integer = 0
        ' Pos1 is the x and Pos2 the y of the next swatch inside GroupBoxColors. Columns run from
        ' x 8 to 368 in steps of 24, which gives 16 per row, and rows run from y 16 to 376, which
        ' gives 16 rows. The last row stops at x 344, so 15 × 16 + 15 = 255 swatches are made,
        ' exactly filling picColors(0) to picColors(254).
        Dim Pos1 As Integer = 0
        Dim Pos2 As Integer = 0
        Pos2 = 16

        Do
            Pos1 = 8

            Do
                ' The running index i goes into each swatch's Name and Tag. Tags carry the number
                ' after '#', which PictureBox_Click reads back to find the matching strColors
                ' entry.
                picColors(i) = New PictureBox()
                With picColors(i)
                    .BackColor = Color.Black
                    .BorderStyle = BorderStyle.FixedSingle
                    .Location = New Point(Pos1, Pos2)
                    .Name = "PictureBoxColors" & i
                    .Size = New Size(24, 24)
                    .Tag = "0,0,0, # " & i & ", black, black"

                End With

                ' The same two handlers serve all 255 swatches. They tell swatches apart only
                ' through the sender and its Tag text.
                AddHandler picColors(i).Click, AddressOf PictureBox_Click
                AddHandler picColors(i).MouseHover, AddressOf PictureBox_MouseHover

                GroupBoxColors.Controls.Add(picColors(i))
                i += 1

                ' Exit Do leaves only the inner loop. The outer loop then moves Pos2 to 400, past
                ' 376, and ends as well. Without this test a 256th swatch would be assigned to
                ' picColors(255), which lies past the array's upper bound.
                If Pos2 = 376 And Pos1 = 344 Then

                    Exit Do

                End If

                Pos1 += 24

            Loop Until Pos1 > 368

            Pos2 += 24

        Loop Until Pos2 > 376

        ' InitializeForm must run after the swatches exist, because it sets the BackColor and Tag
        ' of every picColors entry and would fail on empty slots.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Starts a new empty file
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click

        InitializeForm()

    End Sub

    ''' <summary>
    ''' Opens the carcols.dat
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click

        Dim strFileChecker As FileInfo

        If OpenFileDialogMain.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' InitializeForm clears the previous file's table, car rows and combo boxes, and it
            ' sets booFileOpen to False. The flag is therefore raised only after that reset.
            InitializeForm()
            booFileOpen = True

            ' The file is read forward once, line by line. FileShare.Read lets other programs read
            ' it while it is open here.
            Dim FileStreamIn As New FileStream(OpenFileDialogMain.FileName, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim FileReadStreamIn As New StreamReader(FileStreamIn)
            Dim strRead As String = ""
            Dim intCounter As Integer = 0
            Dim intArrayCounter As Integer = 0
            Dim regex As Regex
            Dim tmpStr() As String
            Dim tmpStr2() As String
            Dim tmpLst As ArrayList
            Dim intArrayCount As Integer = 0
            Dim intSplitCounter As Integer = 0
            Dim regex1 As Regex
            Dim tmpStr3() As String
            Dim tmpStr4() As String
            Dim tmpLst1 As ArrayList
            Dim intArrayCount1 As Integer = 0
            Dim intSplitCounter1 As Integer = 0
            Dim regex2 As Regex
            Dim tmpStr5() As String
            Dim tmpStr6() As String
            Dim i As Integer = 0

            ' The outer loop exits through the Exit Do after the car4 section's "end" line, or at
            ' the end of the file, where ReadLine returns Nothing and each section ends too. Lines
            ' outside the three sections are read and ignored.
            Do

                strRead = FileReadStreamIn.ReadLine()

                ' Section headers must match exactly, in lower case with nothing else on the line.
                ' A Nothing line compares equal to the empty string here, so it matches no header,
                ' and the loop condition handles the end of the file.
                If strRead = "col" Then

                    ' intCounter is both the row being filled and that colour's index. Rows are
                    ' numbered by their order in the file, whatever number is written in each
                    ' row's trailing comment.
                    intCounter = 0

                    'Converts .DAT to strColors() array
                    Do

                        strRead = FileReadStreamIn.ReadLine()

                        If strRead = "end" Or strRead Is Nothing Then

                            Exit Do

                        ElseIf strRead = "" Then

                        ElseIf strRead.Substring(0, 1) = "#" Then

                        Else

                            ' A row such as '0,0,0,-, black<tabs># 0 black' splits at commas into
                            ' R, G and B, the prefix, and a fifth field. The fifth field holds the
                            ' radio word, the tabs, the '#', the index and the name.
                            regex = New Regex("[,]")
                            tmpStr = regex.Split(strRead)

                            ' The col section must hold at most 255 data rows, one per strColors
                            ' entry. Each R, G and B must convert with CInt, through the Colors
                            ' setters, to a value from 0 to 255, or Color.FromArgb below throws.
                            strColors(intCounter).R = tmpStr(0)
                            strColors(intCounter).G = tmpStr(1)
                            strColors(intCounter).B = tmpStr(2)
                            strColors(intCounter).Prefix = tmpStr(3)
                            ' Radio is the text before the first '#' with tabs and spaces removed. A
                            ' row without '#' makes IndexOf return -1, and Substring throws.
                            strColors(intCounter).Radio = Trim(CleanString(tmpStr(4).Substring(0, tmpStr(4).IndexOf("#"))))
                            ' Number is rebuilt from the row's position in the '# n' form. Tags,
                            ' set combo items and the written file all use this form.
                            strColors(intCounter).Number = "# " & intCounter

                            intArrayCounter = 0
                            ' The scan runs backwards to the last '#' in the fifth field. The name
                            ' follows '#', a space and the index, so the skip is 3, 4 or 5
                            ' characters for one-, two- or three-digit row numbers. For row 7, '
                            ' black<tabs># 7 black' skips '# 7' and trims to 'black'; for row 42
                            ' it skips '# 42'.
                            intArrayCounter = tmpStr(4).Length - 1

                            Do Until intArrayCounter = -1

                                If tmpStr(4).Substring(intArrayCounter, 1) = "#" Then

                                    If intCounter < 10 Then

                                        strColors(intCounter).Color = Trim(CleanString(tmpStr(4).Substring(intArrayCounter + 3, tmpStr(4).Length - intArrayCounter - 3)))

                                    ElseIf intCounter > 9 And intCounter < 100 Then

                                        strColors(intCounter).Color = Trim(CleanString(tmpStr(4).Substring(intArrayCounter + 4, tmpStr(4).Length - intArrayCounter - 4)))

                                    ElseIf intCounter > 99 Then

                                        strColors(intCounter).Color = Trim(CleanString(tmpStr(4).Substring(intArrayCounter + 5, tmpStr(4).Length - intArrayCounter - 5)))

                                    End If

                                    Exit Do

                                End If

                                intArrayCounter -= 1

                            Loop

                            ' The swatch takes the row's colour. Its Tag joins seven values with
                            ' commas: R, G, B, prefix, radio, '# n' and name. Hover shows this
                            ' text, and PictureBox_Click parses the number back out of it.
                            picColors(intCounter).BackColor = Color.FromArgb(strColors(intCounter).R, strColors(intCounter).G, strColors(intCounter).B)
                            picColors(intCounter).Tag = strColors(intCounter).R & "," & strColors(intCounter).G & "," & strColors(intCounter).B & ", " & strColors(intCounter).Prefix & ", " & strColors(intCounter).Radio & ", " & strColors(intCounter).Number & ", " & strColors(intCounter).Color
                            intCounter += 1

                        End If

                    Loop

                End If

                If strRead = "car3" Then

                    Do

                        strRead = FileReadStreamIn.ReadLine()

                        If strRead = "end" Or strRead Is Nothing Then

                            Exit Do

                        ElseIf strRead = "" Then

                        ElseIf strRead.Substring(0, 1) = "#" Then

                        Else

                            ' Each row is split at commas, and every field then loses its tabs and
                            ' outer spaces. The closing comma of a row leaves an empty last field.
                            regex1 = New Regex("[,]")
                            tmpStr3 = regex1.Split(strRead)

                            intSplitCounter = 0
                            For intSplitCounter = 0 To tmpStr3.Length - 1
                                tmpStr3(intSplitCounter) = Trim(CleanString(tmpStr3(intSplitCounter)))
                            Next

                            ' tmpLst stays empty unless a field still holds a space after
                            ' trimming. That happens when the name and the first index are
                            ' separated only by whitespace.
                            tmpLst = New ArrayList

                            intSplitCounter1 = 0
                            For intSplitCounter = 0 To tmpStr3.Length - 1

                                For intSplitCounter1 = 0 To tmpStr3(intSplitCounter).Length - 1

                                    ' A field with an inner space, such as "admiral 1", is split
                                    ' at runs of spaces and only its first two parts are kept. The
                                    ' rebuild runs once, at the first space found.
                                    If tmpStr3(intSplitCounter).Substring(intSplitCounter1, 1) = " " Then

                                        ' For 'admiral 0,0,0,' the fields are 'admiral 0', '0',
                                        ' '0' and ''. The first one splits into 'admiral' and '0',
                                        ' so tmpLst becomes admiral, 0, 0, 0 and the empty field.
                                        regex2 = New Regex("[ ]+")
                                        tmpStr4 = regex2.Split(tmpStr3(intSplitCounter))

                                        intArrayCount = 0

                                        For intArrayCount = 0 To intSplitCounter - 1

                                            tmpLst.Add(tmpStr3(intArrayCount))

                                        Next

                                        tmpLst.Add(tmpStr4(0))
                                        tmpLst.Add(tmpStr4(1))

                                        For intArrayCount = intSplitCounter + 1 To tmpStr3.Length - 1

                                            tmpLst.Add(tmpStr3(intArrayCount))

                                        Next

                                        Exit For

                                    End If

                                Next

                            Next

                            ' Count > 1 holds only after a rebuild, because a rebuild adds at
                            ' least two parts. Otherwise the trimmed split stands unchanged.
                            If tmpLst.Count > 1 Then

                                ReDim tmpStr3(tmpLst.Count - 1)

                                For intSplitCounter = 0 To tmpLst.Count - 1

                                    tmpStr3(intSplitCounter) = CStr(tmpLst(intSplitCounter))

                                Next

                            End If

                            ' Only one trailing empty field is dropped: the one left by the row's
                            ' closing comma. The stored array is then the name followed by index
                            ' strings, such as admiral, 0, 0, 0.
                            If tmpStr3(tmpStr3.Length - 1) = "" Then

                                Array.Resize(tmpStr3, tmpStr3.Length - 1)

                            End If

                            ' lstCar3 grows in file order. The names enter ComboBoxNameCar3 below
                            ' in the same order, which keeps combo index and list index in step.
                            lstCar3.Add(tmpStr3)

                        End If

                    Loop

                End If

                ' Like col and car3, this section skips blank lines and lines starting with '#'.
                If strRead = "car4" Then

                    Do

                        strRead = FileReadStreamIn.ReadLine()

                        If strRead = "end" Or strRead Is Nothing Then

                            Exit Do

                        ElseIf strRead = "" Then

                        ElseIf strRead.Substring(0, 1) = "#" Then

                        Else

                            ' Same cleanup and whitespace rebuild as the car3 branch, using its
                            ' own variables. A row here is a name followed by groups of four
                            ' indices.
                            regex1 = New Regex("[,]")
                            tmpStr5 = regex1.Split(strRead)

                            intSplitCounter = 0
                            For intSplitCounter = 0 To tmpStr5.Length - 1
                                tmpStr5(intSplitCounter) = Trim(CleanString(tmpStr5(intSplitCounter)))
                            Next

                            tmpLst1 = New ArrayList

                            intSplitCounter1 = 0
                            For intSplitCounter = 0 To tmpStr5.Length - 1

                                For intSplitCounter1 = 0 To tmpStr5(intSplitCounter).Length - 1

                                    If tmpStr5(intSplitCounter).Substring(intSplitCounter1, 1) = " " Then

                                        regex2 = New Regex("[ ]+")
                                        tmpStr6 = regex2.Split(tmpStr5(intSplitCounter))

                                        intArrayCount1 = 0

                                        For intArrayCount1 = 0 To intSplitCounter - 1

                                            tmpLst1.Add(tmpStr5(intArrayCount1))

                                        Next

                                        tmpLst1.Add(tmpStr6(0))
                                        tmpLst1.Add(tmpStr6(1))

                                        For intArrayCount1 = intSplitCounter + 1 To tmpStr5.Length - 1

                                            tmpLst1.Add(tmpStr5(intArrayCount1))

                                        Next

                                        Exit For

                                    End If

                                Next

                            Next

                            If tmpLst1.Count > 1 Then

                                ReDim tmpStr5(tmpLst1.Count - 1)

                                For intSplitCounter = 0 To tmpLst1.Count - 1

                                    tmpStr5(intSplitCounter) = CStr(tmpLst1(intSplitCounter))

                                Next

                            End If

                            If tmpStr5(tmpStr5.Length - 1) = "" Then

                                Array.Resize(tmpStr5, tmpStr5.Length - 1)

                            End If

                            lstCar4.Add(tmpStr5)

                        End If

                    Loop

                    Exit Do

                End If

            Loop Until strRead Is Nothing

            FileReadStreamIn.Close()
            FileStreamIn.Close()

            ' Only element 0, the car name, is shown. The combo's index later selects the same row
            ' of lstCar3.
            For i = 0 To lstCar3.Count - 1

                tmpStr2 = lstCar3(i).ToArray
                ComboBoxNameCar3.Items.Add(tmpStr2(0))

            Next

            ' Setting SelectedIndex raises SelectedIndexChanged, which fills the colour sets for
            ' the first car. A file without car3 entries leaves the panel empty.
            If ComboBoxNameCar3.Items.Count > 0 Then

                ComboBoxNameCar3.SelectedIndex = 0

            End If

            For i = 0 To lstCar4.Count - 1

                tmpStr2 = lstCar4(i).ToArray
                ComboBoxNameCar4.Items.Add(tmpStr2(0))

            Next

            ' As for car3, this fills the car4 colour sets through the change handler when there
            ' is a car4 entry.
            If ComboBoxNameCar4.Items.Count > 0 Then

                ComboBoxNameCar4.SelectedIndex = 0

            End If

            ' FileInfo gives the length of the file as it now stands on disk.
            strFileChecker = New IO.FileInfo(OpenFileDialogMain.FileName)

            ' The backup offer appears only when the opened file is exactly 24102 bytes long; any
            ' other size skips it. The copy goes into the same folder as 'carcols - BACKUP.dat',
            ' and the True argument overwrites an earlier backup.
            If strFileChecker.Length = 24102 Then

                Dim BackupMessageBox As DialogResult = MessageBox.Show("Would you like to make a backup to make a backup of carcols.dat?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If BackupMessageBox = Windows.Forms.DialogResult.Yes Then

                    Try

                        strFileChecker.CopyTo(strFileChecker.DirectoryName & "\carcols - BACKUP.dat", True)
                        MessageBox.Show("Backup saved to " & strFileChecker.DirectoryName & ".", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Catch ex As Exception

                        ' Exception.Message is always a String, so this case matches every
                        ' exception. Each failure is reported with its own message.
                        Select Case ex.Message.GetTypeCode

                            Case System.TypeCode.String

                                MessageBox.Show(ex.Message, "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        End Select

                    End Try

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the current set of colors
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click

        ' Does nothing until a file is open. Any exception from Save, such as failing to open the
        ' target for writing, is shown as a message, and booFileEdited stays set because Save
        ' clears it only as its last step.
        If booFileOpen Then

            Try

                'Attempt to save, exceptions thrown if file is in read-only mode.
                Call Save()

            Catch ex As Exception

                Select Case ex.Message.GetTypeCode

                    Case System.TypeCode.String

                        MessageBox.Show(ex.Message, "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Select

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Directs the user to the save page
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        ' Cancelling the save dialog inside SaveAs writes nothing and leaves both the file path
        ' and booFileEdited as they were.
        If booFileOpen Then

            Try

                'Attempt to save, exceptions thrown if file is in read-only mode.
                Call SaveAs()

            Catch ex As Exception

                Select Case ex.Message.GetTypeCode

                    Case System.TypeCode.String

                        MessageBox.Show(ex.Message, "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Select

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Exits the application
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        ' Cancel, or closing the prompt, leaves the program running. On Yes, a Save that fails
        ' shows its error and leaves the program running with the edits.
        If booFileOpen Then

            If booFileEdited Then

                Dim SaveMessageBox As DialogResult = MessageBox.Show("Do you want to save any changes?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                If SaveMessageBox = Windows.Forms.DialogResult.Yes Then

                    'Save
                    SaveToolStripMenuItem_Click(sender, e)

                    ' A Save that completed has cleared booFileEdited, so reading the flag here
                    ' shows whether the write succeeded. The click handler above reports errors
                    ' instead of rethrowing them.
                    If Not booFileEdited Then

                        Application.Exit()

                    End If

                ElseIf SaveMessageBox = Windows.Forms.DialogResult.No Then

                    'Do not save
                    Application.Exit()

                End If

            Else

                Application.Exit()

            End If

        Else

            Application.Exit()

        End If

    End Sub

    ''' <summary>
    ''' Allows the user to make the form size smaller in comparison to the monitor size
    ''' </summary>
    Private Sub StatusBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusBarToolStripMenuItem.Click

        ' Checked shows the status strip and makes the form 24 pixels taller, 600 instead of 576,
        ' to make room for it. Unchecked hides the strip and shrinks the form back.
        If StatusBarToolStripMenuItem.Checked = True Then

            Me.Size = New Size(1024, 600)
            StatusStripMain.Show()

        Else

            Me.Size = New Size(1024, 576)
            StatusStripMain.Hide()

        End If

    End Sub

    ''' <summary>
    ''' About page
    ''' </summary>
    Private Sub AboutCarcolsEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutCarcolsEditorToolStripMenuItem.Click

        ' The about box is shown modally, so this handler waits until the box is dismissed.
        Dim frmAbout As New FormAbout()

        If frmAbout.ShowDialog() = Windows.Forms.DialogResult.OK Then

            frmAbout.Close()

        End If

    End Sub

    ''' <summary>
    ''' Picture box events for the color picker
    ''' </summary>
    Private Sub PictureBox_Click(sender As Object, e As EventArgs)

        If booFileOpen Then

            ' The index is read back from the Tag. For '10,20,30, -, black, # 12, dark blue', the
            ' backward scan stops at '#'. LastIndexOfAny then finds the last comma or space, here
            ' the space before 'blue', so the substring starting two past '#' is '12, dark'. The
            ' text before its first comma gives 12.
            Dim strTagDescription As String = CStr(DirectCast(sender, PictureBox).Tag)
            Dim aryTagDescription() As Char = strTagDescription.ToArray
            Dim intNumberPosition As Integer = 0

            intNumberPosition = aryTagDescription.Length - 1

            Do Until intNumberPosition = -1

                If CStr(aryTagDescription(intNumberPosition)) = "#" Then

                    Dim strPictureBoxNumber As String = strTagDescription.Substring(intNumberPosition + 2, strTagDescription.LastIndexOfAny(", ") - intNumberPosition - 2)
                    intPictureBoxNumber = strPictureBoxNumber.Substring(0, strPictureBoxNumber.IndexOf(","))

                    Exit Do

                End If

                intNumberPosition -= 1

            Loop

            'Set the ColorDialogMain to the current color box in the images array
            ColorDialogMain.Color = Color.FromArgb(strColors(intPictureBoxNumber).R, strColors(intPictureBoxNumber).G, strColors(intPictureBoxNumber).B)

            'Show the color picker and change the color if the user clicks ok
            If ColorDialogMain.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Change the selected pic box to the new color
                picColors(intPictureBoxNumber).BackColor = ColorDialogMain.Color

                'Load the color details form
                Dim frmColorDetails As New FormColorDetails

                'If the user confirms changes onto the form then save the changes
                If frmColorDetails.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    'Save the changes
                    picColors(intPictureBoxNumber).Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & frmColorDetails.ComboBoxRadioPrefix.Text & ", " & frmColorDetails.ComboBoxRadioColor.Text & ", # " & intPictureBoxNumber & ", " & frmColorDetails.TextBoxColorName.Text
                    ' The swatch's BackColor has already changed, but strColors and the Tag change
                    ' only if the details form also returns OK. A cancelled details form puts the
                    ' stored colour back on the swatch.
                    strColors(intPictureBoxNumber).R = ColorDialogMain.Color.R
                    strColors(intPictureBoxNumber).G = ColorDialogMain.Color.G
                    strColors(intPictureBoxNumber).B = ColorDialogMain.Color.B
                    ' The new name and audio words are stored exactly as typed in
                    ' FormColorDetails, and Save writes them into the col row unchanged. The set
                    ' combo items are parsed by comma position, so names are expected to contain
                    ' no commas.
                    strColors(intPictureBoxNumber).Prefix = frmColorDetails.ComboBoxRadioPrefix.Text
                    strColors(intPictureBoxNumber).Number = "# " & intPictureBoxNumber
                    strColors(intPictureBoxNumber).Color = frmColorDetails.TextBoxColorName.Text
                    strColors(intPictureBoxNumber).Radio = frmColorDetails.ComboBoxRadioColor.Text
                    ' Only a confirmed details form reaches this line. Marking the data as edited
                    ' is what makes the exit menu ask about saving.
                    booFileEdited = True

                Else

                    picColors(intPictureBoxNumber).BackColor = Color.FromArgb(strColors(intPictureBoxNumber).R, strColors(intPictureBoxNumber).G, strColors(intPictureBoxNumber).B)

                End If


            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the details of the color when a user hovers over a picture box
    ''' </summary>
    Private Sub PictureBox_MouseHover(sender As Object, e As EventArgs)

        If booFileOpen Then

            ' Shows the swatch's Tag, the seven comma-separated values, as it stands.
            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub


    ''' <summary>
    ''' Save
    ''' </summary>
    Public Sub Save()

        If booFileOpen Then

            ' The target is the file that was opened, or the path last chosen with Save As.
            ' FileMode.Create truncates whatever is there.
            Dim FileStreamOverWrite As New FileStream(OpenFileDialogMain.FileName, FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim FileReadStreamOverWrite As New StreamWriter(FileStreamOverWrite)
            Dim i As Integer = 0

            ' The output order is header comments, col rows, end, car3 rows, end, car4 rows, end.
            ' These are the section names and end markers the reader in
            ' OpenToolStripMenuItem_Click looks for, and it ignores the comment lines between
            ' sections.
            FileReadStreamOverWrite.WriteLine("# Written by Carcols Editor v1.2 - GTAIV (http://www.gtagarage.com)")
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("# This file contains all the info about the car colours. There are two")
            FileReadStreamOverWrite.WriteLine("# sections, col which contains the colour table and car which contains")
            FileReadStreamOverWrite.WriteLine("# the possible indices into the colour table for each car.")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("# Press START on controller to reload this file while the game is running.")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#" & vbTab & "now in colour order")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("# flip colours to be only used on special cars...")
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("# the fields after RGB in the colour table are for the police scanner audio - prefix,colour")
            FileReadStreamOverWrite.WriteLine("# prefix can be one of -, bright, light, dark.  Please use '-' (without the quotes) for a colour that is neither light nor dark")
            FileReadStreamOverWrite.WriteLine("# colour can be one of: ")
            FileReadStreamOverWrite.WriteLine("# Black, blue, brown, beige, graphite, green, grey, orange, pink, red, silver, white, yellow, GrottiRed, DewbaucheGreen")
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("col")

            'Write the color data to the file
            For i = 0 To strColors.Length - 1

                ' ColorString1 is the row up to the radio word; '0,0,0,-, black' has 14
                ' characters. Under 16 characters it gets four tabs, 16 to 23 gets three, and 24
                ' or more gets two, so the '# n name' part starts near the same column. All 255
                ' entries are written, including defaults that no loaded row replaced.
                Dim ColorString1 As String = strColors(i).R & "," & strColors(i).G & "," & strColors(i).B & "," & strColors(i).Prefix & ", " & strColors(i).Radio

                If ColorString1.Length < 16 Then

                    FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                ElseIf ColorString1.Length > 15 And ColorString1.Length < 24 Then

                    FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                ElseIf ColorString1.Length > 23 Then

                    FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                End If

            Next

            'Car3 Stream
            FileReadStreamOverWrite.WriteLine("end")
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("# car3 section:")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("# 2 body colors + color of 2nd specular")
            FileReadStreamOverWrite.WriteLine("#")
            FileReadStreamOverWrite.WriteLine("car3")

            Dim k As Integer = 0

            ' Each row becomes one line: the name plus ', ' padded with tabs (under 8 characters
            ' three tabs, 8 to 15 two, 16 to 23 one, longer none), then the indices three at a
            ' time. For admiral, 0, 0, 0, 1, 1, 1 the line is 'admiral, ' plus two tabs plus
            ' '0,0,0, 1,1,1,'.
            For i = 0 To lstCar3.Count - 1

                Dim strStringProcess1 As String() = lstCar3(i).ToArray

                If strStringProcess1.Length > 1 Then

                    Dim strName As String = strStringProcess1(0) & ", "

                    If strName.Length < 8 Then

                        FileReadStreamOverWrite.Write(strName & vbTab & vbTab & vbTab)

                    ElseIf strName.Length > 7 And strName.Length < 16 Then

                        FileReadStreamOverWrite.Write(strName & vbTab & vbTab)

                    ElseIf strName.Length > 15 And strName.Length < 24 Then

                        FileReadStreamOverWrite.Write(strName & vbTab)

                    ElseIf strName.Length > 23 Then

                        FileReadStreamOverWrite.Write(strName)

                    End If

                    ' k moves two inside the body and one more at Next, so it lands on the first
                    ' index of each group. The line ends with ',' after the group that reaches the
                    ' last element. The entries after the name must come in whole groups of three,
                    ' or k + 2 runs past the end. Entries equal to a single space are passed over.
                    For k = 1 To strStringProcess1.Length - 1

                        If strStringProcess1(k) <> " " Then

                            FileReadStreamOverWrite.Write(Trim(strStringProcess1(k)) & "," & Trim(strStringProcess1(k + 1)) & "," & Trim(strStringProcess1(k + 2)))
                            k += 2

                            If k <> strStringProcess1.Length - 1 Then

                                FileReadStreamOverWrite.Write(", ")

                            Else

                                FileReadStreamOverWrite.WriteLine(",")

                            End If

                        End If

                    Next

                Else

                    ' A car with no sets is written as its name and ', ' alone. The reader splits
                    ' that into the name and one empty field, and then drops the empty field.
                    FileReadStreamOverWrite.WriteLine(strStringProcess1(0) & ", ")

                End If

            Next

            ' Blank lines sit between the last car3 row and its end. The reader skips them inside
            ' a section.
            FileReadStreamOverWrite.WriteLine("")
            FileReadStreamOverWrite.WriteLine("")

            'Car4 Stream
            FileReadStreamOverWrite.WriteLine("end")
            FileReadStreamOverWrite.WriteLine("")
            ' No comment lines are written between car4 and its end.
            FileReadStreamOverWrite.WriteLine("car4")

            ' Same layout as car3 but with groups of four: k moves three in the body and one at
            ' Next, so the entries after the name must come in whole groups of four.
            For i = 0 To lstCar4.Count - 1

                Dim strStringProcess2 As String() = lstCar4(i).ToArray

                If strStringProcess2.Length > 1 Then

                    Dim strName As String = strStringProcess2(0) & ", "

                    If strName.Length < 8 Then

                        FileReadStreamOverWrite.Write(strName & vbTab & vbTab & vbTab)

                    ElseIf strName.Length > 7 And strName.Length < 16 Then

                        FileReadStreamOverWrite.Write(strName & vbTab & vbTab)

                    ElseIf strName.Length > 15 And strName.Length < 24 Then

                        FileReadStreamOverWrite.Write(strName & vbTab)

                    ElseIf strName.Length > 23 Then

                        FileReadStreamOverWrite.Write(strName)

                    End If

                    For k = 1 To strStringProcess2.Length - 1

                        If strStringProcess2(k) <> " " Then

                            FileReadStreamOverWrite.Write(Trim(strStringProcess2(k)) & "," & Trim(strStringProcess2(k + 1)) & "," & Trim(strStringProcess2(k + 2)) & "," & Trim(strStringProcess2(k + 3)))
                            k += 3

                            If k <> strStringProcess2.Length - 1 Then

                                FileReadStreamOverWrite.Write(", ")

                            Else

                                FileReadStreamOverWrite.WriteLine(",")

                            End If

                        End If

                    Next

                Else

                    FileReadStreamOverWrite.WriteLine(strStringProcess2(0) & ", ")

                End If

            Next

            ' The final end has no line break, and ReadLine still returns it as the last line.
            ' Closing the writer flushes it, and booFileEdited is cleared only after everything
            ' has been written.
            FileReadStreamOverWrite.Write("end")
            FileReadStreamOverWrite.Close()
            FileStreamOverWrite.Close()
            booFileEdited = False

        End If

    End Sub

    ''' <summary>
    ''' Save As
    ''' </summary>
    Private Sub SaveAs()

        If booFileOpen Then

            ' The dialog starts on the desktop with the name carcols.dat, wherever the open file
            ' came from.
            SaveFileDialogMain.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            SaveFileDialogMain.FileName = "carcols.dat"

            If SaveFileDialogMain.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The text written below matches Save line for line. A change to the format has to
                ' be made in both places, or files written by the two will differ.
                Dim FileStreamOverWrite As New FileStream(SaveFileDialogMain.FileName, FileMode.Create, FileAccess.Write, FileShare.Read)
                Dim FileReadStreamOverWrite As New StreamWriter(FileStreamOverWrite)
                Dim i As Integer = 0

                FileReadStreamOverWrite.WriteLine("# Written by Carcols Editor v1.2 - GTAIV (http://www.gtagarage.com)")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("# This file contains all the info about the car colours. There are two")
                FileReadStreamOverWrite.WriteLine("# sections, col which contains the colour table and car which contains")
                FileReadStreamOverWrite.WriteLine("# the possible indices into the colour table for each car.")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("# Press START on controller to reload this file while the game is running.")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#" & vbTab & "now in colour order")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("# flip colours to be only used on special cars...")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("# the fields after RGB in the colour table are for the police scanner audio - prefix,colour")
                FileReadStreamOverWrite.WriteLine("# prefix can be one of -, bright, light, dark.  Please use '-' (without the quotes) for a colour that is neither light nor dark")
                FileReadStreamOverWrite.WriteLine("# colour can be one of: ")
                FileReadStreamOverWrite.WriteLine("# Black, blue, brown, beige, graphite, green, grey, orange, pink, red, silver, white, yellow, GrottiRed, DewbaucheGreen")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("col")

                'Write the color data to the file
                For i = 0 To strColors.Length - 1

                    Dim ColorString1 As String = strColors(i).R & "," & strColors(i).G & "," & strColors(i).B & "," & strColors(i).Prefix & ", " & strColors(i).Radio

                    If ColorString1.Length < 16 Then

                        FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                    ElseIf ColorString1.Length > 15 And ColorString1.Length < 24 Then

                        FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                    ElseIf ColorString1.Length > 23 Then

                        FileReadStreamOverWrite.WriteLine(ColorString1 & vbTab & vbTab & strColors(i).Number & " " & strColors(i).Color)

                    End If

                Next

                FileReadStreamOverWrite.WriteLine("end")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("# car3 section:")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("# 2 body colors + color of 2nd specular")
                FileReadStreamOverWrite.WriteLine("#")
                FileReadStreamOverWrite.WriteLine("car3")

                Dim k As Integer = 0

                For i = 0 To lstCar3.Count - 1

                    Dim strStringProcess1 As String() = lstCar3(i).ToArray

                    If strStringProcess1.Length > 1 Then

                        Dim strName As String = strStringProcess1(0) & ", "

                        If strName.Length < 8 Then

                            FileReadStreamOverWrite.Write(strName & vbTab & vbTab & vbTab)

                        ElseIf strName.Length > 7 And strName.Length < 16 Then

                            FileReadStreamOverWrite.Write(strName & vbTab & vbTab)

                        ElseIf strName.Length > 15 And strName.Length < 24 Then

                            FileReadStreamOverWrite.Write(strName & vbTab)

                        ElseIf strName.Length > 23 Then

                            FileReadStreamOverWrite.Write(strName)

                        End If

                        For k = 1 To strStringProcess1.Length - 1

                            If strStringProcess1(k) <> " " Then

                                FileReadStreamOverWrite.Write(Trim(strStringProcess1(k)) & "," & Trim(strStringProcess1(k + 1)) & "," & Trim(strStringProcess1(k + 2)))
                                k += 2

                                If k <> strStringProcess1.Length - 1 Then

                                    FileReadStreamOverWrite.Write(", ")

                                Else

                                    FileReadStreamOverWrite.WriteLine(",")

                                End If

                            End If

                        Next

                    Else

                        FileReadStreamOverWrite.WriteLine(strStringProcess1(0) & ", ")

                    End If

                Next

                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("end")
                FileReadStreamOverWrite.WriteLine("")
                FileReadStreamOverWrite.WriteLine("car4")

                For i = 0 To lstCar4.Count - 1

                    Dim strStringProcess2 As String() = lstCar4(i).ToArray

                    If strStringProcess2.Length > 1 Then

                        Dim strName As String = strStringProcess2(0) & ", "

                        If strName.Length < 8 Then

                            FileReadStreamOverWrite.Write(strName & vbTab & vbTab & vbTab)

                        ElseIf strName.Length > 7 And strName.Length < 16 Then

                            FileReadStreamOverWrite.Write(strName & vbTab & vbTab)

                        ElseIf strName.Length > 15 And strName.Length < 24 Then

                            FileReadStreamOverWrite.Write(strName & vbTab)

                        ElseIf strName.Length > 23 Then

                            FileReadStreamOverWrite.Write(strName)

                        End If

                        For k = 1 To strStringProcess2.Length - 1

                            If strStringProcess2(k) <> " " Then

                                FileReadStreamOverWrite.Write(Trim(strStringProcess2(k)) & "," & Trim(strStringProcess2(k + 1)) & "," & Trim(strStringProcess2(k + 2)) & "," & Trim(strStringProcess2(k + 3)))
                                k += 3

                                If k <> strStringProcess2.Length - 1 Then

                                    FileReadStreamOverWrite.Write(", ")

                                Else

                                    FileReadStreamOverWrite.WriteLine(",")

                                End If

                            End If

                        Next

                    Else

                        FileReadStreamOverWrite.WriteLine(strStringProcess2(0) & ", ")

                    End If

                Next

                FileReadStreamOverWrite.Write("end")
                FileReadStreamOverWrite.Close()
                FileStreamOverWrite.Close()
                OpenFileDialogMain.FileName = SaveFileDialogMain.FileName
                booFileEdited = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Cleans the vbtab from the string
    ''' </summary>
    Public Function CleanString(ByVal StringName As String) As String

        'Cleans the VbTab from the string
        CleanString = ""
        ' Only tab characters are removed; spaces stay, so callers pair this with Trim. A tab
        ' between two words joins them, so 'a<tab>b' becomes 'ab'.
        CleanString = StringName.Replace(vbTab, "")

        Return CleanString

    End Function

    ''' <summary>
    ''' Initializes the form with no pictures
    ''' </summary>
    Public Sub InitializeForm()

        'Initalize picture boxes
        Dim intCount As Integer = 0
        ' Every swatch and table entry goes back to black, with prefix '-', index '# n' and name
        ' black. The swatch Tag uses the same seven-field layout that PictureBox_Click parses. A
        ' file with fewer than 255 col rows leaves the remaining entries with these values.
        For intCount = 0 To picColors.Length - 1

            picColors(intCount).BackColor = Color.Black
            picColors(intCount).Tag = "0,0,0, -, black, # " & intCount & ", black,"
            strColors(intCount) = New Colors
            strColors(intCount).R = 0
            strColors(intCount).G = 0
            strColors(intCount).B = 0
            strColors(intCount).Prefix = "-"
            strColors(intCount).Radio = "black"
            strColors(intCount).Number = "# " & intCount
            strColors(intCount).Color = "black"

        Next

        ' The car working copies are reset to '# 0', so an Add before any set is chosen stores
        ' index 0 for every colour of the set.
        For intCount = 0 To strCar3.Length - 1

            strCar3(intCount) = New Colors
            strCar3(intCount).R = 0
            strCar3(intCount).G = 0
            strCar3(intCount).B = 0
            strCar3(intCount).Prefix = "-"
            strCar3(intCount).Radio = "black"
            strCar3(intCount).Number = "# 0"
            strCar3(intCount).Color = "black"

        Next

        For intCount = 0 To strCar4.Length - 1

            strCar4(intCount) = New Colors
            strCar4(intCount).R = 0
            strCar4(intCount).G = 0
            strCar4(intCount).B = 0
            strCar4(intCount).Prefix = "-"
            strCar4(intCount).Radio = "black"
            strCar4(intCount).Number = "# 0"
            strCar4(intCount).Color = "black"

        Next

        ' New lists replace the old ones, and both flags drop, so nothing can be edited or saved
        ' until a file is opened again.
        lstCar3 = New List(Of String())
        lstCar4 = New List(Of String())
        booFileOpen = False
        booFileEdited = False
        intPictureBoxNumber = 0

        ' After the combo boxes are cleared, no car is selected. The add buttons test for that
        ' before doing anything.
        ComboBoxNameCar3.Items.Clear()
        ComboBoxColorSetsCar3.Items.Clear()
        PictureBoxPrimaryCar3.BackColor = Color.Black
        PictureBoxPrimaryCar3.Tag = "0,0,0, -, black, # 0, black,"
        PictureBoxSecondaryCar3.BackColor = Color.Black
        PictureBoxSecondaryCar3.Tag = "0,0,0, -, black, # 0, black,"
        PictureBoxSpecularCar3.BackColor = Color.Black
        PictureBoxSpecularCar3.Tag = "0,0,0, -, black, # 0, black,"

        ComboBoxNameCar4.Items.Clear()
        ComboBoxColorSetsCar4.Items.Clear()
        PictureBoxPrimaryCar4.BackColor = Color.Black
        PictureBoxPrimaryCar4.Tag = "0,0,0, -, black, # 0, black,"
        PictureBoxSecondaryCar4.BackColor = Color.Black
        PictureBoxSecondaryCar4.Tag = "0,0,0, -, black, # 0, black,"
        PictureBoxSpecularCar4.BackColor = Color.Black
        PictureBoxSpecularCar4.Tag = "0,0,0, -, black, # 0, black,"
        PictureBoxTertiaryCar4.BackColor = Color.Black
        PictureBoxTertiaryCar4.Tag = "0,0,0, -, black, # 0, black,"

        ToolStripStatusLabelColorDetails.Text = ""

    End Sub

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           End - MISC SUBROUTINES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           Start - CAR3 FUNCTIONS
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    Private Sub ComboBoxNameCar3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxNameCar3.SelectedIndexChanged

        ' With no items there is no row of lstCar3 to read, so the handler does nothing.
        If ComboBoxNameCar3.Items.Count > 0 Then

            ComboBoxColorSetsCar3.Items.Clear()
            ' The combo index is used directly as the lstCar3 index, so the combo and the list
            ' must stay in the same order.
            Dim strStringProcess As String() = lstCar3(ComboBoxNameCar3.SelectedIndex)

            If strStringProcess.Length > 1 Then

                Dim i As Integer = 0

                ' Each group of three indices becomes one item such as 'black, # 0, white, # 1,
                ' red, # 2', with names taken from strColors. i moves two in the body and one at
                ' Next. The stored strings become array indices through implicit conversion, so
                ' each must be a whole number from 0 to 254.
                For i = 1 To strStringProcess.Length - 1

                    ComboBoxColorSetsCar3.Items.Add(strColors(strStringProcess(i)).Color & ", " & strColors(strStringProcess(i)).Number & ", " & strColors(strStringProcess(i + 1)).Color & ", " & strColors(strStringProcess(i + 1)).Number & ", " & strColors(strStringProcess(i + 2)).Color & ", " & strColors(strStringProcess(i + 2)).Number)
                    i += 2

                Next

                ' Selecting item 0 runs ComboBoxColorSetsCar3_SelectedIndexChanged, which loads
                ' the first set into the swatches and strCar3.
                ComboBoxColorSetsCar3.SelectedIndex = 0
                ButtonRemoveCar3.Enabled = True
                ButtonRemoveAllCar3.Enabled = True

            Else

                ButtonRemoveCar3.Enabled = False
                ButtonRemoveAllCar3.Enabled = False

            End If

            'Initializes the pictureboxs when there are no color data
            If ComboBoxColorSetsCar3.Items.Count < 1 Then

                ' With no sets, the swatches and strCar3 return to defaults, so the next Add uses
                ' what the swatches show.
                InitializeCar3()

            End If

        End If


    End Sub

    Private Sub ComboBoxColorSetsCar3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColorSetsCar3.SelectedIndexChanged

        ' Removing the selected set raises this with no selection (SelectedIndex -1) on Mono.
        If ComboBoxColorSetsCar3.SelectedIndex > -1 Then

            Dim regex As New Regex("[,]")
            ' In the split item, the fields at odd positions are the ' # n' parts. For ' # 12',
            ' the first three characters (space, '#' and space) are skipped, leaving '12'.
            Dim tmpStr() As String = regex.Split(ComboBoxColorSetsCar3.Items(ComboBoxColorSetsCar3.SelectedIndex))
            Dim intPrimaryIndex As Integer = 0
            Dim intSecondaryIndex As Integer = 0
            Dim intTertiaryIndex As Integer = 0

            'Change the primary, secondary and tertiary color to the current one
            intPrimaryIndex = CInt(tmpStr(1).Substring(3, tmpStr(1).Length - 3))
            PictureBoxPrimaryCar3.BackColor = Color.FromArgb(strColors(intPrimaryIndex).R, strColors(intPrimaryIndex).G, strColors(intPrimaryIndex).B)
            ' ColorDialogMain serves here only to read back the channels; PictureBox_Click sets
            ' its colour again before showing it. strCar3(0) copies every field of the table row,
            ' so a later Add reads the correct '# n'.
            ColorDialogMain.Color = PictureBoxPrimaryCar3.BackColor
            strCar3(0).R = ColorDialogMain.Color.R
            strCar3(0).G = ColorDialogMain.Color.G
            strCar3(0).B = ColorDialogMain.Color.B
            strCar3(0).Number = strColors(intPrimaryIndex).Number
            strCar3(0).Color = strColors(intPrimaryIndex).Color
            strCar3(0).Radio = strColors(intPrimaryIndex).Radio
            strCar3(0).Prefix = strColors(intPrimaryIndex).Prefix
            PictureBoxPrimaryCar3.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar3(0).Prefix & ", " & strCar3(0).Radio & ", " & strCar3(0).Number & ", " & strCar3(0).Color

            'Secondary
            intSecondaryIndex = CInt(tmpStr(3).Substring(3, tmpStr(3).Length - 3))
            PictureBoxSecondaryCar3.BackColor = Color.FromArgb(strColors(intSecondaryIndex).R, strColors(intSecondaryIndex).G, strColors(intSecondaryIndex).B)
            ColorDialogMain.Color = PictureBoxSecondaryCar3.BackColor
            strCar3(1).R = ColorDialogMain.Color.R
            strCar3(1).G = ColorDialogMain.Color.G
            strCar3(1).B = ColorDialogMain.Color.B
            strCar3(1).Number = strColors(intSecondaryIndex).Number
            strCar3(1).Color = strColors(intSecondaryIndex).Color
            strCar3(1).Radio = strColors(intSecondaryIndex).Radio
            strCar3(1).Prefix = strColors(intSecondaryIndex).Prefix
            PictureBoxSecondaryCar3.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar3(1).Prefix & ", " & strCar3(1).Radio & ", " & strCar3(1).Number & ", " & strCar3(1).Color

            'Specular
            intTertiaryIndex = CInt(tmpStr(5).Substring(3, tmpStr(5).Length - 3))
            ' The specular colour goes into strCar3(2), the third index of the set.
            PictureBoxSpecularCar3.BackColor = Color.FromArgb(strColors(intTertiaryIndex).R, strColors(intTertiaryIndex).G, strColors(intTertiaryIndex).B)
            ColorDialogMain.Color = PictureBoxSpecularCar3.BackColor
            strCar3(2).R = ColorDialogMain.Color.R
            strCar3(2).G = ColorDialogMain.Color.G
            strCar3(2).B = ColorDialogMain.Color.B
            strCar3(2).Number = strColors(intTertiaryIndex).Number
            strCar3(2).Color = strColors(intTertiaryIndex).Color
            strCar3(2).Radio = strColors(intTertiaryIndex).Radio
            strCar3(2).Prefix = strColors(intTertiaryIndex).Prefix
            PictureBoxSpecularCar3.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar3(2).Prefix & ", " & strCar3(2).Radio & ", " & strCar3(2).Number & ", " & strCar3(2).Color

        End If

    End Sub

    Private Sub PictureBoxPrimaryCar3_Click(sender As Object, e As EventArgs) Handles PictureBoxPrimaryCar3.Click

        If booFileOpen Then

            ' The picker chooses a table row. This swatch copies the look and Tag of the picker's
            ' own box at that index, while strCar3(0) copies strColors at the same index, so a
            ' later Add stores that row's number.
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxPrimaryCar3.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxPrimaryCar3.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar3(0).R = strColors(intPictureBoxNumber).R
                strCar3(0).G = strColors(intPictureBoxNumber).G
                strCar3(0).B = strColors(intPictureBoxNumber).B
                strCar3(0).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar3(0).Radio = strColors(intPictureBoxNumber).Radio
                strCar3(0).Number = strColors(intPictureBoxNumber).Number
                strCar3(0).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    ''' <summary>
    ''' Car swatch Tags are set by set selection, by the picker or by the reset methods. The hover
    ''' shows them as text and does not parse them.
    ''' </summary>
    Private Sub PictureBoxPrimaryCar3_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxPrimaryCar3.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    Private Sub PictureBoxSecondaryCar3_Click(sender As Object, e As EventArgs) Handles PictureBoxSecondaryCar3.Click

        If booFileOpen Then

            ' Same flow as the primary swatch, but the result goes into strCar3(1).
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxSecondaryCar3.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxSecondaryCar3.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar3(1).R = strColors(intPictureBoxNumber).R
                strCar3(1).G = strColors(intPictureBoxNumber).G
                strCar3(1).B = strColors(intPictureBoxNumber).B
                strCar3(1).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar3(1).Radio = strColors(intPictureBoxNumber).Radio
                strCar3(1).Number = strColors(intPictureBoxNumber).Number
                strCar3(1).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    Private Sub PictureBoxSecondaryCar3_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxSecondaryCar3.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    Private Sub PictureBoxSpecularCar3_Click(sender As Object, e As EventArgs) Handles PictureBoxSpecularCar3.Click

        If booFileOpen Then

            ' Same flow as the primary swatch, but the result goes into strCar3(2).
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxSpecularCar3.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxSpecularCar3.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar3(2).R = strColors(intPictureBoxNumber).R
                strCar3(2).G = strColors(intPictureBoxNumber).G
                strCar3(2).B = strColors(intPictureBoxNumber).B
                strCar3(2).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar3(2).Radio = strColors(intPictureBoxNumber).Radio
                strCar3(2).Number = strColors(intPictureBoxNumber).Number
                strCar3(2).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    Private Sub PictureBoxSpecularCar3_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxSpecularCar3.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    'Adds a colorset
    Private Sub ButtonAddCar3_Click(sender As Object, e As EventArgs) Handles ButtonAddCar3.Click

        ' Does nothing while no car is selected, as after opening a file without car3 entries.
        If booFileOpen And ComboBoxNameCar3.SelectedIndex > -1 Then

            ' The chosen set is added to the end of the car's row: the array grows by three, and
            ' the last three slots take the primary, secondary and specular indices. For admiral,
            ' 0, 0, 0 with swatches '# 5', '# 6' and '# 7', the row becomes admiral, 0, 0, 0, 5,
            ' 6, 7.
            Dim intSpecularInt As Integer
            Dim intSecondaryInt As Integer
            Dim intPrimaryInt As Integer
            ' ToArray makes a copy, so the row in lstCar3 changes only when the enlarged array is
            ' stored back.
            Dim tmpStr() As String = lstCar3(ComboBoxNameCar3.SelectedIndex).ToArray
            ReDim Preserve tmpStr(tmpStr.Length - 1 + 3)

            'Find the primary, secondary and specular numbers
            Dim regex As New Regex("[ ]")
            ' Number has the form '# n', so splitting at single spaces gives '#' and n. A set is
            ' stored by index only, and the colours it uses are whatever strColors holds for those
            ' indices.
            Dim tmpStr1() As String = regex.Split(strCar3(0).Number)
            intPrimaryInt = CInt(tmpStr1(1))
            tmpStr1 = regex.Split(strCar3(1).Number)
            intSecondaryInt = CInt(tmpStr1(1))
            tmpStr1 = regex.Split(strCar3(2).Number)
            intSpecularInt = CInt(tmpStr1(1))

            'Add to the tmpStr() array for new colorset, add to ComboBoxColorSetsCar3 and add to the lstarray
            Dim intLastIndex As Integer = tmpStr.Length - 1
            tmpStr(intLastIndex) = CStr(intSpecularInt)
            tmpStr(intLastIndex - 1) = CStr(intSecondaryInt)
            tmpStr(intLastIndex - 2) = CStr(intPrimaryInt)
            lstCar3(ComboBoxNameCar3.SelectedIndex) = tmpStr.ToArray
            ComboBoxColorSetsCar3.Items.Add(strCar3(0).Color & ", " & strCar3(0).Number & ", " & strCar3(1).Color & ", " & strCar3(1).Number & ", " & strCar3(2).Color & ", " & strCar3(2).Number)
            ' Selecting the new last item runs the set handler, which reloads strCar3 and the
            ' swatches from the item text.
            ComboBoxColorSetsCar3.SelectedIndex = ComboBoxColorSetsCar3.Items.Count - 1
            MessageBox.Show("Color set " & strCar3(0).Color & ", " & strCar3(0).Number & ", " & strCar3(1).Color & ", " & strCar3(1).Number & ", " & strCar3(2).Color & ", " & strCar3(2).Number & " added.", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ButtonRemoveCar3.Enabled = True
            ButtonRemoveAllCar3.Enabled = True
            booFileEdited = True

        End If

    End Sub

    ''' <summary>
    ''' Removes a colorset
    ''' </summary>
    Private Sub ButtonRemoveCar3_Click(sender As Object, e As EventArgs) Handles ButtonRemoveCar3.Click

        If booFileOpen Then

            If ComboBoxColorSetsCar3.Items.Count > 0 Then

                Dim DeleteMessageBox As New Windows.Forms.DialogResult
                DeleteMessageBox = MessageBox.Show("Are you sure you want to remove this color set?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                If DeleteMessageBox = Windows.Forms.DialogResult.OK Then

                    ' The three indices are read from the selected item's text before the item is
                    ' removed, because the removal clears the selection.
                    Dim tmpStr1 As String = CStr(ComboBoxColorSetsCar3.SelectedItem)
                    Dim regex5 As New Regex("[,]")
                    Dim tmpStr5() As String = regex5.Split(tmpStr1)
                    Dim intPrimaryIndex As Integer = CInt(tmpStr5(1).Substring(3, tmpStr5(1).Length - 3))
                    Dim intSecondaryIndex As Integer = CInt(tmpStr5(3).Substring(3, tmpStr5(3).Length - 3))
                    Dim intTertiaryIndex As Integer = CInt(tmpStr5(5).Substring(3, tmpStr5(5).Length - 3))
                    ComboBoxColorSetsCar3.Items.RemoveAt(ComboBoxColorSetsCar3.SelectedIndex)
                    ' The car's row is copied into an ArrayList so that three entries can be taken
                    ' out of the middle, and the result is then copied into a new array.
                    Dim tmpStr() As String = lstCar3(ComboBoxNameCar3.SelectedIndex)
                    Dim tmpLst As New ArrayList
                    Dim i As Integer = 0

                    'Create new arraylist
                    For i = 0 To tmpStr.Length - 1

                        tmpLst.Add(tmpStr(i))

                    Next

                    'Delete three items
                    For i = 1 To tmpLst.Count - 1 Step 3

                        ' This finds the first group of three that matches, stepping one group at
                        ' a time. The stored strings are compared with the integers by value. With
                        ' duplicate sets, the earliest matching group is the one removed.
                        If tmpLst(i) = intPrimaryIndex And tmpLst(i + 1) = intSecondaryIndex And tmpLst(i + 2) = intTertiaryIndex Then

                            tmpLst.RemoveRange(i, 3)
                            Exit For

                        End If

                    Next

                    ReDim tmpStr(tmpLst.Count - 1)

                    For i = 0 To tmpLst.Count - 1

                        tmpStr(i) = CStr(tmpLst(i))


                    Next

                    'Saves the current array list in the lstArray
                    lstCar3(ComboBoxNameCar3.SelectedIndex) = tmpStr

                    'Selects the last index in the combobox if the collection count is > 0 or initializes search details if no items exist
                    If ComboBoxColorSetsCar3.Items.Count >= 1 Then

                        ' Selecting the last remaining set reloads the swatches, since the removed
                        ' item may have been the one they showed.
                        ComboBoxColorSetsCar3.SelectedIndex = ComboBoxColorSetsCar3.Items.Count - 1

                    End If

                    ' With no sets left, the swatches and strCar3 return to defaults, and the
                    ' remove buttons stay disabled until an Add.
                    If ComboBoxColorSetsCar3.Items.Count < 1 Then

                        InitializeCar3()

                        ButtonRemoveCar3.Enabled = False
                        ButtonRemoveAllCar3.Enabled = False

                    End If

                    booFileEdited = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps only element 0, the name, so the next save writes the car as 'name, '. The items are
    ''' cleared first, so the count test below is met every time and InitializeCar3 always runs.
    ''' </summary>
    Private Sub ButtonRemoveAllCar3_Click(sender As Object, e As EventArgs) Handles ButtonRemoveAllCar3.Click

        If booFileOpen Then

            If ComboBoxColorSetsCar3.Items.Count > 0 Then

                Dim DeleteMessageBox As New Windows.Forms.DialogResult
                DeleteMessageBox = MessageBox.Show("Are you sure you want to remove every color set for this car?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                If DeleteMessageBox = Windows.Forms.DialogResult.OK Then

                    'Remove all data from the colorset combobox
                    ComboBoxColorSetsCar3.Items.Clear()

                    'Copy array to an arraylist
                    Dim tmpStr() As String = lstCar3(ComboBoxNameCar3.SelectedIndex)
                    Dim tmpLst As New ArrayList
                    Dim i As Integer = 0

                    For i = 0 To tmpStr.Length - 1

                        tmpLst.Add(tmpStr(i))

                    Next

                    'Remove all color sets
                    tmpLst.RemoveRange(1, tmpLst.Count - 1)


                    ReDim tmpStr(tmpLst.Count - 1)

                    For i = 0 To tmpLst.Count - 1

                        tmpStr(i) = CStr(tmpLst(i))

                    Next

                    'Saves the current array list in the lstArray
                    lstCar3(ComboBoxNameCar3.SelectedIndex) = tmpStr

                    'Initializes search details if no items exist
                    If ComboBoxColorSetsCar3.Items.Count < 1 Then

                        InitializeCar3()

                        ButtonRemoveCar3.Enabled = False
                        ButtonRemoveAllCar3.Enabled = False

                    End If

                    booFileEdited = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Initializes the car3 picture boxes and strCar3 when there are no color sets
    ''' </summary>
    Private Sub InitializeCar3()

        ' These defaults show black with index 0. ButtonAddCar3 parses '# 0' from each strCar3
        ' entry, so an Add right after this stores 0, 0, 0.
        PictureBoxPrimaryCar3.BackColor = Color.Black
        PictureBoxPrimaryCar3.Tag = "0,0,0, -, black, # 0, black"
        PictureBoxSecondaryCar3.BackColor = Color.Black
        PictureBoxSecondaryCar3.Tag = "0,0,0, -, black, # 0, black"
        PictureBoxSpecularCar3.BackColor = Color.Black
        PictureBoxSpecularCar3.Tag = "0,0,0, -, black, # 0, black"

        Dim i As Integer = 0

        For i = 0 To strCar3.Length - 1

            strCar3(i) = New Colors
            strCar3(i).R = 0
            strCar3(i).G = 0
            strCar3(i).B = 0
            strCar3(i).Prefix = "-"
            strCar3(i).Radio = "black"
            strCar3(i).Number = "# 0"
            strCar3(i).Color = "black"

        Next

    End Sub

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           End - CAR3 FUNCTIONS
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           Start - CAR4 FUNCTIONS
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    Private Sub ComboBoxNameCar4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxNameCar4.SelectedIndexChanged

        If ComboBoxNameCar4.Items.Count > 0 Then

            ComboBoxColorSetsCar4.Items.Clear()
            ' The combo index selects the same row of lstCar4, which is filled in the same order.
            Dim strStringProcess As String() = lstCar4(ComboBoxNameCar4.SelectedIndex)

            If strStringProcess.Length > 1 Then

                Dim i As Integer = 0

                For i = 1 To strStringProcess.Length - 1

                    ' Each group of four becomes one item with four 'name, # n' pairs. i moves
                    ' three in the body and one at Next, so the entries after the name must come
                    ' in whole groups of four.
                    ComboBoxColorSetsCar4.Items.Add(strColors(strStringProcess(i)).Color & ", " & strColors(strStringProcess(i)).Number & ", " & strColors(strStringProcess(i + 1)).Color & ", " & strColors(strStringProcess(i + 1)).Number & ", " & strColors(strStringProcess(i + 2)).Color & ", " & strColors(strStringProcess(i + 2)).Number & ", " & strColors(strStringProcess(i + 3)).Color & ", " & strColors(strStringProcess(i + 3)).Number)
                    i += 3

                Next

                ' Selecting item 0 runs ComboBoxColorSetsCar4_SelectedIndexChanged, which fills
                ' the four swatches and strCar4.
                ComboBoxColorSetsCar4.SelectedIndex = 0
                ButtonRemoveCar4.Enabled = True
                ButtonRemoveAllCar4.Enabled = True

            Else

                ButtonRemoveCar4.Enabled = False
                ButtonRemoveAllCar4.Enabled = False

            End If

            'Initializes the pictureboxs when there are no color data
            If ComboBoxColorSetsCar4.Items.Count < 1 Then

                InitializeCar4()

            End If

        End If

    End Sub

    Private Sub ComboBoxColorSetsCar4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColorSetsCar4.SelectedIndexChanged

        ' Removing the selected set raises this with no selection (SelectedIndex -1) on Mono.
        If ComboBoxColorSetsCar4.SelectedIndex > -1 Then

            Dim regex As New Regex("[,]")
            ' Fields 1, 3, 5 and 7 of the split item are the four ' # n' parts. Each loses its
            ' first three characters before CInt.
            Dim tmpStr() As String = regex.Split(ComboBoxColorSetsCar4.Items(ComboBoxColorSetsCar4.SelectedIndex))
            Dim intPrimaryIndex As Integer = 0
            Dim intSecondaryIndex As Integer = 0
            Dim intSpecularIndex As Integer = 0
            Dim intTertiaryIndex As Integer = 0

            'Primary
            intPrimaryIndex = CInt(tmpStr(1).Substring(3, tmpStr(1).Length - 3))
            PictureBoxPrimaryCar4.BackColor = Color.FromArgb(strColors(intPrimaryIndex).R, strColors(intPrimaryIndex).G, strColors(intPrimaryIndex).B)
            ColorDialogMain.Color = PictureBoxPrimaryCar4.BackColor
            strCar4(0).R = ColorDialogMain.Color.R
            strCar4(0).G = ColorDialogMain.Color.G
            strCar4(0).B = ColorDialogMain.Color.B
            strCar4(0).Number = strColors(intPrimaryIndex).Number
            strCar4(0).Color = strColors(intPrimaryIndex).Color
            strCar4(0).Radio = strColors(intPrimaryIndex).Radio
            strCar4(0).Prefix = strColors(intPrimaryIndex).Prefix
            PictureBoxPrimaryCar4.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar4(0).Prefix & ", " & strCar4(0).Radio & ", " & strCar4(0).Number & ", " & strCar4(0).Color

            'Secondary
            intSecondaryIndex = CInt(tmpStr(3).Substring(3, tmpStr(3).Length - 3))
            PictureBoxSecondaryCar4.BackColor = Color.FromArgb(strColors(intSecondaryIndex).R, strColors(intSecondaryIndex).G, strColors(intSecondaryIndex).B)
            ColorDialogMain.Color = PictureBoxSecondaryCar4.BackColor
            strCar4(1).R = ColorDialogMain.Color.R
            strCar4(1).G = ColorDialogMain.Color.G
            strCar4(1).B = ColorDialogMain.Color.B
            strCar4(1).Number = strColors(intSecondaryIndex).Number
            strCar4(1).Color = strColors(intSecondaryIndex).Color
            strCar4(1).Radio = strColors(intSecondaryIndex).Radio
            strCar4(1).Prefix = strColors(intSecondaryIndex).Prefix
            PictureBoxSecondaryCar4.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar4(1).Prefix & ", " & strCar4(1).Radio & ", " & strCar4(1).Number & ", " & strCar4(1).Color

            'Specular
            intSpecularIndex = CInt(tmpStr(5).Substring(3, tmpStr(5).Length - 3))
            PictureBoxSpecularCar4.BackColor = Color.FromArgb(strColors(intSpecularIndex).R, strColors(intSpecularIndex).G, strColors(intSpecularIndex).B)
            ColorDialogMain.Color = PictureBoxSpecularCar4.BackColor
            strCar4(2).R = ColorDialogMain.Color.R
            strCar4(2).G = ColorDialogMain.Color.G
            strCar4(2).B = ColorDialogMain.Color.B
            strCar4(2).Number = strColors(intSpecularIndex).Number
            strCar4(2).Color = strColors(intSpecularIndex).Color
            strCar4(2).Radio = strColors(intSpecularIndex).Radio
            strCar4(2).Prefix = strColors(intSpecularIndex).Prefix
            PictureBoxSpecularCar4.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar4(2).Prefix & ", " & strCar4(2).Radio & ", " & strCar4(2).Number & ", " & strCar4(2).Color

            'Tertiary
            intTertiaryIndex = CInt(tmpStr(7).Substring(3, tmpStr(7).Length - 3))
            ' The tertiary colour goes into strCar4(3), the fourth index of a car4 set.
            PictureBoxTertiaryCar4.BackColor = Color.FromArgb(strColors(intTertiaryIndex).R, strColors(intTertiaryIndex).G, strColors(intTertiaryIndex).B)
            ColorDialogMain.Color = PictureBoxTertiaryCar4.BackColor
            strCar4(3).R = ColorDialogMain.Color.R
            strCar4(3).G = ColorDialogMain.Color.G
            strCar4(3).B = ColorDialogMain.Color.B
            strCar4(3).Number = strColors(intTertiaryIndex).Number
            strCar4(3).Color = strColors(intTertiaryIndex).Color
            strCar4(3).Radio = strColors(intTertiaryIndex).Radio
            strCar4(3).Prefix = strColors(intTertiaryIndex).Prefix
            PictureBoxTertiaryCar4.Tag = ColorDialogMain.Color.R & "," & ColorDialogMain.Color.G & "," & ColorDialogMain.Color.B & ", " & strCar4(3).Prefix & ", " & strCar4(3).Radio & ", " & strCar4(3).Number & ", " & strCar4(3).Color

        End If

    End Sub

    Private Sub PictureBoxPrimaryCar4_Click(sender As Object, e As EventArgs) Handles PictureBoxPrimaryCar4.Click

        If booFileOpen Then

            ' The look and Tag come from the picker's box at the chosen index, and strCar4(0)
            ' copies strColors at that index.
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxPrimaryCar4.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxPrimaryCar4.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar4(0).R = strColors(intPictureBoxNumber).R
                strCar4(0).G = strColors(intPictureBoxNumber).G
                strCar4(0).B = strColors(intPictureBoxNumber).B
                strCar4(0).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar4(0).Radio = strColors(intPictureBoxNumber).Radio
                strCar4(0).Number = strColors(intPictureBoxNumber).Number
                strCar4(0).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    Private Sub PictureBoxPrimaryCar4_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxPrimaryCar4.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    Private Sub PictureBoxSecondaryCar4_Click(sender As Object, e As EventArgs) Handles PictureBoxSecondaryCar4.Click

        If booFileOpen Then

            ' Same flow as the primary swatch, but the result goes into strCar4(1).
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxSecondaryCar4.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxSecondaryCar4.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar4(1).R = strColors(intPictureBoxNumber).R
                strCar4(1).G = strColors(intPictureBoxNumber).G
                strCar4(1).B = strColors(intPictureBoxNumber).B
                strCar4(1).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar4(1).Radio = strColors(intPictureBoxNumber).Radio
                strCar4(1).Number = strColors(intPictureBoxNumber).Number
                strCar4(1).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    Private Sub PictureBoxSecondaryCar4_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxSecondaryCar4.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    Private Sub PictureBoxSpecularCar4_Click(sender As Object, e As EventArgs) Handles PictureBoxSpecularCar4.Click

        If booFileOpen Then

            ' Same flow as the primary swatch, but the result goes into strCar4(2).
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxSpecularCar4.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxSpecularCar4.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar4(2).R = strColors(intPictureBoxNumber).R
                strCar4(2).G = strColors(intPictureBoxNumber).G
                strCar4(2).B = strColors(intPictureBoxNumber).B
                strCar4(2).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar4(2).Radio = strColors(intPictureBoxNumber).Radio
                strCar4(2).Number = strColors(intPictureBoxNumber).Number
                strCar4(2).Color = strColors(intPictureBoxNumber).Color

            End If

        End If


    End Sub

    Private Sub PictureBoxSpecularCar4_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxSpecularCar4.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    Private Sub PictureBoxTertiaryCar4_Click(sender As Object, e As EventArgs) Handles PictureBoxTertiaryCar4.Click

        If booFileOpen Then

            ' Same flow as the primary swatch, but the result goes into strCar4(3), the tertiary
            ' slot.
            Dim frmColorPicker As New FormColorPicker

            'Show the color picker and change the color if the user clicks ok
            If frmColorPicker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Sets the intPictureBoxNumber of the selected picture box
                'to the intPictureBoxNumber used in the dialog box.
                intPictureBoxNumber = frmColorPicker.intPictureBoxNumber

                'Change the selected pic box to the new color
                PictureBoxTertiaryCar4.BackColor = frmColorPicker.picColors(intPictureBoxNumber).BackColor
                PictureBoxTertiaryCar4.Tag = frmColorPicker.picColors(intPictureBoxNumber).Tag
                strCar4(3).R = strColors(intPictureBoxNumber).R
                strCar4(3).G = strColors(intPictureBoxNumber).G
                strCar4(3).B = strColors(intPictureBoxNumber).B
                strCar4(3).Prefix = strColors(intPictureBoxNumber).Prefix
                strCar4(3).Radio = strColors(intPictureBoxNumber).Radio
                strCar4(3).Number = strColors(intPictureBoxNumber).Number
                strCar4(3).Color = strColors(intPictureBoxNumber).Color

            End If

        End If

    End Sub

    Private Sub PictureBoxTertiaryCar4_MouseHover(sender As Object, e As EventArgs) Handles PictureBoxTertiaryCar4.MouseHover

        If booFileOpen Then

            ToolStripStatusLabelColorDetails.Text = CStr(DirectCast(sender, PictureBox).Tag)

        End If

    End Sub

    'Adds a colorset
    Private Sub ButtonAddCar4_Click(sender As Object, e As EventArgs) Handles ButtonAddCar4.Click

        ' Does nothing while no car is selected, as after opening a file without car4 entries.
        If booFileOpen And ComboBoxNameCar4.SelectedIndex > -1 Then

            Dim intTertiaryInt As Integer
            Dim intSpecularInt As Integer
            Dim intSecondaryInt As Integer
            Dim intPrimaryInt As Integer
            ' The row grows by four. admiral, 1, 2, 3, 4 with swatches '# 5', '# 6', '# 7' and '#
            ' 8' becomes admiral, 1, 2, 3, 4, 5, 6, 7, 8.
            Dim tmpStr() As String = lstCar4(ComboBoxNameCar4.SelectedIndex).ToArray
            ReDim Preserve tmpStr(tmpStr.Length - 1 + 4)

            'Find the primary, secondary, specular and tertiary numbers
            Dim regex As New Regex("[ ]")
            Dim tmpStr1() As String = regex.Split(strCar4(0).Number)
            intPrimaryInt = CInt(tmpStr1(1))
            tmpStr1 = regex.Split(strCar4(1).Number)
            intSecondaryInt = CInt(tmpStr1(1))
            tmpStr1 = regex.Split(strCar4(2).Number)
            intSpecularInt = CInt(tmpStr1(1))
            tmpStr1 = regex.Split(strCar4(3).Number)
            intTertiaryInt = CInt(tmpStr1(1))

            'Add to the tmpStr() array for new colorset, add to ComboBoxColorSetsCar4 and add to the lstarray
            Dim intLastIndex As Integer = tmpStr.Length - 1
            tmpStr(intLastIndex) = CStr(intTertiaryInt)
            tmpStr(intLastIndex - 1) = CStr(intSpecularInt)
            tmpStr(intLastIndex - 2) = CStr(intSecondaryInt)
            tmpStr(intLastIndex - 3) = CStr(intPrimaryInt)
            lstCar4(ComboBoxNameCar4.SelectedIndex) = tmpStr.ToArray
            ComboBoxColorSetsCar4.Items.Add(strCar4(0).Color & ", " & strCar4(0).Number & ", " & strCar4(1).Color & ", " & strCar4(1).Number & ", " & strCar4(2).Color & ", " & strCar4(2).Number & ", " & strCar4(3).Color & ", " & strCar4(3).Number)
            ComboBoxColorSetsCar4.SelectedIndex = ComboBoxColorSetsCar4.Items.Count - 1
            MessageBox.Show("Color set " & strCar4(0).Color & ", " & strCar4(0).Number & ", " & strCar4(1).Color & ", " & strCar4(1).Number & ", " & strCar4(2).Color & ", " & strCar4(2).Number & ", " & strCar4(3).Color & ", " & strCar4(3).Number & " added.", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ButtonRemoveCar4.Enabled = True
            ButtonRemoveAllCar4.Enabled = True
            booFileEdited = True

        End If

    End Sub

    ''' <summary>
    ''' Removes a colorset
    ''' </summary>
    Private Sub ButtonRemoveCar4_Click(sender As Object, e As EventArgs) Handles ButtonRemoveCar4.Click

        If booFileOpen Then

            If ComboBoxColorSetsCar4.Items.Count > 0 Then

                Dim DeleteMessageBox As New Windows.Forms.DialogResult
                DeleteMessageBox = MessageBox.Show("Are you sure you want to remove this color set?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                If DeleteMessageBox = Windows.Forms.DialogResult.OK Then

                    ' The four indices are read from the selected item before it is removed from
                    ' the combo box.
                    Dim tmpStr1 As String = CStr(ComboBoxColorSetsCar4.SelectedItem)
                    Dim regex5 As New Regex("[,]")
                    Dim tmpStr5() As String = regex5.Split(tmpStr1)
                    Dim intPrimaryIndex As Integer = CInt(tmpStr5(1).Substring(3, tmpStr5(1).Length - 3))
                    Dim intSecondaryIndex As Integer = CInt(tmpStr5(3).Substring(3, tmpStr5(3).Length - 3))
                    Dim intSpecularIndex As Integer = CInt(tmpStr5(5).Substring(3, tmpStr5(5).Length - 3))
                    Dim intTertiaryIndex As Integer = CInt(tmpStr5(7).Substring(3, tmpStr5(7).Length - 3))
                    ComboBoxColorSetsCar4.Items.RemoveAt(ComboBoxColorSetsCar4.SelectedIndex)
                    Dim tmpStr() As String = lstCar4(ComboBoxNameCar4.SelectedIndex)
                    Dim tmpLst As New ArrayList
                    Dim i As Integer = 0

                    'Create new arraylist
                    For i = 0 To tmpStr.Length - 1

                        tmpLst.Add(tmpStr(i))

                    Next

                    'Delete four items
                    For i = 1 To tmpLst.Count - 1 Step 4

                        ' This finds the first group of four that matches, stepping one group at a
                        ' time.
                        If tmpLst(i) = intPrimaryIndex And tmpLst(i + 1) = intSecondaryIndex And tmpLst(i + 2) = intSpecularIndex And tmpLst(i + 3) = intTertiaryIndex Then

                            tmpLst.RemoveRange(i, 4)
                            Exit For

                        End If

                    Next

                    ReDim tmpStr(tmpLst.Count - 1)

                    For i = 0 To tmpLst.Count - 1

                        tmpStr(i) = CStr(tmpLst(i))


                    Next

                    'Saves the current array list in the lstArray
                    lstCar4(ComboBoxNameCar4.SelectedIndex) = tmpStr

                    'Selects the last index in the combobox if the collection count is > 0 or initializes search details if no items exist
                    If ComboBoxColorSetsCar4.Items.Count >= 1 Then

                        ComboBoxColorSetsCar4.SelectedIndex = ComboBoxColorSetsCar4.Items.Count - 1

                    End If

                    If ComboBoxColorSetsCar4.Items.Count < 1 Then

                        InitializeCar4()

                        ButtonRemoveCar4.Enabled = False
                        ButtonRemoveAllCar4.Enabled = False

                    End If

                    booFileEdited = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Keeps only the name in the car4 row. The items are cleared first, so InitializeCar4 and the
    ''' button reset below always run.
    ''' </summary>
    Private Sub ButtonRemoveAllCar4_Click(sender As Object, e As EventArgs) Handles ButtonRemoveAllCar4.Click

        If booFileOpen Then

            If ComboBoxColorSetsCar4.Items.Count > 0 Then

                Dim DeleteMessageBox As New Windows.Forms.DialogResult
                DeleteMessageBox = MessageBox.Show("Are you sure you want to remove every color set for this car?", "Carcols Editor v1.2 - GTAIV", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                If DeleteMessageBox = Windows.Forms.DialogResult.OK Then

                    'Remove all data from the colorset combobox
                    ComboBoxColorSetsCar4.Items.Clear()

                    'Copy array to an arraylist
                    Dim tmpStr() As String = lstCar4(ComboBoxNameCar4.SelectedIndex)
                    Dim tmpLst As New ArrayList
                    Dim i As Integer = 0

                    For i = 0 To tmpStr.Length - 1

                        tmpLst.Add(tmpStr(i))

                    Next

                    'Remove all color sets
                    tmpLst.RemoveRange(1, tmpLst.Count - 1)


                    ReDim tmpStr(tmpLst.Count - 1)

                    For i = 0 To tmpLst.Count - 1

                        tmpStr(i) = CStr(tmpLst(i))

                    Next

                    'Saves the current array list in the lstArray
                    lstCar4(ComboBoxNameCar4.SelectedIndex) = tmpStr

                    'Initializes search details if no items exist
                    If ComboBoxColorSetsCar4.Items.Count < 1 Then

                        InitializeCar4()

                        ButtonRemoveCar4.Enabled = False
                        ButtonRemoveAllCar4.Enabled = False

                    End If

                    booFileEdited = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Initializes the car4 picture boxes and strCar4 when there are no color sets
    ''' </summary>
    Private Sub InitializeCar4()

        ' These defaults show black with index 0, so an Add right after this stores 0, 0, 0, 0.
        PictureBoxPrimaryCar4.BackColor = Color.Black
        PictureBoxPrimaryCar4.Tag = "0,0,0, -, black, # 0, black"
        PictureBoxSecondaryCar4.BackColor = Color.Black
        PictureBoxSecondaryCar4.Tag = "0,0,0, -, black, # 0, black"
        PictureBoxSpecularCar4.BackColor = Color.Black
        PictureBoxSpecularCar4.Tag = "0,0,0, -, black, # 0, black"
        PictureBoxTertiaryCar4.BackColor = Color.Black
        PictureBoxTertiaryCar4.Tag = "0,0,0, -, black, # 0, black"

        Dim i As Integer = 0

        For i = 0 To strCar4.Length - 1

            strCar4(i) = New Colors
            strCar4(i).R = 0
            strCar4(i).G = 0
            strCar4(i).B = 0
            strCar4(i).Prefix = "-"
            strCar4(i).Radio = "black"
            strCar4(i).Number = "# 0"
            strCar4(i).Color = "black"

        Next

    End Sub

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           End - CAR4 FUNCTIONS
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           Start - STRUCTURES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    ''' <summary>
    ''' A color entry of the colour table
    ''' </summary>
    Public Structure Colors

        ''' <summary>
        ''' The backing fields hold typed values, and the Object properties below convert on set, so
        ''' callers can pass strings from the file or channel values from a Color. Being a
        ''' Structure, each array element holds its own fields, and writes through strColors(i).X
        ''' change the array in place.
        ''' </summary>
        Private intRed As Integer
        Private intGreen As Integer
        Private intBlue As Integer
        Private strPrefix As String
        Private strRadio As String
        Private strNumber As String
        Private strColor As String

        ''' <summary>
        ''' Set converts with CInt, so text such as '128' is accepted. Get returns the Integer as an
        ''' Object, which is converted back where an Integer is expected. The value is stored
        ''' whatever its size, but Color.FromArgb throws ArgumentException for values outside 0 to
        ''' 255.
        ''' </summary>
        Public Property R As Object
            Get
                Return intRed
            End Get
            Set(value As Object)
                intRed = CInt(value)
            End Set
        End Property

        Public Property G As Object
            Get
                Return intGreen
            End Get
            Set(value As Object)
                intGreen = CInt(value)
            End Set
        End Property

        Public Property B As Object
            Get
                Return intBlue
            End Get
            Set(value As Object)
                intBlue = CInt(value)
            End Set
        End Property

        ''' <summary>
        ''' Prefix, Radio, Number and Color convert with CStr. Number holds the '# n' text, and
        ''' Color holds the entry's name, not a Color value.
        ''' </summary>
        Public Property Prefix As Object
            Get
                Return strPrefix
            End Get
            Set(value As Object)
                strPrefix = CStr(value)
            End Set
        End Property

        Public Property Radio As Object
            Get
                Return strRadio
            End Get
            Set(value As Object)
                strRadio = CStr(value)
            End Set
        End Property

        Public Property Number As Object
            Get
                Return strNumber
            End Get
            Set(value As Object)
                strNumber = CStr(value)
            End Set
        End Property

        Public Property Color As Object
            Get
                Return strColor
            End Get
            Set(value As Object)
                strColor = CStr(value)
            End Set
        End Property

    End Structure
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************
    '                                                           End - STRUCTURES
    '****************************************************************************************************************************************************
    '****************************************************************************************************************************************************

End Class
