''' <summary>
''' Prompts for text, taking the caption from txtTitle and the length limit from txtLength. OK
''' returns the typed text in txtResponse, and Cancel returns an empty string there.
''' </summary>
Public Class FormTextInput

    Private Sub FormTextInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = txtTitle
        TextInput.Text = ""
        TextInput.MaxLength = txtLength
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        txtResponse = ""
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        txtResponse = TextInput.Text
        Me.Close()
    End Sub
End Class
