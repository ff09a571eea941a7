''' <summary>
''' Windows Forms form whose Load handler is empty, adding no load-time behavior.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
