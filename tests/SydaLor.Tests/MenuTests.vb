''' <summary>
''' The picture and the menus, through mainSUR and the SUR stand-in, and the rules
''' they rest on. They run after ConnectAndEditTests and in name order, so Erase comes after the
''' downloads.
''' </summary>
Public Class MenuTests

    ReadOnly StandInRecords() As String = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(MenuTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "SurStandIn", "records.txt"))

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Dim window As mainSUR = Started()
        Dim info As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
        ' The expected text is the entry assembly's title, a space, and its version.
        Assert.Equal(info.Title & " " & info.Version.ToString(), MessageFrom(Sub() window.AboutToolStripMenuItem.PerformClick()))
        window.Close()
    End Sub

    <Fact>
    Public Sub CloningASavedImageWritesItsBytesBack()
        Dim window As mainSUR = Connected()
        Dim image As String = Path.Combine(NewFolder(), "saved.ee")
        ChooseFile(Sub() window.SaveToolStripMenuItem.PerformClick(), image, "Save")
        ' ToArray takes a copy, so the edits below cannot change the saved bytes.
        Dim saved() As Short = DirectCast(Field(window, "EEimage"), Short()).ToArray()
        ' 100 or 101 is chosen so the value always differs from the current one. The gain is
        ' raised by one modulo 256, so 255 wraps to 0.
        Edit(Of ChDialog)(window.Ch1Label, Sub(dialog) dialog.ChNumericUpDown.Value = If(dialog.ChNumericUpDown.Value = 100D, 101D, 100D))
        Edit(Of GainDialog)(window.GainLabel, Sub(dialog) dialog.GainNumericUpDown.Value = (dialog.GainNumericUpDown.Value + 1) Mod 256)
        Dim shown As String = window.Ch1Label.Text
        ' Opening the saved file must restore EEimage and the labels.
        ChooseFile(Sub() window.OpenToolStripMenuItem.PerformClick(), image, "Open")
        Assert.Equal(saved, DirectCast(Field(window, "EEimage"), Short()))
        Assert.NotEqual(shown, window.Ch1Label.Text)
        window.Close()
        window = Connected()
        ' A reconnect shows the saved gain, so Open wrote the bytes to the SUR as well.
        Assert.Equal(CStr(saved(&H18)), window.GainLabel.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub DownloadAndHsDownloadSaveTheRecordsInTheProjectFolder()
        Dim window As mainSUR = Connected()
        For Each item As ToolStripMenuItem In {window.DownloadStripMenuItem, window.hsDownloadMenuItem}
            ' Each menu item gets a fresh folder, so Single finds the one file it wrote.
            Dim folder As String = NewFolder()
            ChooseFolder(window, folder)
            item.PerformClick()
            Dim saved() As String = Directory.GetFiles(folder)
            ' The name is the SUR id 0042, then 8 and 6 digits, then .txt.
            Assert.Matches("0042_\d{8}_\d{6}\.txt$", saved.Single())
            Assert.Equal(StandInRecords, File.ReadAllLines(saved.Single()))
            Assert.Equal(CStr(StandInRecords.Length), window.SURrecordsText.Text)
            Assert.Equal(StandInRecords.Length, window.ToolStripProgressBarDownload.Value)
            ' Both downloads leave the port at 9600 baud.
            Assert.Equal(9600, DirectCast(Field(window, "_serialPort"), IO.Ports.SerialPort).BaudRate)
        Next
        window.Close()
    End Sub

    <Fact>
    Public Sub DownloadThatTheSURCutsShortLeavesError()
        Dim window As mainSUR = Connected()
        Dim folder As String = NewFolder()
        ChooseFolder(window, folder)
        Dim link As String = Path.Combine(folder, "tty")
        ' socat links two pseudo-terminals as ttya and ttyb. The test waits until the b end exists
        ' before using it.
        Using socat As Process = Process.Start("socat", "pty,raw,echo=0,link=" & link & "a pty,raw,echo=0,link=" & link & "b")
            Do Until File.Exists(link & "b")
                Threading.Thread.Sleep(50)
            Loop
            Dim port As New IO.Ports.SerialPort(link & "a", 9600) With {.NewLine = vbCr, .ReadTimeout = 1000}
            port.Open()
            ' The window's port is swapped for the a end, so replies written on the b end reach
            ' the download handler.
            GetType(mainSUR).GetField("_serialPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(window, port)
            Using sur As New FileStream(link & "b", FileMode.Open, FileAccess.ReadWrite)
                ' Only a d3 line and the first record are queued before the click. The download
                ' must end with "Error" and save no 0042_ file.
                Dim reply() As Byte = Text.Encoding.ASCII.GetBytes("d3" & vbCr & StandInRecords(0) & vbCr)
                sur.Write(reply, 0, reply.Length)
                sur.Flush()
                window.DownloadStripMenuItem.PerformClick()
            End Using
            port.Close()
            socat.Kill()
        End Using
        Assert.Equal("Error", window.ToolStripStatusSUR.Text)
        Assert.Empty(Directory.GetFiles(folder, "0042_*"))
        window.Close()
    End Sub

    <Fact>
    Public Sub EraseLeavesNoRecords()
        Dim window As mainSUR = Connected()
        Assert.NotEqual("0", window.SURrecordsText.Text)
        window.SUReraseStripMenuItem.PerformClick()
        Assert.Equal("0", window.SURrecordsText.Text)
        window.Close()
        window = Connected()
        Assert.Equal("0", window.SURrecordsText.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndThePort()
        Dim window As mainSUR = Connected()
        ' The port is taken before Exit, because the window is disposed afterwards.
        Dim port As IO.Ports.SerialPort = DirectCast(Field(window, "_serialPort"), IO.Ports.SerialPort)
        window.ExitToolStripMenuItem.PerformClick()
        Assert.True(window.IsDisposed)
        Assert.False(port.IsOpen)
    End Sub

    <Fact>
    Public Sub FactoryDefaultsAreRestoredAndShown()
        Dim window As mainSUR = Connected()
        Edit(Of GainDialog)(window.GainLabel, Sub(dialog) dialog.GainNumericUpDown.Value = 99)
        Edit(Of ChDialog)(window.Ch2Label, Sub(dialog) dialog.ChNumericUpDown.Value = 99)
        window.RestoreFactoryDefaultsToolStripMenuItem.PerformClick()
        ' The defaults show gain 8 and Ch2 " 32", that is, a channel byte of (32 - 28) * 2 = 8.
        Assert.Equal({"8", " 32"}, {window.GainLabel.Text, window.Ch2Label.Text})
        window.Close()
    End Sub

    <Fact>
    Public Sub HelpOpensTheShippedHelpFileWithTheSystemsViewer()
        Dim viewer As String = NewFolder()
        File.WriteAllText(Path.Combine(viewer, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & viewer & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(viewer, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", viewer & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim window As mainSUR = Started()
        window.LaunchHelpToolStripMenuItem.PerformClick()
        Dim opened As String = Path.Combine(viewer, "opened")
        Dim since As Date = Now
        ' AndAlso binds tighter than OrElse, so the wait ends when "opened" has text or after 5 s.
        Do Until File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" OrElse (Now - since).TotalSeconds > 5
            Threading.Thread.Sleep(50)
        Loop
        Dim help As String = File.ReadAllText(opened).Trim()
        Assert.Equal("SydaLor Help.txt", Path.GetFileName(help))
        Assert.Contains("Connect/Sync", File.ReadAllText(help))
        window.Close()
    End Sub

    <Fact>
    Public Sub MenuItemsAreRefusedWhileNotConnected()
        Dim window As mainSUR = Started()
        ' All eight items that need the SUR give the same refusal while not connected.
        For Each item As ToolStripMenuItem In {window.DownloadStripMenuItem, window.hsDownloadMenuItem, window.SaveToolStripMenuItem, window.OpenToolStripMenuItem,
                                               window.SetSURTimeToolStripMenuItem, window.ZuluToolStripMenuItem, window.SUReraseStripMenuItem, window.RestoreFactoryDefaultsToolStripMenuItem}
            Assert.Equal("'Connect' SUR before proceding", MessageFrom(Sub() item.PerformClick()))
        Next
        window.Close()
    End Sub

    <Fact>
    Public Sub PictureShowsAndHidesTheEngineeringPanels()
        Dim window As mainSUR = Started()
        ' One click on the picture shows all three engineering panels, and a second click hides
        ' them.
        Click(window.PictureBox1)
        Assert.True(window.PanelAdvanced.Visible AndAlso window.PanelDebug.Visible AndAlso window.ReadWritePanel.Visible)
        Click(window.PictureBox1)
        Assert.False(window.PanelAdvanced.Visible OrElse window.PanelDebug.Visible OrElse window.ReadWritePanel.Visible)
        window.Close()
    End Sub

    <Fact>
    Public Sub SavingTheEEImageWritesOneHexByteALine()
        Dim window As mainSUR = Connected()
        Dim image As String = Path.Combine(NewFolder(), "saved.ee")
        ChooseFile(Sub() window.SaveToolStripMenuItem.PerformClick(), image, "Save")
        Dim lines() As String = File.ReadAllLines(image)
        Assert.Equal(&H1A, lines.Length)
        Assert.Equal(Str(Convert.ToInt32(lines(0), 16) / 2 + 28), window.Ch1Label.Text)
        Assert.Equal(CStr(Convert.ToInt32(lines(&H14 - 1), 16) * 5), window.PIMINLabel.Text)
        Assert.All(lines, Sub(line) Assert.Matches("^[0-9A-F]{2}$", line))
        window.Close()
    End Sub

    <Fact>
    Public Sub SetTimeSetsTheSURClockToLocalTimeOrUTC()
        Dim window As mainSUR = Connected()
        window.SetSURTimeToolStripMenuItem.PerformClick()
        ' Set SUR Time uses local time and Zulu uses UTC. Each is read back within one minute.
        Assert.True((Now - Date.Parse(window.SURtimeText.Text)).Duration.TotalMinutes < 1)
        window.ZuluToolStripMenuItem.PerformClick()
        Assert.True((Date.UtcNow - Date.Parse(window.SURtimeText.Text)).Duration.TotalMinutes < 1)
        window.Close()
    End Sub

End Class
