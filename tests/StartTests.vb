''' <summary>
''' Checks the main form as it starts with no file: 255 black palette swatches, the Car3 and Car4
''' panels, the menu bar and the About dialog. It also checks that View &gt; Status Bar toggles the
''' status strip and changes the form's height.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsPaletteAndBothPanelsAndHelpAboutOpensTheAboutDialog()

        RunProgram(
            Sub(frm)
                Assert.True(frm.Visible)
                Assert.Equal(255, frm.GroupBoxColors.Controls.OfType(Of PictureBox).Count())
                Assert.All(frm.picColors, Sub(pic) Assert.Equal(Color.Black.ToArgb(), pic.BackColor.ToArgb()))
                ' The last of the 255 swatches sits at this fixed position.
                Assert.Equal(New Point(344, 376), frm.picColors(254).Location)
                Assert.Equal(New String() {"Car3", "Car4"}, {frm.GroupBoxCar3.Text, frm.GroupBoxCar4.Text})
                Assert.Equal(New String() {"&File", "&Edit", "&View", "&Help"}, frm.MenuStripMain.Items.Cast(Of ToolStripItem).Select(Function(itm) itm.Text).ToArray())

                Answer(Function(dlg) TypeOf dlg Is FormAbout AndAlso Press("OK")(dlg))
                frm.AboutCarcolsEditorToolStripMenuItem.PerformClick()
                Assert.Equal({"About Carcols Editor"}, lstDialogs)
            End Sub)

    End Sub

    <Fact>
    Public Sub ViewStatusBarHidesAndShowsTheStatusStrip()

        RunProgram(
            Sub(frm)
                frm.StatusBarToolStripMenuItem.PerformClick()
                Assert.False(frm.StatusStripMain.Visible)
                ' Hiding the strip takes 24 pixels off the form, from 600 to 576.
                Assert.Equal(576, frm.Height)

                frm.StatusBarToolStripMenuItem.PerformClick()
                Assert.True(frm.StatusStripMain.Visible)
                Assert.Equal(600, frm.Height)
            End Sub)

    End Sub

End Class
