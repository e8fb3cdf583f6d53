''' <summary>
''' Modal confirm-or-cancel form: the OK and Cancel handlers set DialogResult to OK or Cancel before
''' closing, so whoever called ShowDialog learns which button ended it.
''' </summary>
Public Class NumOfChDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NumChNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles NumChNumericUpDown.ValueChanged

    End Sub
End Class
