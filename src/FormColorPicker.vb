''' <summary>
''' Builds a 16-column grid of 255 clickable colour boxes inside the group box, then overwrites each
''' box's colour and tag with those of the matching box on the main form. Each tag holds a
''' comma-separated description that includes "# n". Hovering over a box shows its tag in the status
''' strip. Clicking a box parses the number from its tag and marks that box with a 3D border,
''' flattening the previously selected one.
''' </summary>
Public Class FormColorPicker

    'Define
    Public picColors(254) As PictureBox
    ''' <summary>
    ''' Index of the last clicked box, read from its tag rather than from its position in the array.
    ''' </summary>
    Public intPictureBoxNumber As Integer
    ''' <summary>
    ''' Starts at 0, so the first click flattens box 0's border before raising the clicked one.
    ''' </summary>
    Dim intLastPicturBoxNumber As Integer

    Private Sub FormColorPicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Define
        Dim intX As Integer = 0
        Dim intPosX As Integer = 0
        Dim intPosY As Integer = 0

        'Generate Pictureboxes Used for Selecting colors
        intPosY = 16
        ' Rows run from y 16 to 376 and columns from x 8 to 368 in steps of 24, giving 16 of each;
        ' the exit at (344, 376) ends the last row after 15 boxes, so 15*16+15 = 255 boxes fill
        ' indices 0 to 254.
        Do
            intPosX = 8
            Do
                picColors(intX) = New PictureBox
                With picColors(intX)
                    .BackColor = Color.Black
                    .BorderStyle = BorderStyle.FixedSingle
                    .Location = New Point(intPosX, intPosY)
                    .Name = "PictureBoxColors" & intX
                    .Size = New Size(24, 24)
                    .Tag = "0,0,0, # " & intX & ", black, black"
                    AddHandler picColors(intX).Click, AddressOf PictureBox_Click
                    AddHandler picColors(intX).MouseHover, AddressOf PictureBox_MouseHover
                End With
                GroupBoxColors.Controls.Add(picColors(intX))
                intX += 1
                If intPosY = 376 And intPosX = 344 Then
                    Exit Do
                End If
                intPosX += 24
            Loop Until intPosX > 368
            intPosY += 24
        Loop Until intPosY > 376

        'Set Existing Colorpalette
        For intX = 0 To picColors.Length - 1
            ' Needs FormMain.picColors to have at least 255 entries; the copied tag replaces the
            ' default one, so clicks parse whatever text the main form stores.
            picColors(intX).BackColor = FormMain.picColors(intX).BackColor
            picColors(intX).Tag = FormMain.picColors(intX).Tag
        Next intX

    End Sub

    Private Sub PictureBox_Click(sender As Object, e As EventArgs)

        'Get Tag Content
        Dim strTagContent As String = CType(sender, PictureBox).Tag

        'Convert Tag Content to Array
        Dim arrTagContent() As Char = strTagContent.ToArray

        'Loop through char to check for #
        Dim intX As Integer = 0
        For intX = arrTagContent.Length - 1 To 0 Step -1
            If arrTagContent(intX) = "#" Then
                ' For the tag "0,0,0, # 5, black, black", '#' is at index 7 and the last comma or
                ' space is at 18, so this takes 9 characters from index 9, "5, black,"; the next
                ' line keeps the text before its first comma, "5".
                Dim strNumber As String = strTagContent.Substring(intX + 2, strTagContent.LastIndexOfAny(", ") - intX - 2)
                intPictureBoxNumber = CType(strNumber.Substring(0, strNumber.IndexOf(",")), Integer)
                Exit For
            End If
        Next intX

        'Indicate Selected Picturebox
        If intLastPicturBoxNumber = 0 Then 'Check if this is the first selected Picturebox
            ' Flattens the previously selected box before raising the clicked one, so only one box
            ' shows the selected border.
            picColors(intLastPicturBoxNumber).BorderStyle = BorderStyle.FixedSingle
            picColors(intPictureBoxNumber).BorderStyle = BorderStyle.Fixed3D
            intLastPicturBoxNumber = intPictureBoxNumber
        Else
            picColors(intLastPicturBoxNumber).BorderStyle = BorderStyle.FixedSingle
            picColors(intPictureBoxNumber).BorderStyle = BorderStyle.Fixed3D
            intLastPicturBoxNumber = intPictureBoxNumber
        End If

    End Sub

    Private Sub PictureBox_MouseHover(sender As Object, e As EventArgs)

        'Write Tag Content to Statusstrip
        ToolStripStatusLabelColorDetails.Text = CType(sender, PictureBox).Tag

    End Sub

End Class
