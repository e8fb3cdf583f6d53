Partial Public Class mainUSR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a command to the receiver. Its reply is left in serialPort for the caller to read.
    ''' </summary>
    Private Sub SURcommand(ByVal command As String)
        serialPort.DiscardInBuffer()
        serialPort.Write(command)
    End Sub

    ''' <summary>
    ''' Sends a command and returns the reply line without CR LF. No reply within ChrDelay ms (the
    ''' port's ReadTimeout), a closed port, or a reply that does not begin with the echo sets
    ''' SURstatus to "Error".
    ''' </summary>
    Private Function SURreply(ByVal command As String) As String
        Dim reply As String = ""

        Try
            SURcommand(command)
            reply = serialPort.ReadLine().TrimEnd(Chr(13))
            If Not reply.StartsWith(command) Then
                SURstatus = "Error"
            End If
        Catch ex As Exception
            SURstatus = "Error"
        End Try
        Return reply
    End Function

    ''' <summary>
    ''' Returns the reply to rAA, such as "r2A28": characters 4-5 are the data byte.
    ''' </summary>
    Private Function ReadEE(ByVal address As String) As String
        Return SURreply("r" & address)
    End Function

    Private Sub WriteEE(ByVal address As String, ByVal data As String)
        SURreply("w" & address & data)
    End Sub

    ''' <summary>
    ''' Asks i? and shows the receiver's id, clock and number of stored records.
    ''' </summary>
    Private Sub ReadSURinfo()
        Dim info() As String = Mid(SURreply("i?"), 3).Split(","c)

        If SURstatus <> "Error" Then
            SURid = info(0)
            SURversion = Val(info(1))
            SURidText.Text = SURid
            SURtimeText.Text = info(2)
            SURrecordsText.Text = info(3)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose the port and ESC delay, opens the port and reads the receiver.
    ''' SURstatus is "Connected" when it answers, else "Error" with the port closed.
    ''' </summary>
    Private Sub ConnectSync()
        connectForm.ddPort.Items.Clear()
        connectForm.ddPort.Items.AddRange(SerialPort.GetPortNames())
        If comsel >= 0 And comsel < connectForm.ddPort.Items.Count Then
            connectForm.ddPort.SelectedIndex = comsel
        End If
        connectForm.ComboBoxESCdelay.Text = ESCdelay
        If connectForm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        comsel = connectForm.ddPort.SelectedIndex
        ESCdelay = Val(connectForm.ComboBoxESCdelay.Text)
        Me.Cursor = Cursors.WaitCursor
        Try
            If serialPort.IsOpen Then serialPort.Close()
            serialPort.PortName = connectForm.ddPort.Text
            serialPort.ReadTimeout = ChrDelay
            serialPort.Open()
            SURstatus = "Connected"
            ResetAndRefresh()
        Catch ex As Exception
            SURoutputText.Text = ex.Message
            SURstatus = "Error"
        End Try
        If SURstatus = "Error" Then serialPort.Close()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stops the receiver with ESC, then reads its id and its whole EE image into EEimage and the
    ''' cached values, and shows them.
    ''' </summary>
    Private Sub ResetAndRefresh()
        Dim line As String
        Dim a, i As Integer

        Try
            ' SURcommand discards what came in during the wait before it sends i?.
            SURcommand(Chr(27))
            Thread.Sleep(ESCdelay)
            ReadSURinfo()
            If SURstatus = "Error" Then Exit Sub

            ' The w? dump is 16 lines of 16 bytes, the first one behind the 2-character echo.
            SURcommand("w?")
            For a = 0 To 240 Step 16
                line = serialPort.ReadLine()
                If a = 0 Then line = Mid(line, 3)
                For i = 0 To 15
                    EEimage(a + i) = Convert.ToInt16(Mid(line, 6 + (i * 3), 2), 16)
                Next i
            Next a
        Catch ex As Exception
            SURstatus = "Error"
            Exit Sub
        End Try

        For i = 1 To 15
            Freq(i) = EEimage(i)
        Next i
        SURpimin = EEimage(EE_PIMIN)
        SURpimax = EEimage(EE_PIMAX)
        SURgain = EEimage(EE_GAIN)
        SURfilter = EEimage(EE_FILTER)
        SURflags = EEimage(EE_FLAGS)
        SURscDelay = EEimage(EE_DELAYS)
        SURchannels = EEimage(EE_CHANNELS)
        UpdateLabels()
    End Sub

    ''' <summary>
    ''' Shows the cached values the way the click handlers do.
    ''' </summary>
    Private Sub UpdateLabels()
        Dim n As Integer

        PIMINLabel.Text = SURpimin * 5
        PIMAXLabel.Text = SURpimax * 20
        GainLabel.Text = SURgain
        FilterLabel.Text = SURfilter
        For n = 1 To 15
            Controls.Find("Ch" & n & "Label", True)(0).Text = Str(Freq(n) / 2 + 30)
        Next n
        NumberOfChLabel.Text = SURchannels
        ScDelayLabel.Text = SURscDelay
    End Sub

End Class
