''' <summary>
''' Port and escape delay (300, 500 or 900) are left in ddPort and ComboBoxESCdelay; only OK returns
''' DialogResult.OK.
''' </summary>
Public Class connectForm


    ''' <summary>
    ''' Sets DialogResult before Close so that a ShowDialog caller sees OK once the form has closed.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves any changed selections in the controls, so a caller should check DialogResult
    ''' before it reads them.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SURsync_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Changing the port does nothing here; the selection is only read after the form closes.
    ''' </summary>
    Private Sub ddPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddPort.SelectedIndexChanged

    End Sub

    Private Sub ddBaudRate_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub connectForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
