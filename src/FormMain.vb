''' <summary>
''' Menu handlers of the main window: Open passes the chosen file to OpenOWLFile and warns when it
''' is refused, Transfer shows FormTransfer as an MDI child of this window, and Print hands off to
''' FormOWLSResults.
''' </summary>
Public Class FormMain

    Private Sub OpenODFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenODFileToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            If OpenOWLFile(OpenFileDialog1.FileName) = False Then
                MsgBox(OpenFileDialog1.FileName & " is not an optical data file.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub TransferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferToolStripMenuItem.Click
        FormTransfer.MdiParent = Me
        FormTransfer.Show()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        FormOWLSResults.Print()
    End Sub

End Class
