''' <summary>
''' Exercises the main window's menu commands: About, Exit, project folder, help, the three data
''' downloads, setting the clock, erase, factory defaults and X table upload. It also checks that
''' receiver commands refuse to run before a connection. Commands that open dialogs run through
''' Answering, with one answer per dialog, and output goes to fresh paths from NewFile so tests do
''' not share files. Download files are checked as a [DATA] header, the receiver id 4711, one line
''' per record, and [END].
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub AboutOpens()
        Run(Sub(w)
                ' The answer closes the About form itself, so seen holds that one title.
                Dim seen = Answering(Sub() w.AboutToolStripMenuItem.PerformClick(), Sub(f) f.Close())
                Assert.Equal({"About"}, seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Run(Sub(w)
                w.ExitToolStripMenuItem.PerformClick()
                ' Exit disposes the window rather than only hiding it.
                Assert.True(w.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub SetProjectFolderIsWhereSaveStarts()
        Using rx As New Receiver()
            Run(Sub(w)
                    ' A new folder under the temp path, named by a GUID, keeps this run apart from
                    ' files left by any other.
                    Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
                    Answering(Sub() w.MenuItemSetFolder.PerformClick(),
                              Sub(dialog)
                                  ' What choosing a folder in the dialog's tree sets.
                                  Dim owner = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                  ' The window answered here is shown for the FolderBrowserDialog,
                                  ' and its non-public owner field leads back to that dialog so
                                  ' SelectedPath can be set before OK.
                                  CType(owner.GetValue(dialog), FolderBrowserDialog).SelectedPath = folder
                                  Press("OK")(dialog)
                              End Sub)
                    Assert.Equal(folder, w.StudyPath)
                    Connect(w, rx)
                    Answering(Sub() w.SaveToolStripMenuItem.PerformClick(), ChooseFile("image.txt"))
                    ' A bare file name given to Save ends up in the chosen folder, which shows
                    ' that Save starts there.
                    Assert.True(File.Exists(Path.Combine(folder, "image.txt")))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HelpOpensTheShippedFile()
        Dim viewer = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim opened = Path.Combine(viewer, "opened")
        ' A shell script named xdg-open writes the path it is asked to open into the file opened
        ' instead of showing it; the test therefore needs sh and chmod.
        File.WriteAllText(Path.Combine(viewer, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(viewer, "xdg-open")).WaitForExit()
        ' Putting the script's folder first on PATH makes it win over any system xdg-open, and the
        ' change lasts for the rest of the test process.
        Environment.SetEnvironmentVariable("PATH", viewer & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' No dialog is answered, so an empty result shows that Help opened without a message box.
        Run(Sub(w) Assert.Empty(Answering(Sub() w.LaunchHelpToolStripMenuItem.PerformClick())))
        ' The viewer runs as its own process, so the test polls for up to 50 × 100 ms = 5 seconds
        ' before reading what it wrote.
        For i = 1 To 50
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim shown = File.ReadAllText(opened).Trim()
        Assert.Equal("QuaviVikHelp.txt", Path.GetFileName(shown))
        ' Reading the file itself checks that its contents are the shipped help text, not just
        ' that the name matches.
        Assert.Contains("Upload X table", File.ReadAllText(shown))
    End Sub

    <Fact>
    Public Sub DownloadDataSavesTheRecords()
        Using rx As New Receiver("2026-12-01 10:00:00,45.5,-80", "2026-12-01 10:05:00,60.0,-72")
            Run(Sub(w)
                    Dim file = NewFile()
                    Connect(w, rx)
                    Answering(Sub() w.DownloadStripMenuItem.PerformClick(), ChooseFile(file))
                    ' Records are copied line for line between the [DATA] and id headers and
                    ' [END].
                    Assert.Equal({"[DATA]", "[4711]", "2026-12-01 10:00:00,45.5,-80", "2026-12-01 10:05:00,60.0,-72", "[END]"}, IO.File.ReadAllLines(file))
                    ' The progress bar ends at the record count, 2.
                    Assert.Equal(2, w.ToolStripProgressBarDownload.Value)
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SRDownloadHoldsOnlyRecordsNotDownloaded()
        Using rx As New Receiver("rec 1", "rec 2")
            Run(Sub(w)
                    Dim file = NewFile()
                    Connect(w, rx)
                    ' A full download to a throwaway file comes first, so the SR download finds no
                    ' records left and writes only the headers and [END].
                    Answering(Sub() w.DownloadStripMenuItem.PerformClick(), ChooseFile(NewFile()))
                    Answering(Sub() w.SRdownloadToolStripMenuItem.PerformClick(), ChooseFile(file))
                    Assert.Equal({"[DATA]", "[4711]", "[END]"}, IO.File.ReadAllLines(file))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HSDownloadSavesTheRecords()
        Using rx As New Receiver("rec 1", "rec 2", "rec 3")
            Run(Sub(w)
                    Dim file = NewFile()
                    Connect(w, rx)
                    Answering(Sub() w.HSDownloadToolStripMenuItem.PerformClick(), ChooseFile(file))
                    Assert.Equal({"[DATA]", "[4711]", "rec 1", "rec 2", "rec 3", "[END]"}, IO.File.ReadAllLines(file))
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SetTimeSetsTheReceiverClock()
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    w.SetSURTimeToolStripMenuItem.PerformClick()
                    ' Set time uses local time and Zulu uses UTC, and a window of ±5 s covers the
                    ' delay between setting the clock and reading it back.
                    Assert.InRange(Date.Parse(w.SURtimeText.Text), Date.Now.AddSeconds(-5), Date.Now.AddSeconds(5))
                    w.ZuluToolStripMenuItem.PerformClick()
                    Assert.InRange(Date.Parse(w.SURtimeText.Text), Date.UtcNow.AddSeconds(-5), Date.UtcNow.AddSeconds(5))
                    Assert.Equal("Connected", w.ToolStripStatusSUR.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EraseLeavesNoRecords()
        Using rx As New Receiver("rec 1", "rec 2")
            Run(Sub(w)
                    Connect(w, rx)
                    Assert.Equal("2", w.SURrecordsText.Text)
                    ' Erase asks for confirmation, and Yes clears both records, after which the
                    ' count reads 0.
                    Answering(Sub() w.SUReraseStripMenuItem.PerformClick(), Press("Yes"))
                    Assert.Equal("0", w.SURrecordsText.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreFactoryDefaultsBringsBackTheFactoryValues()
        Using rx As New Receiver()
            Run(Sub(w)
                    Connect(w, rx)
                    Answering(Sub() ClickOn(w.GainLabel), Enter(12))
                    Assert.Equal("12", w.GainLabel.Text)
                    ' No leaves the entered 12, and only Yes puts Gain back to 30, the value read
                    ' at connect.
                    Answering(Sub() w.RestoreFactoryDefaultsToolStripMenuItem.PerformClick(), Press("No"))
                    Assert.Equal("12", w.GainLabel.Text)
                    Answering(Sub() w.RestoreFactoryDefaultsToolStripMenuItem.PerformClick(), Press("Yes"))
                    Assert.Equal("30", w.GainLabel.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadXTableWritesEachByte()
        Using rx As New Receiver()
            Run(Sub(w)
                    Dim file = NewFile()
                    ' Only rows 20 and F0 are given: 0x0C at 0x25 sets the channel count to 12,
                    ' and 0x7F lands at 0xFF, the last address.
                    IO.File.WriteAllLines(file, {"[XTABLE]",
                        "20:  00 00 00 00 00 0C 00 00 00 00 00 00 00 00 00 00",
                        "F0:  00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 7F", "[END]"})
                    Connect(w, rx)
                    Answering(Sub() w.UploadXTableToolStripMenuItem.PerformClick(), ChooseFile(file))
                    Assert.Equal("12", w.NumberOfChLabel.Text)
                    w.AddressNumericUpDown.Value = &HFF
                    w.ReadButton.PerformClick()
                    Assert.Equal(&H7F, w.DataNumericUpDown.Value)
                    ' Progress ends at 32, two rows of 16 bytes each.
                    Assert.Equal(32, w.ToolStripProgressBarDownload.Value)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UploadXTableRefusesAWrongFile()
        Using rx As New Receiver()
            Run(Sub(w)
                    Dim file = NewFile()
                    ' An [EEPROM] header is refused, and the later Connect/Sync still shows 8
                    ' channels, so byte 0x25 was not written.
                    IO.File.WriteAllLines(file, {"[EEPROM]", "20:  00 00 00 00 00 0C 00 00 00 00 00 00 00 00 00 00", "[END]"})
                    Connect(w, rx)
                    Answering(Sub() w.UploadXTableToolStripMenuItem.PerformClick(), ChooseFile(file), Press("OK"))
                    w.ConSyncButton.PerformClick()
                    Assert.Equal("8", w.NumberOfChLabel.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiverCommandsWaitForAConnection()
        Run(Sub(w)
                ' Each command refuses with a message box titled with the application name, which
                ' takes one OK each, and the status stays Not Connected.
                Dim seen = Answering(Sub()
                                         w.DownloadStripMenuItem.PerformClick()
                                         w.SUReraseStripMenuItem.PerformClick()
                                     End Sub, Press("OK"), Press("OK"))
                Assert.Equal({"QuaviVik", "QuaviVik"}, seen)
                Assert.Equal("Not Connected", w.ToolStripStatusSUR.Text)
            End Sub)
    End Sub

End Class
