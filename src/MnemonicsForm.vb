''' <summary>
''' Keeps the window within a narrow size range and hides it instead of closing, resetting the main
''' form's button label.
''' </summary>
Public Class MnemonicsForm

    Private Sub MnemonicsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MinimumSize = New Size(521, 520)
        Me.MaximumSize = New Size(531, 530)
    End Sub

    Private Sub MnemonicsForm_closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps this instance alive, so it can be shown again.
        e.Cancel = True
        Me.Hide()
        Form1.ShowMnemonicsButton.Text = "Show mnemonics"
    End Sub
End Class
