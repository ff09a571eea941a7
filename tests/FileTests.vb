Imports System.IO

''' <summary>
''' Exercises the File menu: Open, Save, Save As, New, Exit and the backup offer, checking both the
''' form and the files on disk.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub OpenReadsEverySectionAndSaveAsWritesItBackWhereLaterSavesGo()

        Dim strPath As String = CopyData()
        Dim strSaveAs As String = Path.Combine(Path.GetDirectoryName(strPath), "saved.dat")

        RunProgram(
            Sub(frm)
                ' Every test opens a fresh copy, so edits never touch the data file beside the
                ' assembly.
                OpenFile(frm, strPath)

                ' Rows are numbered by position, past blank and '#' lines; radio and name are trimmed.
                Assert.Equal(Color.FromArgb(48, 48, 48).ToArgb(), frm.picColors(2).BackColor.ToArgb())
                ' A Tag joins the RGB values, the radio prefix and colour, "# " with the index,
                ' and the name, all separated by ", ".
                Assert.Equal("48,48,48, dark, grey, # 2, graphite", frm.picColors(2).Tag)
                Assert.Equal("11,11,11, -, grey, # 11, dim grey", frm.picColors(11).Tag)
                Assert.Equal({"admiral", "pony", "securicar_long", "a_very_long_car_name_xy", "noset"}, frm.ComboBoxNameCar3.Items.Cast(Of String))
                Assert.Equal({"cavalcade", "emptycar"}, frm.ComboBoxNameCar4.Items.Cast(Of String))
                ' Both name combos and both set combos start on their first item.
                Assert.Equal({0, 0, 0, 0}, {frm.ComboBoxNameCar3.SelectedIndex, frm.ComboBoxColorSetsCar3.SelectedIndex, frm.ComboBoxNameCar4.SelectedIndex, frm.ComboBoxColorSetsCar4.SelectedIndex})

                ' A cancelled Open keeps what was shown.
                Answer(Press("Cancel"))
                frm.OpenToolStripMenuItem.PerformClick()
                Assert.Equal(5, frm.ComboBoxNameCar3.Items.Count)
                Assert.Equal("48,48,48, dark, grey, # 2, graphite", frm.picColors(2).Tag)

                Answer(ChooseFile(strSaveAs))
                frm.SaveAsToolStripMenuItem.PerformClick()
                ' DataLines drops blank, comment and black filler rows, so only the data rows are
                ' compared.
                Assert.Equal(DataLines(DataFile), DataLines(strSaveAs))
                Dim aryLines() As String = File.ReadAllLines(strSaveAs)
                ' "col" and "end" are 256 lines apart, so exactly 255 palette rows are written
                ' between them.
                Assert.Equal(256, Array.IndexOf(aryLines, "end") - Array.IndexOf(aryLines, "col"))

                File.Delete(strSaveAs)
                ' After Save As, Save writes to saved.dat and recreates it, and the opened copy
                ' stays byte for byte the same.
                frm.SaveToolStripMenuItem.PerformClick()
                Assert.Equal(DataLines(DataFile), DataLines(strSaveAs))
                Assert.Equal(File.ReadAllText(DataFile), File.ReadAllText(strPath))

                ' A file that stops after col, or inside car4 with no "end", opens with what it
                ' holds, and Add with no car does nothing.
                Dim strText As String = File.ReadAllText(DataFile)
                ' Keeps only the palette, cutting the text before the first "car3".
                File.WriteAllText(strSaveAs, strText.Substring(0, strText.IndexOf("car3")))
                OpenFile(frm, strSaveAs)
                Assert.Equal("48,48,48, dark, grey, # 2, graphite", frm.picColors(2).Tag)
                Assert.Equal(0, frm.ComboBoxNameCar3.Items.Count + frm.ComboBoxNameCar4.Items.Count)
                ' Neither Add may show a dialog with no car loaded, or the program would hang
                ' waiting for an answer.
                frm.ButtonAddCar3.PerformClick()
                frm.ButtonAddCar4.PerformClick()
                ' Cuts before the last "end", so the car4 section has no terminator.
                File.WriteAllText(strSaveAs, strText.Substring(0, strText.LastIndexOf("end")))
                OpenFile(frm, strSaveAs)
                Assert.Equal({"cavalcade", "emptycar"}, frm.ComboBoxNameCar4.Items.Cast(Of String))
            End Sub)

    End Sub

    <Fact>
    Public Sub OpenOffersABackupOfA24102ByteFileAndOnlyYesCopiesIt()

        Dim strPath As String = CopyData()
        Dim strBackup As String = Path.Combine(Path.GetDirectoryName(strPath), "carcols - BACKUP.dat")
        ' Prepends a comment line of "#", n dashes and a line feed, which is n + 2 bytes, so the
        ' file becomes exactly 24102 bytes.
        File.WriteAllText(strPath, "#" & New String("-"c, 24102 - CInt(New FileInfo(strPath).Length) - 2) & vbLf & File.ReadAllText(strPath))
        Assert.Equal(24102, New FileInfo(strPath).Length)

        RunProgram(
            Sub(frm)
                ' The second step answers the backup question. No must leave no backup file.
                Answer(ChooseFile(strPath), Press("No"))
                frm.OpenToolStripMenuItem.PerformClick()
                Assert.False(File.Exists(strBackup))

                ' Yes copies the file, and OK dismisses the message that reports where the copy
                ' went.
                Answer(ChooseFile(strPath), Press("Yes"), Press("OK"))
                frm.OpenToolStripMenuItem.PerformClick()
                Assert.Equal(File.ReadAllBytes(strPath), File.ReadAllBytes(strBackup))
                Assert.Equal("Backup saved to " & Path.GetDirectoryName(strPath) & ".", lstDialogs.Last())
            End Sub)

    End Sub

    <Fact>
    Public Sub ExitAsksOnlyAfterEditsAndYesSavesNoQuitsCancelStays()

        Dim strPath As String = CopyData()
        ' Opens the file and makes one edit, a Car3 Add.
        Dim OpenAndEdit As Action(Of FormMain) =
            Sub(frm)
                OpenFile(frm, strPath)
                Answer(Press("OK"))
                ' Add copies the sets shown on the first car, so the file would gain a set {0,1,2}
                ' for admiral.
                frm.ButtonAddCar3.PerformClick()
            End Sub

        ' Quits at once with no file open.
        RunProgram(
            Sub(frm)
                frm.ExitToolStripMenuItem.PerformClick()
                ' With no file open, Exit closes without asking.
                Assert.Empty(lstDialogs)
                Assert.True(frm.IsDisposed)
            End Sub)

        RunProgram(
            Sub(frm)
                OpenAndEdit(frm)

                Answer(Press("Cancel"))
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.Equal("Do you want to save any changes?", lstDialogs.Last())
                Assert.False(frm.IsDisposed)

                ' No quits without saving, as the file comparison below confirms.
                Answer(Press("No"))
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.True(frm.IsDisposed)
                Assert.Equal(File.ReadAllText(DataFile), File.ReadAllText(strPath))
            End Sub)

        RunProgram(
            Sub(frm)
                OpenAndEdit(frm)

                ' A Save that fails keeps the program running; once it can save, Yes quits.
                Directory.Delete(Path.GetDirectoryName(strPath), True)
                ' Yes attempts a save into the deleted folder, and OK dismisses the message that
                ' follows. The form must stay open.
                Answer(Press("Yes"), Press("OK"))
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.False(frm.IsDisposed)
                Directory.CreateDirectory(Path.GetDirectoryName(strPath))

                Answer(Press("Yes"))
                frm.ExitToolStripMenuItem.PerformClick()
                Assert.True(frm.IsDisposed)
                ' The second Yes saved the edit, so admiral's line ends with the added copy of its
                ' first set.
                Assert.Contains("admiral, " & vbTab & vbTab & "0,1,2, 1,2,1, 3,4,4, 0,1,2,", File.ReadAllLines(strPath))
            End Sub)

    End Sub

    <Fact>
    Public Sub NewClearsEverythingAndTurnsEditingOff()

        Dim strPath As String = CopyData()

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)
                frm.NewToolStripMenuItem.PerformClick()

                Assert.Equal(Color.Black.ToArgb(), frm.picColors(2).BackColor.ToArgb())
                ' After New, each entry's Tag reads black with its own index and ends with a
                ' trailing comma.
                Assert.Equal("0,0,0, -, black, # 2, black,", frm.picColors(2).Tag)
                Assert.Empty(frm.ComboBoxNameCar3.Items)
                Assert.Empty(frm.ComboBoxColorSetsCar4.Items)
                Assert.Equal(Color.Black.ToArgb(), frm.PictureBoxTertiaryCar4.BackColor.ToArgb())

                ' With no file open, a click, a hover, Add and Save do nothing.
                Raise(frm.picColors(2), "OnClick")
                Raise(frm.picColors(2), "OnMouseHover")
                frm.ButtonAddCar3.PerformClick()
                frm.SaveToolStripMenuItem.PerformClick()
                ' Only the Open file dialog was answered, so the click, hover, Add and Save showed
                ' nothing.
                Assert.Empty(lstDialogs.Skip(1))
                Assert.Equal("", frm.ToolStripStatusLabelColorDetails.Text)
                Assert.Equal(File.ReadAllText(DataFile), File.ReadAllText(strPath))
            End Sub)

    End Sub

End Class
