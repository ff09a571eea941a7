Imports System.IO

''' <summary>
''' The Car3 and Car4 panels, each test run once for each panel.
''' </summary>
Public Class CarTests

    ''' <summary>
    ''' Palette names of rows 0-11 in tests/data/carcols.dat.
    ''' </summary>
    Private Shared ReadOnly aryNames() As String = {"black", "white", "graphite", "red", "blue", "black", "grey", "grey", "grey", "grey", "dim grey", "dim grey"}

    ''' <summary>
    ''' The sets of the first car of the panel, admiral or cavalcade.
    ''' </summary>
    Private Shared Function FirstCarSets(intCar As Integer) As Integer()()

        ' Each inner array is one set, with one palette index per swatch in Primary, Secondary,
        ' Specular (and for Car4, Tertiary) order. Both cars have exactly three sets here, which
        ' the tests depend on when they walk sets 0 to 2 and count four sets after an Add.
        If intCar = 3 Then Return {New Integer() {0, 1, 2}, New Integer() {1, 2, 1}, New Integer() {3, 4, 4}}
        Return {New Integer() {0, 1, 2, 3}, New Integer() {1, 2, 3, 1}, New Integer() {4, 4, 4, 4}}

    End Function

    ''' <summary>
    ''' Builds the text of a set's combo item from aryNames, e.g. {1, 2, 1} gives "white, # 1,
    ''' graphite, # 2, white, # 1".
    ''' </summary>
    Private Shared Function Caption(aryIndex() As Integer) As String

        Return String.Join(", ", aryIndex.Select(Function(intIndex) aryNames(intIndex) & ", # " & intIndex))

    End Function

    ''' <summary>
    ''' The first car's line as Save writes it.
    ''' </summary>
    Private Shared Function CarLine(intCar As Integer, arySets As IEnumerable(Of Integer())) As String

        ' The name and two tabs come first, then each set's indices joined by commas, the sets
        ' separated by ", ", and a trailing comma. For example, Car3 with sets {0,1,2} and {3,4,4}
        ' gives "admiral, " & tab & tab & "0,1,2, 3,4,4,".
        Return If(intCar = 3, "admiral, ", "cavalcade, ") & vbTab & vbTab & String.Join(", ", arySets.Select(Function(arySet) String.Join(",", arySet))) & ","

    End Function

    Private Shared Function Find(Of T As Control)(frm As FormMain, strName As String, intCar As Integer) As T

        ' Controls.Find searches all nested containers, and Single throws unless exactly one
        ' control has the suffixed name.
        Return DirectCast(frm.Controls.Find(strName & "Car" & intCar, True).Single(), T)

    End Function

    Private Shared Function Swatches(frm As FormMain, intCar As Integer) As PictureBox()

        ' Take(intCar) gives Car3 three swatches and Car4 all four, in the same order as the
        ' indices within a set.
        Return {"Primary", "Secondary", "Specular", "Tertiary"}.Take(intCar).Select(Function(strName) Find(Of PictureBox)(frm, "PictureBox" & strName, intCar)).ToArray()

    End Function

    ''' <summary>
    ''' Each Theory runs once with 3 and once with 4, so every assertion covers both panels.
    ''' </summary>
    <Theory, InlineData(3), InlineData(4)>
    Public Sub ChoosingACarListsItsSetsAndASetPaintsItsSwatchesFromThePalette(intCar As Integer)

        RunProgram(
            Sub(frm)
                OpenFile(frm, CopyData())
                Dim cboName As ComboBox = Find(Of ComboBox)(frm, "ComboBoxName", intCar)
                Dim cboSets As ComboBox = Find(Of ComboBox)(frm, "ComboBoxColorSets", intCar)
                Dim aryPic() As PictureBox = Swatches(frm, intCar)

                ' Opening the file selects the first car, so its sets are listed in file order.
                Assert.Equal(FirstCarSets(intCar).Select(AddressOf Caption), cboSets.Items.Cast(Of String))
                For intSet As Integer = 0 To 2
                    cboSets.SelectedIndex = intSet
                    For intK As Integer = 0 To intCar - 1
                        ' The k-th swatch of a set must copy the colour and the Tag of the palette
                        ' entry at that set's k-th index. For example, Car3 set 2 is {3,4,4}, so
                        ' Primary shows entry 3 and both Secondary and Specular show entry 4.
                        Dim picPalette As PictureBox = frm.picColors(FirstCarSets(intCar)(intSet)(intK))
                        Assert.Equal(picPalette.BackColor.ToArgb(), aryPic(intK).BackColor.ToArgb())
                        Assert.Equal(picPalette.Tag, aryPic(intK).Tag)
                    Next
                Next

                ' A car without sets shows black swatches, no Remove, and Add adds what they show.
                cboName.SelectedIndex = cboName.Items.Count - 1
                ' The last car in each list ("noset" for Car3, "emptycar" for Car4) has no sets.
                Assert.Empty(cboSets.Items)
                Assert.All(aryPic, Sub(pic) Assert.Equal(Color.Black.ToArgb(), pic.BackColor.ToArgb()))
                ' With Or, both buttons are read, and both must be disabled.
                Assert.False(Find(Of Button)(frm, "ButtonRemove", intCar).Enabled Or Find(Of Button)(frm, "ButtonRemoveAll", intCar).Enabled)
                ' The step is queued before the click because Add shows a modal message that
                ' blocks PerformClick until the timer presses OK.
                Answer(Press("OK"))
                Find(Of Button)(frm, "ButtonAdd", intCar).PerformClick()
                ' New Integer(intCar - 1) {} holds intCar zeros, so the new set is palette entry 0
                ' on every swatch, e.g. "black, # 0, black, # 0, black, # 0" for Car3.
                Assert.Equal(Caption(New Integer(intCar - 1) {}), cboSets.SelectedItem)
            End Sub)

    End Sub

    <Theory, InlineData(3), InlineData(4)>
    Public Sub SwatchesPickedInTheColorPickerAreAddedAsANewSet(intCar As Integer)

        Dim strPath As String = CopyData()
        ' Car3 uses only the first three picks, 11, 4 and 10.
        Dim aryPicks() As Integer = {11, 4, 10, 2}.Take(intCar).ToArray()
        ' Holds what each picker showed before its OK closed it, since the form is gone
        ' afterwards.
        Dim lstPicker As New List(Of String)

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)
                Dim cboSets As ComboBox = Find(Of ComboBox)(frm, "ComboBoxColorSets", intCar)
                Dim aryPic() As PictureBox = Swatches(frm, intCar)

                For intK As Integer = 0 To intCar - 1
                    Dim intPick As Integer = aryPicks(intK)
                    ' One step is queued per swatch. It returns False for any form that is not the
                    ' colour picker, so the timer keeps waiting for the picker.
                    Answer(Function(dlg)
                               Dim frmPicker As FormColorPicker = TryCast(dlg, FormColorPicker)
                               If frmPicker Is Nothing Then Return False
                               ' The hover comes first so the picker's status label shows the
                               ' entry's Tag, and the click selects that entry.
                               Raise(frmPicker.picColors(intPick), "OnMouseHover")
                               Raise(frmPicker.picColors(intPick), "OnClick")
                               lstPicker.Add(frmPicker.ToolStripStatusLabelColorDetails.Text & " " & frmPicker.picColors(intPick).BorderStyle.ToString())
                               frmPicker.ButtonOK.PerformClick()
                               Return True
                           End Function)
                    ' The assertions below rely on this click returning only after the picker has
                    ' been answered.
                    Raise(aryPic(intK), "OnClick")
                    ' The picked entry showed its Tag and a Fixed3D border in the picker.
                    Assert.Equal(frm.picColors(intPick).Tag & " Fixed3D", lstPicker(intK))
                    Assert.Equal(frm.picColors(intPick).BackColor.ToArgb(), aryPic(intK).BackColor.ToArgb())
                    Assert.Equal(frm.picColors(intPick).Tag, aryPic(intK).Tag)
                Next

                Answer(Press("OK"))
                Find(Of Button)(frm, "ButtonAdd", intCar).PerformClick()
                ' The three original sets plus the new one, with the new one selected at index 3.
                Assert.Equal({4, 3}, {cboSets.Items.Count, cboSets.SelectedIndex})
                ' The message is the one on the confirmation that the step from the line above
                ' pressed OK on.
                Assert.Equal("Color set " & Caption(aryPicks) & " added.", lstDialogs.Last())
                frm.SaveToolStripMenuItem.PerformClick()
            End Sub)

        ' After the program has closed, the first car's line holds the original sets followed by
        ' the picks, e.g. "... 3,4,4, 11,4,10," for Car3.
        Assert.Contains(CarLine(intCar, FirstCarSets(intCar).Concat({aryPicks})), File.ReadAllLines(strPath))

    End Sub

    <Theory, InlineData(3), InlineData(4)>
    Public Sub RemoveTakesExactlyTheChosenSetAfterOKAndCancelKeepsIt(intCar As Integer)

        Dim strPath As String = CopyData()
        Dim arySets()() As Integer = FirstCarSets(intCar)

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)
                Dim cboSets As ComboBox = Find(Of ComboBox)(frm, "ComboBoxColorSets", intCar)
                Dim btnRemove As Button = Find(Of Button)(frm, "ButtonRemove", intCar)

                cboSets.SelectedIndex = 1
                ' Cancel on the confirmation must leave all three sets.
                Answer(Press("Cancel"))
                btnRemove.PerformClick()
                Assert.Equal(3, cboSets.Items.Count)

                ' The middle set, then the last one.
                Answer(Press("OK"))
                btnRemove.PerformClick()
                ' Removing index 1 leaves sets 0 and 2. Index 1 then points at what was the last
                ' set.
                Assert.Equal({Caption(arySets(0)), Caption(arySets(2))}, cboSets.Items.Cast(Of String))
                cboSets.SelectedIndex = 1
                Answer(Press("OK"))
                btnRemove.PerformClick()
                Assert.Equal({Caption(arySets(0))}, cboSets.Items.Cast(Of String))
                frm.SaveToolStripMenuItem.PerformClick()
            End Sub)

        ' Only set 0 is saved for the first car.
        Assert.Contains(CarLine(intCar, {arySets(0)}), File.ReadAllLines(strPath))

    End Sub

    <Theory, InlineData(3), InlineData(4)>
    Public Sub RemoveAllEmptiesTheCarAndKeepsItsName(intCar As Integer)

        Dim strPath As String = CopyData()

        RunProgram(
            Sub(frm)
                OpenFile(frm, strPath)
                Dim cboSets As ComboBox = Find(Of ComboBox)(frm, "ComboBoxColorSets", intCar)

                Answer(Press("OK"))
                Find(Of Button)(frm, "ButtonRemoveAll", intCar).PerformClick()
                Assert.Empty(cboSets.Items)
                ' The car keeps its name and stays selected.
                Assert.Equal(0, Find(Of ComboBox)(frm, "ComboBoxName", intCar).SelectedIndex)
                Assert.All(Swatches(frm, intCar), Sub(pic) Assert.Equal(Color.Black.ToArgb(), pic.BackColor.ToArgb()))

                ' Remove and Remove All with no sets do nothing.
                Find(Of Button)(frm, "ButtonRemove", intCar).PerformClick()
                Find(Of Button)(frm, "ButtonRemoveAll", intCar).PerformClick()
                ' Only the Open file dialog and the Remove All confirmation were answered. A
                ' dialog shown by the clicks with no sets would have been counted or left the
                ' program hanging.
                Assert.Equal(2, lstDialogs.Count)
                frm.SaveToolStripMenuItem.PerformClick()
            End Sub)

        ' ReadAllLines gives whole lines, so this requires a line that is just the name and ", "
        ' with no sets and no tabs.
        Assert.Contains(If(intCar = 3, "admiral, ", "cavalcade, "), File.ReadAllLines(strPath))

    End Sub

End Class
