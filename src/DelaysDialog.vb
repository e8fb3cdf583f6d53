''' <summary>
''' Dialog whose OK and Cancel buttons each record the matching DialogResult and then close, so the
''' code that opened it can tell which was chosen.
''' </summary>
Public Class DelaysDialog

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Set before Close so the result is already in place when the form closes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ChDelayNumericUpDown_ValueChanged(sender As Object, e As EventArgs)

    End Sub
End Class
