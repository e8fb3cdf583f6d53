Partial Public Class mainUSR
    Inherits System.Windows.Forms.Form

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' StudyPath is where Save EE image, Clone from EE file and the downloads start.
    ''' </summary>
    Private Sub MenuItemSetFolder_Click(sender As Object, e As EventArgs) Handles MenuItemSetFolder.Click
        Dim FB1 As New FolderBrowserDialog

        FB1.SelectedPath = StudyPath
        If FB1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StudyPath = FB1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Opens the help file that ships beside the program with the system's viewer.
    ''' </summary>
    Private Sub LaunchHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LaunchHelpToolStripMenuItem.Click
        Dim helpFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuaviVikHelp.txt")

        Try
            If File.Exists(helpFile) Then
                ' Mono opens no document by itself on Unix; xdg-open is the system's viewer there.
                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    Process.Start("xdg-open", """" & helpFile & """")
                Else
                    Process.Start(helpFile)
                End If
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        MsgBox("Cannot open the help file " & helpFile)
    End Sub

    Private Sub SetSURTimeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetSURTimeToolStripMenuItem.Click
        PCdatetime = DateTime.Now
        ToolCommand("t" & PCdatetime.ToString("yyMMddHHmmss"), "", False)
    End Sub

    Private Sub ZuluToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZuluToolStripMenuItem.Click
        PCdatetime = DateTime.UtcNow
        ToolCommand("t" & PCdatetime.ToString("yyMMddHHmmss"), "", False)
    End Sub

    Private Sub SUReraseStripMenuItem_Click(sender As Object, e As EventArgs) Handles SUReraseStripMenuItem.Click
        ToolCommand("e!", "Erase USR Memory?", False)
    End Sub

    Private Sub RestoreFactoryDefaultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreFactoryDefaultsToolStripMenuItem.Click
        ToolCommand("f!", "Restore Factory Defaults?", True)
    End Sub

    ''' <summary>
    ''' Sends a Tools command, once the user says Yes where a question is given. Then asks i? again,
    ''' or reads the whole receiver again when refreshAll is set.
    ''' </summary>
    Private Sub ToolCommand(ByVal command As String, ByVal question As String, ByVal refreshAll As Boolean)
        If SURstatus = "Connected" Then
            If question = "" OrElse MsgBox(question, vbYesNo) = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                SURoutputText.Text = SURreply(command)
                If SURstatus <> "Error" Then
                    If refreshAll Then ResetAndRefresh() Else ReadSURinfo()
                End If
                Me.Cursor = Cursors.Default
            End If
        Else
            MsgBox("'Connect' USR before proceding")
        End If

        ToolStripStatusSUR.Text = SURstatus
        Refresh()
    End Sub

    Private Sub DownloadStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadStripMenuItem.Click
        Download("d?", False)
    End Sub

    ''' <summary>
    ''' Only the records stored since the last download.
    ''' </summary>
    Private Sub SRdownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SRdownloadToolStripMenuItem.Click
        Download("s?", False)
    End Sub

    Private Sub HSDownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HSDownloadToolStripMenuItem.Click
        Download("d?", True)
    End Sub

    ''' <summary>
    ''' Writes the records that the command brings into a file between [DATA], the id and [END].
    ''' At high speed the receiver is told with h! and the port runs at 57600 for the download.
    ''' </summary>
    Private Sub Download(ByVal command As String, ByVal highSpeed As Boolean)
        Dim SE1 As New SaveFileDialog
        Dim line As String

        If SURstatus = "Connected" Then
            SE1.Filter = "Text Files (*.txt)|*.txt"
            SE1.DefaultExt = ".txt"
            SE1.InitialDirectory = StudyPath
            SE1.FileName = "USR_DATA_" & SURid & ".txt"
            If SE1.ShowDialog() <> Windows.Forms.DialogResult.OK OrElse SE1.FileName = "" Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            FileOpen(1, SE1.FileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            PrintLine(1, "[DATA]")
            PrintLine(1, "[" & SURid & "]")
            Try
                ' The bar steps once a record, up to the count that i? reports.
                ReadSURinfo()
                ToolStripProgressBarDownload.Value = 0
                ToolStripProgressBarDownload.Maximum = Val(SURrecordsText.Text)
                If highSpeed Then
                    SURreply("h!")
                    serialPort.BaudRate = 57600
                End If
                SURreply(command)
                line = serialPort.ReadLine().TrimEnd(Chr(13))
                Do While line <> "END"
                    PrintLine(1, line)
                    ToolStripProgressBarDownload.Value += 1
                    line = serialPort.ReadLine().TrimEnd(Chr(13))
                Loop
                PrintLine(1, "[END]")
                SURoutputText.Text = "Done"
            Catch ex As Exception
                SURstatus = "Error"
            End Try
            serialPort.BaudRate = 9600
            FileClose(1)
            Me.Cursor = Cursors.Default
        Else
            MsgBox("'Connect' USR before proceding")
        End If

        ToolStripStatusSUR.Text = SURstatus
        Refresh()
    End Sub

    ''' <summary>
    ''' An X table file starts with [XTABLE]; each line up to [END] is in the form of the w? dump,
    ''' and each of its 16 bytes is written to its address.
    ''' </summary>
    Private Sub UploadXTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadXTableToolStripMenuItem.Click
        Dim OF1 As New OpenFileDialog
        Dim lines() As String
        Dim last, n, i As Integer
        Dim address As String

        If SURstatus = "Connected" Then
            OF1.Filter = "X Table Files (*.txt)|*.txt"
            OF1.DefaultExt = ".txt"
            OF1.InitialDirectory = StudyPath
            Try
                If OF1.ShowDialog() <> Windows.Forms.DialogResult.OK OrElse OF1.FileName = "" Then
                    Exit Sub
                End If
                lines = File.ReadAllLines(OF1.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            If lines.Length = 0 OrElse lines(0) <> "[XTABLE]" Then
                MsgBox("Invalid X table file")
                Exit Sub
            End If

            last = Array.IndexOf(lines, "[END]")
            If last < 0 Then last = lines.Length
            Me.Cursor = Cursors.WaitCursor
            ToolStripProgressBarDownload.Value = 0
            ToolStripProgressBarDownload.Maximum = (last - 1) * 16
            For n = 1 To last - 1
                For i = 0 To 15
                    address = Hex(Val("&H" & Mid(lines(n), 1, 2)) + i)
                    If Len(address) = 1 Then
                        address = "0" & address
                    End If
                    WriteEE(address, Mid(lines(n), 6 + (i * 3), 2))
                    ToolStripProgressBarDownload.Value += 1
                Next i
                Refresh()
            Next n
            ResetAndRefresh()
            Me.Cursor = Cursors.Default
        Else
            MsgBox("'Connect' USR before proceding")
        End If

        ToolStripStatusSUR.Text = SURstatus
        Refresh()
    End Sub

End Class
