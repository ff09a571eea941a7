Public Class FormColorDetails

    Private Sub FormColorDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reads the number and colour chosen in FormMain, so both must be set before this dialog
        ' loads.
        LabelColorNumber.Text = "# " & FormMain.intPictureBoxNumber 'Set Color Number
        PictureBoxColor.BackColor = FormMain.picColors(FormMain.intPictureBoxNumber).BackColor 'Set Color

        ComboBoxRadioPrefix.SelectedIndex = 0 'Selected Index to 0
        ComboBoxRadioColor.SelectedIndex = 0 'Selected Index to 0
        TextBoxColorName.Text = "custom" 'Set Text to Custom

    End Sub

End Class
