' Event handlers on the main form change single EEPROM bytes on a connected USR and copy its whole
' EEPROM to or from a text image file. The editing and file handlers act only when SURstatus is
' "Connected". Each edit passes a hex address and a two-character hex value to WriteEE, then reads
' the same address back with ReadEE. Only if SURstatus has not become "Error" is characters 4–5 of
' the reply parsed into the form's state (Freq, SURchannels, SURscDelay and the EEimage mirror)
' and its label. Saving writes a "w?" dump between a header and "[END]", and opening writes such a
' file back byte by byte.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class mainUSR
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Edits EEPROM address 08, the channel 8 value. The byte holds the shown value as (value − 30)
    ''' × 2, so the label and dialog show Freq/2 + 30 in steps of 0.5; a stored byte of 31 shows as
    ''' 45.5.
    ''' </summary>
    Private Sub Ch8Label_Click(sender As Object, e As EventArgs) Handles Ch8Label.Click

        If SURstatus = "Connected" Then
            ' The dialog opens on the value last read from the device, so Cancel leaves the device
            ' and the form unchanged.
            ChDialog.ChNumericUpDown.Value = (Freq(8) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                ' Encodes the dialog value: 45.5 gives (45.5 − 30) × 2 = 31, which is "1F". Int
                ' truncates, so any value between two half steps is stored as the lower one.
                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                ' Hex gives no leading zero, so a single digit is padded to keep the value two
                ' characters wide; 33.0 gives 6, which becomes "06".
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                ' The write is followed by a read of the same address, and the form is updated
                ' from the device's reply rather than from the dialog, so label and EEimage show
                ' what was actually stored.
                WriteEE("08", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("08")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        ' Characters 4–5 of the reply are the stored byte in hex; Convert.ToInt16
                        ' with base 16 turns "1F" back into 31.
                        Freq(8) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(8) = Freq(8)
                        Ch8Label.Text = Str((Freq(8) / 2) + 30)
                    End If
                End If
            End If
            ' The cursor reset and refresh sit outside the OK branch, so they run whether or not
            ' the dialog was accepted.
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If

    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 09 and Freq(9).
    ''' </summary>
    Private Sub Ch9Label_Click(sender As Object, e As EventArgs) Handles Ch9Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(9) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("09", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("09")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(9) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(9) = Freq(9)
                        Ch9Label.Text = Str((Freq(9) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0a and Freq(10); the address is given in lowercase
    ''' hex as shown.
    ''' </summary>
    Private Sub Ch10Label_Click(sender As Object, e As EventArgs) Handles Ch10Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(10) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0a", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0a")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(10) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(10) = Freq(10)
                        Ch10Label.Text = Str((Freq(10) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0b and Freq(11).
    ''' </summary>
    Private Sub Ch11Label_Click(sender As Object, e As EventArgs) Handles Ch11Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(11) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0b", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0b")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(11) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(11) = Freq(11)
                        Ch11Label.Text = Str((Freq(11) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0c and Freq(12).
    ''' </summary>
    Private Sub Ch12Label_Click(sender As Object, e As EventArgs) Handles Ch12Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(12) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0c", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0c")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(12) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(12) = Freq(12)
                        Ch12Label.Text = Str((Freq(12) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0d and Freq(13).
    ''' </summary>
    Private Sub Ch13Label_Click(sender As Object, e As EventArgs) Handles Ch13Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(13) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0d", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0d")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(13) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(13) = Freq(13)
                        Ch13Label.Text = Str((Freq(13) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If


    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0e and Freq(14).
    ''' </summary>
    Private Sub Ch14Label_Click(sender As Object, e As EventArgs) Handles Ch14Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(14) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0e", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0e")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(14) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(14) = Freq(14)
                        Ch14Label.Text = Str((Freq(14) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as channel 8, for address 0f and Freq(15).
    ''' </summary>
    Private Sub Ch15Label_Click(sender As Object, e As EventArgs) Handles Ch15Label.Click

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = (Freq(15) / 2) + 30
            ChDialog.ShowDialog()

            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))

                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("0f", EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE("0f")
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        Freq(15) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(15) = Freq(15)
                        Ch15Label.Text = Str((Freq(15) / 2) + 30)
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If

    End Sub

    ''' <summary>
    ''' Edits the channel count stored at EE_CHANNELS. Unlike the channel handlers, this count is
    ''' written as a plain number and not in the half-step encoding.
    ''' </summary>
    Private Sub NumberOfChLabel_Click(sender As Object, e As EventArgs) Handles NumberOfChLabel.Click
        Dim NumOfChDialog = New NumOfChDialog

        If SURstatus = "Connected" Then
            NumOfChDialog.NumChNumericUpDown.Value = SURchannels
            NumOfChDialog.ShowDialog()

            If NumOfChDialog.DialogResult = Windows.Forms.DialogResult.OK Then

                Dim EEvalue As String = Hex(Int(NumOfChDialog.NumChNumericUpDown.Value))
                ' Any count that needs two hex digits is clamped to "f", so the stored value is at
                ' most 15. For example, 20 gives "14" and becomes "0f", while 12 gives "C" and
                ' becomes "0C".
                If Len(EEvalue) > 1 Then
                    EEvalue = "f"
                End If
                EEvalue = "0" & EEvalue

                Cursor = Cursors.WaitCursor
                ' The address is built with Hex(EE_CHANNELS) for both the write and the read, so
                ' both calls reach the same location.
                WriteEE(Hex(EE_CHANNELS), EEvalue)
                If SURstatus <> "Error" Then
                    EEvalue = ReadEE(Hex(EE_CHANNELS))
                    SURoutputText.Text = EEvalue

                    If SURstatus <> "Error" Then
                        ' SURchannels, its EEimage entry and the label all take the read-back
                        ' value, so a clamped count shows up on the form as 15.
                        SURchannels = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(EE_CHANNELS) = SURchannels
                        NumberOfChLabel.Text = SURchannels
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Refresh()

        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Edits the delay byte stored at EE_DELAYS. The value is written as a plain number, padded to
    ''' two hex digits.
    ''' </summary>
    Private Sub ScDelayLabel_Click(sender As Object, e As EventArgs) Handles ScDelayLabel.Click
        Dim DelaysDialog = New DelaysDialog

        If SURstatus = "Connected" Then
        DelaysDialog.ScDelayNumericUpDown.Value = SURscDelay
        DelaysDialog.ShowDialog()

        If DelaysDialog.DialogResult = Windows.Forms.DialogResult.OK Then

            Dim EEvalue As String = Hex(Int(DelaysDialog.ScDelayNumericUpDown.Value))
            ' A delay of 5 gives "5", which becomes "05". Values of 16 or more already have two
            ' digits and are sent unchanged.
            If Len(EEvalue) = 1 Then
                EEvalue = "0" & EEvalue
            End If

            Cursor = Cursors.WaitCursor
            WriteEE(Hex(EE_DELAYS), EEvalue)
            If SURstatus <> "Error" Then
                EEvalue = ReadEE(Hex(EE_DELAYS))
            End If
            ' This second check also runs when the read was skipped. A failed write has already
            ' left SURstatus at "Error", so the state update is skipped as well.
            If SURstatus <> "Error" Then
                SURoutputText.Text = EEvalue
                SURscDelay = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                EEimage(EE_DELAYS) = SURscDelay
                ' UpdateLabels is called here instead of setting ScDelayLabel directly.
                UpdateLabels()
            End If
            ' Here the cursor is reset only inside the OK branch, which is the only branch that
            ' sets the wait cursor.
            Cursor = Cursors.Default
            Refresh()
        End If
        Else
            MsgBox("'Connect' USR before proceding")

        End If
    End Sub

    ''' <summary>
    ''' Writes the data lines of a saved EEPROM image file back to the device, after the user
    ''' confirms the USR id read from the file. Each byte is written, read back and echoed to
    ''' SURoutputText.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim i As Integer

        If SURstatus = "Connected" Then
            ToolStripProgressBarDownload.Value = 0
            ' The maximum is 60 = 15 + 13 + 16 + 16, the number of bytes written by the four loops
            ' below, so the bar ends full.
            ToolStripProgressBarDownload.Maximum = 60

            Dim EEpromFilename, line1, line2base, line3base, line4base, line5base, prompt, TextLine00, TextLineaa, TextLine As String
            Dim OF1 As New OpenFileDialog
            Dim OFDresult As DialogResult

            Try
                OF1.Filter = "EE Image Files (*.txt)|*.txt"
                OF1.DefaultExt = ".txt"
                OF1.DefaultExt = ".lst"
                OF1.InitialDirectory = StudyPath

                OFDresult = OF1.ShowDialog()
                If OFDresult <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                EEpromFilename = OF1.FileName
                If EEpromFilename = "" Then
                    Exit Sub
                End If

                ' File number 1 is the same handle that SaveToolStripMenuItem_Click uses. The
                ' Catch below closes it if reading fails partway.
                FileOpen(1, EEpromFilename, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
                TextLine00 = LineInput(1) ' should be "[EEPROM]"
                If TextLine00 <> "[EEPROM]" Then
                    FileClose(1)
                    MsgBox("Invalid EEPROM image file")
                    Exit Sub
                End If
                line1 = LineInput(1) ' USR id
                line2base = LineInput(1) ' Int EEPROM lower part
                line3base = LineInput(1) ' Int EEPROM upper part
                line4base = LineInput(1) ' Ext EEPROM lower part
                line5base = LineInput(1) ' Ext EEPROM upper part
                FileClose(1)

            Catch ex As Exception
                FileClose(1)
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' The id line is written by Save as "[" & SURid & "]", so Mid drops its first and last
            ' character to show the bare id.
            prompt = "Clone from USR s/n " & Mid(line1, 2, Len(line1) - 2) & " ?"
            Dim myCloneResult As Integer = MsgBox(prompt, vbYesNo, "Clone")
            If myCloneResult = vbNo Then Exit Sub

            SURoutputText.Text = ""

            ' Each byte is two hex characters at position 6 + 3·i of its line, so i = 1 reads
            ' characters 9–10. This loop starts at 1, so address 00 is never written.
            For i = 1 To 15
                TextLineaa = Mid(line2base, 6 + (i * 3), 2)
                WriteEE("0" & Hex(i), TextLineaa)
                TextLine = ReadEE("0" & Hex(i))
                SURoutputText.Text = SURoutputText.Text & TextLine & ","
                ToolStripProgressBarDownload.Value += 1
                Refresh()
            Next i

            ' From the upper internal line, only addresses 10 through 1C (13 bytes) are written,
            ' taken from the same positions as in the other lines.
            For i = 0 To 12
                TextLineaa = Mid(line3base, 6 + (i * 3), 2)
                WriteEE("1" & Hex(i), TextLineaa)
                TextLine = ReadEE("1" & Hex(i))
                SURoutputText.Text = SURoutputText.Text & TextLine & ","
                ToolStripProgressBarDownload.Value += 1
                Refresh()
            Next i

            ' Each address is the row digit followed by one hex digit of i, which never exceeds
            ' 15. This loop covers 20 through 2F.
            For i = 0 To 15
                TextLineaa = Mid(line4base, 6 + (i * 3), 2)
                WriteEE("2" & Hex(i), TextLineaa)
                TextLine = ReadEE("2" & Hex(i))
                SURoutputText.Text = SURoutputText.Text & TextLine & ","
                ToolStripProgressBarDownload.Value += 1
                Refresh()
            Next i

            ' Addresses 30 through 3F. The last read-back value gets no trailing comma, so the
            ' echoed list has no separator at its end.
            For i = 0 To 15
                TextLineaa = Mid(line5base, 6 + (i * 3), 2)
                WriteEE("3" & Hex(i), TextLineaa)
                TextLine = ReadEE("3" & Hex(i))
                SURoutputText.Text = SURoutputText.Text & TextLine
                If i <> 15 Then
                    SURoutputText.Text = SURoutputText.Text & ","
                End If
                ToolStripProgressBarDownload.Value += 1
                Refresh()
            Next i

            ' ResetAndRefresh runs after every clone, and it is also what the Connect item does
            ' when the USR is already connected.
            ResetAndRefresh()

        Else
            MsgBox("'Connect' USR before proceding")
        End If

        ToolStripStatusSUR.Text = SURstatus
        Refresh()
    End Sub

    ''' <summary>
    ''' Saves the device's EEPROM as a text image. The file has a "[EEPROM]" header and the
    ''' bracketed SURid, then the lines of the "w?" reply, then "[END]". This is the layout the Open
    ''' handler expects.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim i As Int16
        Dim SE1 As New SaveFileDialog
        Dim sdr As DialogResult
        Dim filename As String

        If SURstatus = "Connected" Then

            firsttworecords = 0

            SE1.Filter = "Text Files (*.txt)|*.txt"
            SE1.DefaultExt = ".txt"
            SE1.InitialDirectory = StudyPath
            ' The suggested file name embeds the current SURid, for example USR_EE_ followed by
            ' the id and ".txt".
            SE1.FileName = "USR_EE_" & SURid & ".txt"


            sdr = SE1.ShowDialog

            If sdr <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            filename = SE1.FileName
            If filename = "" Then
                Exit Sub
            End If

            ' The file is created before the device is queried, so a failed read leaves a file
            ' that holds only the two header lines.
            FileOpen(1, filename, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            Refresh()

            PrintLine(1, "[EEPROM]")
            PrintLine(1, "[" & SURid & "]")
            Try

                ' The loop polls up to 10 times at 20 ms intervals, about 200 ms in all, until
                ' more than 840 bytes are waiting. It then waits another 20 ms so the rest of the
                ' reply can arrive before the read.
                SURcommand("w?")
                instring = ""

                For i = 1 To 10
                    Thread.Sleep(20)
                    If serialPort.BytesToRead > 840 Then Exit For
                Next i

                Thread.Sleep(20)

                rcount = serialPort.BytesToRead
                ' A reply of 840 bytes or fewer is treated as incomplete: the file is closed and
                ' the handler stops without writing "[END]".
                If serialPort.BytesToRead > 840 Then
                    serialPort.Read(readbuffer, 0, rcount)
                Else
                    FileClose(1)
                    MsgBox("Read Error")
                    Exit Sub
                End If
                instring = ""
                ' The loop starts at index 2, so the first two received bytes are never copied. CR
                ' and LF are stripped, and each LF ends one line of the file. Any characters after
                ' the last LF are dropped.
                For i = 3 To rcount
                    If readbuffer(i - 1) <> Chr(10) And readbuffer(i - 1) <> Chr(13) Then
                        instring = instring & readbuffer(i - 1)
                    End If
                    If readbuffer(i - 1) = Chr(10) Then
                        PrintLine(1, instring)
                        instring = ""
                    End If
                Next i
                PrintLine(1, "[END]")

            Catch ex As Exception
                ' An exception sets SURstatus to "Error". This suppresses the "Done" message below
                ' and shows on the status strip at the end.
                SURstatus = "Error"
                MessageBox.Show(ex.Message)
            End Try

            FileClose(1)

            If SURstatus <> "Error" Then SURoutputText.Text = "Done"

        Else
            MsgBox("'Connect' USR before proceding")

        End If

        ToolStripStatusSUR.Text = SURstatus
    End Sub

    ''' <summary>
    ''' Acts as a toggle. When already connected it resets and refreshes the device; otherwise it
    ''' runs ConnectSync. The status strip then shows the resulting SURstatus either way.
    ''' </summary>
    Private Sub ConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToolStripMenuItem.Click

        If SURstatus = "Connected" Then
            ResetAndRefresh()
        Else
            ConnectSync()
        End If

        ToolStripStatusSUR.Text = SURstatus
        Refresh()

    End Sub
End Class
