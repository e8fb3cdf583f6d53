''' <summary>
''' Drives the main window through connect, read, write, value-click, save and clone against a
''' Receiver test double, then checks what each label and field shows. Every test runs inside Run,
''' which hands it the window, and most call Connect first so the labels are filled from the
''' receiver. Answering performs an action, answers the dialogs it opens in the order given, and
''' returns their titles, which tests compare with seen. The asserted texts fit fixed mappings from
''' receiver bytes. A channel label shows its byte halved plus 30, PIMIN is the byte at 2A times 5,
''' and PIMAX is the byte at 2B times 20.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartShowsNotConnected()
        Run(Sub(w)
                Assert.True(w.Visible)
                Assert.Equal("Not Connected", w.ToolStripStatusSUR.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectReadsTheReceiver()
        ' Three records give SURrecordsText 3, while the id 4711 and the clock come from the
        ' receiver at connect.
        Using rx As New Receiver("rec 1", "rec 2", "rec 3")
            Run(Sub(w)
                    Connect(w, rx)
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                    Assert.Equal("4711", w.SURidText.Text)
                    Assert.Equal("3", w.SURrecordsText.Text)
                    ' Only the prefix up to the minute is compared, because seconds may have
                    ' passed before the time is read.
                    Assert.StartsWith("2000-01-01 00:00:", w.SURtimeText.Text)
                    ' PIMIN 200 and PIMAX 1000 fit bytes 40 at 2A and 50 at 2B, scaled by 5 and
                    ' 20; ReadShowsTheByteAtTheAddress confirms 50 at 2B.
                    Assert.Equal("200", w.PIMINLabel.Text)
                    Assert.Equal("1000", w.PIMAXLabel.Text)
                    Assert.Equal("30", w.GainLabel.Text)
                    Assert.Equal("4", w.FilterLabel.Text)
                    ' Channel labels carry a leading space: Ch1 is byte 1, 0x0A = 10, shown as
                    ' 10/2 + 30 = 35, and Ch15 is byte 15, 0x96 = 150, shown as 105.
                    Assert.Equal(" 35", w.Ch1Label.Text)
                    Assert.Equal(" 105", w.Ch15Label.Text)
                    Assert.Equal("8", w.NumberOfChLabel.Text)
                    Assert.Equal("25", w.ScDelayLabel.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWhereNothingAnswersIsAnError()
        ' A receiver built with False never answers, so Connect ends in Error and the value labels
        ' keep their ---- placeholder.
        Using rx As New Receiver(False)
            Run(Sub(w)
                    Connect(w, rx)
                    Assert.Equal("Error", w.ToolStripStatusSUR.Text)
                    Assert.Equal("----", w.PIMINLabel.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsTheByteAtTheAddress()
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    w.AddressNumericUpDown.Value = &H2B
                    w.ReadButton.PerformClick()
                    ' Address 0x2B holds 50, the byte that PIMAX shows as 1000.
                    Assert.Equal(50, w.DataNumericUpDown.Value)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WriteStoresTheByte()
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    w.AddressNumericUpDown.Value = &H3
                    w.DataNumericUpDown.Value = &H5A
                    w.WriteButton.PerformClick()
                    ' The field is cleared before reading, so the final value can only have come
                    ' from the receiver.
                    w.DataNumericUpDown.Value = 0
                    w.ReadButton.PerformClick()
                    Assert.Equal(&H5A, w.DataNumericUpDown.Value)
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Each value is written, read back and shown as the receiver holds it.
    ''' </summary>
    <Theory>
    <InlineData("PIMINLabel", 303, "300")>
    <InlineData("PIMAXLabel", 2000, "2000")>
    <InlineData("GainLabel", 63, "50")>
    <InlineData("FilterLabel", 7, "7")>
    <InlineData("Ch3Label", 45.5, " 45.5")>
    <InlineData("Ch12Label", 100, " 100")>
    <InlineData("NumberOfChLabel", 20, "15")>
    <InlineData("ScDelayLabel", 99, "99")>
    Public Sub ValueClickWritesTheValue(label As String, value As Decimal, shown As String)
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    ' Controls.Find with True searches nested containers, so the label is found by
                    ' name wherever it sits in the layout.
                    Dim target As Control = w.Controls.Find(label, True)(0)
                    ' The entered value is not always what comes back: PIMIN 303 returns as 300,
                    ' Gain 63 as 50, and 20 channels as 15, so the label must show the read-back
                    ' value.
                    Answering(Sub() ClickOn(target), Enter(value))
                    Assert.Equal(shown, target.Text)
                    ' Connect/Sync reads the receiver again: it holds what is shown.
                    w.ConSyncButton.PerformClick()
                    Assert.Equal(shown, target.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectSyncWhileConnectedReadsTheReceiverAgain()
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    w.AddressNumericUpDown.Value = 1
                    w.DataNumericUpDown.Value = 30
                    w.WriteButton.PerformClick()
                    ' Writing 30 to address 1 changes only the receiver; Ch1 keeps showing 35
                    ' until Connect/Sync reads it back as 30/2 + 30 = 45.
                    Assert.Equal(" 35", w.Ch1Label.Text)
                    w.ConSyncButton.PerformClick()
                    Assert.Equal(" 45", w.Ch1Label.Text)
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ValueClickWritesNothingWhenNotConnectedOrCancelled()
        Using rx As New Receiver()
            Run(Sub(w)
                    ' Before a connection the click only raises a message box titled with the
                    ' application name and leaves the label at ----.
                    Dim seen = Answering(Sub() ClickOn(w.ScDelayLabel), Press("OK"))
                    Assert.Equal({"QuaviVik"}, seen)
                    Assert.Equal("----", w.ScDelayLabel.Text)
                    Assert.Equal("Not Connected", w.ToolStripStatusSUR.Text)
                    Connect(w, rx)
                    ' Once connected, the Delay Settings dialog opens, and Cancel leaves the label
                    ' at the receiver's 25.
                    seen = Answering(Sub() ClickOn(w.ScDelayLabel), Press("Cancel"))
                    Assert.Equal({"Delay Settings"}, seen)
                    Assert.Equal("25", w.ScDelayLabel.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheEEImage()
        Using rx As New Receiver()
            Run(Sub(w)
                    Dim file = NewFile()
                    Connect(w, rx)
                    Answering(Sub() w.SaveToolStripMenuItem.PerformClick(), ChooseFile(file))
                    Dim lines = IO.File.ReadAllLines(file)
                    ' The 19 lines are the [EEPROM] and id headers, 16 rows of 16 bytes from 00 to
                    ' F0 covering 256 addresses, and [END].
                    Assert.Equal(19, lines.Length)
                    Assert.Equal({"[EEPROM]", "[4711]"}, lines.Take(2))
                    ' Row 00 counts up by 0x0A per address; Ch1 and Ch15 are read from these
                    ' bytes.
                    Assert.Equal("00:  00 0A 14 1E 28 32 3C 46 50 5A 64 6E 78 82 8C 96", lines(2))
                    Assert.Equal("F0:  00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00", lines(17))
                    Assert.Equal("[END]", lines(18))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CloneWritesTheEEFile()
        Using rx As New Receiver()
            Run(Sub(w)
                    Dim file = NewFile()
                    ' Two headers and rows 00 to 30 make six lines, with no [END]. The bytes give
                    ' Ch1 2/2+30 = 31, Ch15 4/2+30 = 32, PIMIN 0x10×5 = 80, PIMAX 5×20 = 100, Gain
                    ' 0x11 = 17, Filter 9, channel count 3 at 0x25, and ScDelay 0x33 = 51.
                    IO.File.WriteAllLines(file, {"[EEPROM]", "[4712]",
                        "00:  00 02 14 1E 28 32 3C 46 50 5A 64 6E 78 82 8C 04",
                        "10:  00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00",
                        "20:  00 33 00 00 00 03 00 00 00 00 10 05 00 09 00 11",
                        "30:  00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00"})
                    Connect(w, rx)
                    ' A download leaves the progress bar's Maximum at the record count.
                    Answering(Sub() w.DownloadStripMenuItem.PerformClick(), ChooseFile(file & ".data"))
                    Dim seen = Answering(Sub() w.OpenToolStripMenuItem.PerformClick(), ChooseFile(file), Press("Yes"))
                    ' The file dialog is seen(0), and the confirmation answered Yes is seen(1).
                    Assert.Equal("Clone", seen(1))
                    Assert.Equal(" 31", w.Ch1Label.Text)
                    Assert.Equal(" 32", w.Ch15Label.Text)
                    Assert.Equal("80", w.PIMINLabel.Text)
                    Assert.Equal("100", w.PIMAXLabel.Text)
                    Assert.Equal("17", w.GainLabel.Text)
                    Assert.Equal("9", w.FilterLabel.Text)
                    Assert.Equal("3", w.NumberOfChLabel.Text)
                    Assert.Equal("51", w.ScDelayLabel.Text)
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CloneRefusesAFileThatIsNoEEImage()
        Using rx As New Receiver()
            Run(Sub(w)
                    Dim file = NewFile()
                    IO.File.WriteAllLines(file, {"[XTABLE]", "[4712]", "00:  00 02 14 1E 28 32 3C 46 50 5A 64 6E 78 82 8C 04"})
                    Connect(w, rx)
                    ' An [XTABLE] header is refused after OK on its message, and the Connect/Sync
                    ' read that follows still shows Ch1 35, so nothing was written.
                    Answering(Sub() w.OpenToolStripMenuItem.PerformClick(), ChooseFile(file), Press("OK"))
                    w.ConSyncButton.PerformClick()
                    Assert.Equal(" 35", w.Ch1Label.Text)
                    ' A file that ends before its six lines must not stay open for Save.
                    IO.File.WriteAllLines(file, {"[EEPROM]", "[4712]"})
                    Answering(Sub() w.OpenToolStripMenuItem.PerformClick(), ChooseFile(file), Press("OK"))
                    Answering(Sub() w.SaveToolStripMenuItem.PerformClick(), ChooseFile(file & ".ee"))
                    ' Save still writes the full 19-line image read from the receiver, not the
                    ' two-line file that was refused.
                    Assert.Equal(19, IO.File.ReadAllLines(file & ".ee").Length)
                End Sub)
        End Using
    End Sub

End Class
