''' <summary>
''' A form whose label-click and load handlers are all empty, so it does nothing beyond showing its
''' designer layout.
''' </summary>
Public Class About
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
End Class
