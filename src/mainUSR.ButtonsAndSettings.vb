' Handles the main window's buttons and clickable value labels, which read or write byte-sized
' values on the connected unit through ReadEE and WriteEE. Every device action first checks that
' the shared SURstatus string equals "Connected". It starts as "Not Connected" on load and is
' changed only by the connect or sync path. Each settings handler follows the same order: seed a
' dialog from the cached value, scale the entry to a byte, write it as two hex digits, read the
' same address back, and only then update the cached field, the EEimage mirror and the label.
' Replies are parsed as hex from characters four and five.
Partial Public Class mainUSR
    Inherits System.Windows.Forms.Form

#Region "MAIN CONTROL CENTER"
    Private Sub SURmanagerMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every handler compares SURstatus to "Connected", so this starting value keeps all device
        ' calls disabled until the connect path changes it.
        SURstatus = "Not Connected"
        ToolStripStatusSUR.Text = SURstatus
        ' StudyPath is given a fixed folder at start-up, and nothing in this file reads it.
        StudyPath = "c:\Program Files\Velnovel\SURsoft DPC\"
        Me.Refresh()
    End Sub
#End Region

#Region "EVENT SELECTIONS"
    Private Sub ReadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadButton.Click

        If SURstatus = "Connected" Then
            Dim I As String
            Dim strRecieve As String

            ' Hex gives no leading zero, so address 10 becomes "A", and the padding below turns it
            ' into "0A". That is the same two-digit form the channel handlers pass as "01" to
            ' "07".
            I = Hex(AddressNumericUpDown.Value)
            If Len(I) = 1 Then
                I = "0" & I
            End If
            strRecieve = ReadEE(I)
            ' If the read left SURstatus at "Error", parsing is skipped and the spin box keeps its
            ' old value.
            If (Not SURstatus = "Error") Then
                ' Characters four and five of the reply hold the data byte in hex. For example,
                ' "3C" there parses to 60.
                DataNumericUpDown.Value = Convert.ToInt16(Mid(strRecieve, 4, 2), 16)
            End If
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    Private Sub WriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteButton.Click

        If SURstatus = "Connected" Then
            Dim I, D As String

            I = Hex(AddressNumericUpDown.Value)
            If Len(I) = 1 Then
                I = "0" & I
            End If
            ' The data byte is padded the same way as the address, so 5 is sent as "05".
            D = Hex(DataNumericUpDown.Value)
            If Len(D) = 1 Then
                D = "0" & D
            End If
            WriteEE(I, D)
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    Private Sub ConSyncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConSyncButton.Click

        ' When already connected, a click resyncs through ResetAndRefresh under a wait cursor.
        ' Otherwise it tries to connect.
        If SURstatus = "Connected" Then
            Me.Cursor = Cursors.WaitCursor
            ResetAndRefresh()
            Me.Cursor = Cursors.Default
        Else
            ConnectSync()
        End If
        ' This runs after both branches, so the status strip shows whatever SURstatus the connect
        ' or refresh left behind.
        ToolStripStatusSUR.Text = SURstatus
        Me.Refresh()

    End Sub

    Private Sub PIMINLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIMINLabel.Click

        Dim EEvalue As String
        Dim dialog As PIMINDialog

        ' A new dialog is built on every click. It is created even when not connected, but it is
        ' shown only when connected.
        dialog = New PIMINDialog

        If SURstatus = "Connected" Then
            ' SURpimin is stored in steps of 5 and displayed multiplied, so a stored 25 shows as
            ' 125.
            dialog.PIMINNumericUpDown.Value = SURpimin * 5
            dialog.ShowDialog()
            If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Int truncates the division, so an entry of 127 gives 25.4, then 25, then "19".
                ' After the read-back the label shows 125, not 127.
                EEvalue = Hex(Int(dialog.PIMINNumericUpDown.Value / 5))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If
                Me.Cursor = Cursors.WaitCursor
                ' EE_PIMIN is used both as the address here and as the EEimage index below, which
                ' keeps the mirror aligned with the device.
                WriteEE(Hex(EE_PIMIN), EEvalue)
                ' The read-back runs only when the write did not leave SURstatus at "Error".
                ' Otherwise the cached value and label stay as they were.
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE(Hex(EE_PIMIN))
                    ' The raw reply is shown unparsed in the output box.
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' The cached value comes from the device's reply rather than from the
                        ' dialog, so the label reflects what was actually stored.
                        SURpimin = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(EE_PIMIN) = SURpimin
                        PIMINLabel.Text = SURpimin * 5
                    End If
                End If
            End If
            ' This runs whether the dialog returned OK or was cancelled, so the cursor is always
            ' restored.
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    Private Sub PIMAXLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIMAXLabel.Click

        Dim EEvalue As String
        Dim dialog As PIMAXDialog

        dialog = New PIMAXDialog

        If SURstatus = "Connected" Then
            ' SURpimax is kept in steps of 20, so a stored 15 displays as 300.
            dialog.PIMAXNumericUpDown.Value = SURpimax * 20
            dialog.ShowDialog()
            If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Truncation applies here too: 310 divided by 20 gives 15.5, then 15, then "0F".
                ' The label then reads 300.
                EEvalue = Hex(Int(dialog.PIMAXNumericUpDown.Value / 20))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_PIMAX), EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE(Hex(EE_PIMAX))
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        SURpimax = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(EE_PIMAX) = SURpimax
                        PIMAXLabel.Text = SURpimax * 20
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    Private Sub GainLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GainLabel.Click

        Dim EEvalue As String
        Dim dialog As GainDialog

        dialog = New GainDialog

        If SURstatus = "Connected" Then
            ' Gain is stored and shown unscaled.
            dialog.GainNumericUpDown.Value = SURgain
            dialog.ShowDialog()
            If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Entries above 50 are cut to 50 on the dialog control itself, because the
                ' encoding on the next line reads from that control. An entry of 60 is therefore
                ' sent as "32".
                If dialog.GainNumericUpDown.Value > 50 Then
                    dialog.GainNumericUpDown.Value = 50
                End If
                EEvalue = Hex(Int(dialog.GainNumericUpDown.Value))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_GAIN), EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE(Hex(EE_GAIN))
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        SURgain = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(EE_GAIN) = SURgain
                        GainLabel.Text = SURgain
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    Private Sub FilterLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterLabel.Click

        Dim EEvalue As String
        Dim dialog As FilterDialog

        dialog = New FilterDialog

        If SURstatus = "Connected" Then
            ' The filter value is written as a raw byte, with no scaling or cap.
            dialog.FilterNumericUpDown.Value = SURfilter
            dialog.ShowDialog()
            If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int(dialog.FilterNumericUpDown.Value))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_FILTER), EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE(Hex(EE_FILTER))
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        SURfilter = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(EE_FILTER) = SURfilter
                        FilterLabel.Text = SURfilter
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    ''' <summary>
    ''' Channel labels 1 to 7 each edit one byte at the address matching their number, and use the
    ''' same index in Freq and EEimage.
    ''' </summary>
    Private Sub Ch1Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch1Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ' Channels are shown with half-step resolution as Freq / 2 + 30, so a stored 31
            ' displays as 45.5. ChDialog is shared by all seven channel handlers, so each one sets
            ' the spin box before showing it.
            ChDialog.ChNumericUpDown.Value = Freq(1) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' This inverts the display formula: 45.5 becomes (45.5 - 30) * 2 = 31, which is
                ' sent as "1F". Int drops any remainder finer than a half step.
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                ' Channel 1 lives at address "01", written as a literal rather than through a
                ' named constant.
                WriteEE("01", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("01")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        Freq(1) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(1) = Freq(1)
                        ' Str reserves a leading space for the sign of non-negative numbers, so
                        ' the label reads " 45.5".
                        Ch1Label.Text = Str(Freq(1) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub

    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 2 at address "02".
    ''' </summary>
    Private Sub Ch2Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch2Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(2) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE("02", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("02")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' The reply parsed for address "02" refreshes both Freq(2) and its EEimage
                        ' mirror before the label is rebuilt.
                        Freq(2) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(2) = Freq(2)
                        Ch2Label.Text = Str(Freq(2) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 3 at address "03".
    ''' </summary>
    Private Sub Ch3Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch3Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(3) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE("03", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("03")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' The parsed reply updates Freq(3), which seeds ChDialog the next time
                        ' this label is clicked.
                        Freq(3) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(3) = Freq(3)
                        Ch3Label.Text = Str(Freq(3) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 4 at address "04".
    ''' </summary>
    Private Sub Ch4Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch4Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(4) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE("04", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("04")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' Freq(4) changes only after a successful write and read-back.
                        Freq(4) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(4) = Freq(4)
                        Ch4Label.Text = Str(Freq(4) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 5 at address "05".
    ''' </summary>
    Private Sub Ch5Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch5Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(5) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE("05", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("05")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' The parsed reply is stored at index 5 of both Freq and EEimage.
                        Freq(5) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(5) = Freq(5)
                        Ch5Label.Text = Str(Freq(5) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 6 at address "06".
    ''' </summary>
    Private Sub Ch6Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch6Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(6) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                Me.Cursor = Cursors.WaitCursor
                WriteEE("06", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("06")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' Freq(6) takes the device's reply, so the label shows the stored
                        ' half-step value.
                        Freq(6) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(6) = Freq(6)
                        Ch6Label.Text = Str(Freq(6) / 2 + 30)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub
    ''' <summary>
    ''' Follows the same sequence as Ch1Label_Click for channel 7 at address "07".
    ''' </summary>
    Private Sub Ch7Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch7Label.Click

        Dim EEvalue As String

        If SURstatus = "Connected" Then
            ChDialog.ChNumericUpDown.Value = Freq(7) / 2 + 30
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                EEvalue = Hex(Int((ChDialog.ChNumericUpDown.Value - 30) * 2))
                ' Here the wait cursor is set before padding rather than after. No device call
                ' happens in between, so the behaviour matches the other channels.
                Me.Cursor = Cursors.WaitCursor
                If Len(EEvalue) = 1 Then
                    EEvalue = "0" & EEvalue
                End If

                WriteEE("07", EEvalue)
                If (Not SURstatus = "Error") Then
                    EEvalue = ReadEE("07")
                    SURoutputText.Text = EEvalue
                    If (Not SURstatus = "Error") Then
                        ' The read-back value replaces Freq(7) and EEimage(7) only when neither
                        ' the write nor the read set SURstatus to "Error".
                        Freq(7) = Convert.ToInt16(Mid(EEvalue, 4, 2), 16)
                        EEimage(7) = Freq(7)
                        Ch7Label.Text = Str(Freq(7) / 2 + 30)
                    End If
                End If
            End If
            ' The cursor is restored and the form repainted whether or not the dialog was
            ' confirmed.
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' USR before proceding")
        End If

    End Sub


#End Region

End Class
