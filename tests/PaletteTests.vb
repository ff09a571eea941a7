Imports System.IO

''' <summary>
''' Checks palette entries: editing one through the colour and details dialogs, and the status bar
''' text shown on hover.
''' </summary>
Public Class PaletteTests

    <Fact>
    Public Sub PaletteEditShowsInTheSwatchItsTagAndTheOpenedFileOnSave()

        Dim strPath As String = CopyData()
        Dim strDetails As String = ""

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)

                Dim stepDetails As Func(Of Form, Boolean) =
                    Function(dlg)
                        Dim frmDetails As FormColorDetails = TryCast(dlg, FormColorDetails)
                        If frmDetails Is Nothing Then Return False
                        ' Captures the number and colour the details form opened with, before the
                        ' edits below change it.
                        strDetails = frmDetails.LabelColorNumber.Text & " " & frmDetails.PictureBoxColor.BackColor.ToArgb()
                        frmDetails.ComboBoxRadioPrefix.SelectedItem = "dark"
                        frmDetails.ComboBoxRadioColor.SelectedItem = "green"
                        frmDetails.TextBoxColorName.Text = "moss"
                        frmDetails.ButtonOK.PerformClick()
                        Return True
                    End Function
                ' Clicking an entry shows the colour dialog first, then the details form, so the
                ' two steps are queued in that order.
                Answer(ChooseColor(frm.ColorDialogMain, Color.FromArgb(10, 20, 30)), stepDetails)
                Raise(frm.picColors(3), "OnClick")

                Assert.Equal("# 3 " & Color.FromArgb(10, 20, 30).ToArgb(), strDetails)
                Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), frm.picColors(3).BackColor.ToArgb())
                ' The Tag is rebuilt from the new colour, radio prefix, radio colour and name.
                Assert.Equal("10,20,30, dark, green, # 3, moss", frm.picColors(3).Tag)

                frm.SaveToolStripMenuItem.PerformClick()
            End Sub)

        Dim aryExpected() As String = DataLines(DataFile)
        ' The file writes a row without the Tag's spaces around the first comma, followed by three
        ' tabs and "# 3 moss", and only this row may differ.
        aryExpected(Array.IndexOf(aryExpected, "200,20,20,-, red" & vbTab & vbTab & vbTab & "# 3 red")) = "10,20,30,dark, green" & vbTab & vbTab & vbTab & "# 3 moss"
        Assert.Equal(aryExpected, DataLines(strPath))
        ' Save writes to the opened path, not to a file in the working directory.
        Assert.False(File.Exists(Path.Combine(Environment.CurrentDirectory, "carcols.dat")))

    End Sub

    <Fact>
    Public Sub HoverShowsTheTagOfAPaletteOrCarSwatch()

        Dim strPath As String = CopyData()

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)

                Raise(frm.picColors(4), "OnMouseHover")
                Assert.Equal("20,20,200, light, blue, # 4, blue", frm.ToolStripStatusLabelColorDetails.Text)
                ' Car swatches show their own Tag on hover, just like palette entries.
                For Each picCar As PictureBox In {frm.PictureBoxSecondaryCar3, frm.PictureBoxTertiaryCar4}
                    Raise(picCar, "OnMouseHover")
                    Assert.Equal(picCar.Tag, frm.ToolStripStatusLabelColorDetails.Text)
                Next
            End Sub)

    End Sub

End Class
