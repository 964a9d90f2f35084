''' <summary>
''' Start, connect, the setting edits, raw EEPROM read and write and debug output, through
''' mainSUR and the SUR stand-in, and the rules they rest on.
''' </summary>
Public Class ConnectAndEditTests

    <Fact>
    Public Sub StartShowsNotConnectedAndThePicture()
        ' The window is only shown, never connected, so the status still reads "Not Connected" and
        ' Load has already set the picture.
        Dim window As mainSUR = Started()
        Assert.Equal("SydaLor", window.Text)
        Assert.Equal("Not Connected", window.ToolStripStatusSUR.Text)
        Assert.NotNull(window.PictureBox1.BackgroundImage)
        window.Close()
    End Sub

    <Fact>
    Public Sub ConnectReadsIdentityClockRecordsAndEverySetting()
        Dim window As mainSUR = Connected()
        Assert.Equal("Connected", window.ToolStripStatusSUR.Text)
        Assert.Equal("0042", window.SURidText.Text)
        ' The SUR clock is read at connect time, so the parsed time must lie within one minute of
        ' the test machine's Now.
        Assert.True((Now - Date.Parse(window.SURtimeText.Text)).Duration.TotalMinutes < 1)
        Assert.Equal("5", window.SURrecordsText.Text)
        Assert.True(window.PanelRcode.Visible)
        ' EEimage is the window's private copy of the settings bytes; each label below must match
        ' the value derived from its byte. For example, a channel byte of 25 shows as Str(25 / 2 +
        ' 28) = " 40.5".
        Dim image() As Short = DirectCast(Field(window, "EEimage"), Short())
        Assert.Equal(Str(image(15) / 2 + 28), window.Ch15Label.Text)
        Assert.Equal(CStr(image(&H1A)), window.RClistenLabel.Text)
        Assert.Equal(CStr(image(&H14) * 5), window.PIMINLabel.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub ConnectWhenConnectedAsksForANewConnection()
        Dim window As mainSUR = Connected()
        window.Ch1Label.Text = "edited"
        ' A second Connect/Sync asks first. Cancel leaves the edited label alone, while the menu
        ' item's "No" and the button's "Yes" both reload the labels from the SUR.
        Assert.Equal("New Connection?", MessageFrom(Sub() Click(window.ConSyncButton), "Cancel"))
        Assert.Equal("edited", window.Ch1Label.Text)
        MessageFrom(Sub() window.ConnectToolStripMenuItem.PerformClick(), "No")
        Assert.NotEqual("edited", window.Ch1Label.Text)
        window.Ch1Label.Text = "edited"
        MessageFrom(Sub() Click(window.ConSyncButton), "Yes")
        Assert.NotEqual("edited", window.Ch1Label.Text)
        Assert.Equal("Connected", window.ToolStripStatusSUR.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub EditingAChannelWritesAndShowsWhatTheSURHolds()
        Dim window As mainSUR = Connected()
        Dim seeded As Decimal
        ' The dialog opens seeded from the current byte. 40.5 is stored as (40.5 - 28) * 2 = 25,
        ' in the same byte that Ch3Label is read from.
        Edit(Of ChDialog)(window.Ch3Label, Sub(dialog)
                                                seeded = dialog.ChNumericUpDown.Value
                                                dialog.ChNumericUpDown.Value = 40.5D
                                            End Sub)
        ' Val ignores the leading space that Str puts before a positive number.
        Assert.Equal(CDec(Val(window.Ch3Label.Text)), 40.5D)
        Edit(Of ChDialog)(window.RCFreqLabel, Sub(dialog) dialog.ChNumericUpDown.Value = 155.5D)
        Assert.Equal(" 155.5", window.RCFreqLabel.Text)
        window.Close()
        Dim again As mainSUR = Connected()
        Assert.Equal(" 40.5", again.Ch3Label.Text)
        Assert.Equal(" 155.5", again.RCFreqLabel.Text)
        ' The dialog of the new window is seeded with 40.5, so the stored byte decodes back to the
        ' entered value.
        Edit(Of ChDialog)(again.Ch3Label, Sub(dialog) seeded = dialog.ChNumericUpDown.Value)
        Assert.Equal(40.5D, seeded)
        again.Close()
    End Sub

    <Fact>
    Public Sub EditingOperatingValuesAppliesEachHandlersScaling()
        Dim window As mainSUR = Connected()
        ' Each dialog scales differently. PIMIN 37 shows "35" because the byte holds 7 and the
        ' label shows 7 * 5. PIMAX 250 shows "240", from a stored 12.
        Edit(Of PIMINDialog)(window.PIMINLabel, Sub(dialog) dialog.PIMINNumericUpDown.Value = 37)
        Assert.Equal("35", window.PIMINLabel.Text)
        Edit(Of PIMAXDialog)(window.PIMAXLabel, Sub(dialog) dialog.PIMAXNumericUpDown.Value = 250)
        Assert.Equal("240", window.PIMAXLabel.Text)
        Edit(Of GainDialog)(window.GainLabel, Sub(dialog) dialog.GainNumericUpDown.Value = 200)
        Assert.Equal("200", window.GainLabel.Text)
        Edit(Of FilterDialog)(window.FilterLabel, Sub(dialog) dialog.FilterNumericUpDown.Value = 3)
        Assert.Equal("3", window.FilterLabel.Text)
        Edit(Of PWMINDialog)(window.PWMINLabel, Sub(dialog) dialog.PWMINNumericUpDown.Value = 17)
        Assert.Equal("17", window.PWMINLabel.Text)
        Edit(Of PWMAXDialog)(window.PWMAXLabel, Sub(dialog) dialog.PWMAXNumericUpDown.Value = 255)
        Assert.Equal("255", window.PWMAXLabel.Text)
        Edit(Of RClistenDialog)(window.RClistenLabel, Sub(dialog) dialog.RClistenNumericUpDown.Value = 9)
        Assert.Equal("9", window.RClistenLabel.Text)
        Edit(Of NumOfChDialog)(window.NumberOfChLabel, Sub(dialog) dialog.NumChNumericUpDown.Value = 7)
        Assert.Equal("7", window.NumberOfChLabel.Text)
        Dim image() As Short = DirectCast(Field(window, "EEimage"), Short())
        ' Expected bytes in address order &H12 to &H1A: channel count, PIMIN, PIMAX, PWMIN, PWMAX,
        ' gain, filter and RClisten. The delay byte at &H13 is left out because another test
        ' covers it.
        Assert.Equal({7S, 7S, 12S, 17S, 255S, 200S, 3S, 9S}, {image(&H12), image(&H14), image(&H15), image(&H16), image(&H17), image(&H18), image(&H19), image(&H1A)})
        window.Close()
    End Sub

    <Fact>
    Public Sub EditingPingResponseShowsOffOr60()
        Dim window As mainSUR = Connected()
        ' After "Off", reopening shows "60k" in the combo box; accepting that unchanged shows "
        ' 60" on the label.
        Edit(Of PandRDialog)(window.P_RLabel, Sub(dialog) dialog.PandRComboBox.Text = "Off")
        Assert.Equal("Off", window.P_RLabel.Text)
        Edit(Of PandRDialog)(window.P_RLabel, Sub(dialog) Assert.Equal("60k", dialog.PandRComboBox.Text))
        Assert.Equal(" 60", window.P_RLabel.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub EditingTheDelaysWritesBothInOneByte()
        Dim window As mainSUR = Connected()
        ' Both delays come from one dialog and share the byte at &H13. Asking for 20 and 5 shows
        ' 15 and 5, and that byte becomes &HB5.
        Edit(Of DelaysDialog)(window.ChDelayLabel, Sub(dialog)
                                                       dialog.ChDelayNumericUpDown.Value = 20
                                                       dialog.ScDelayNumericUpDown.Value = 5
                                                   End Sub)
        Assert.Equal({"15", "5"}, {window.ChDelayLabel.Text, window.ScDelayLabel.Text})
        Assert.Equal(&HB5S, DirectCast(Field(window, "EEimage"), Short())(&H13))
        window.Close()
    End Sub

    <Fact>
    Public Sub DelaysAreQuantisedAndDecodedAtEachBoundary()
        Dim window As mainSUR = Connected()
        ' Each entry holds the channel delay entered, the scan delay entered, and the two values
        ' expected on the labels. The last entry leaves the channel delay at 10 for the check
        ' after the loop.
        For Each entry As Integer() In New Integer()() {New Integer() {14, 29, 10, 15}, New Integer() {44, 59, 30, 45}, New Integer() {179, 180, 60, 180}, New Integer() {10, 0, 10, 0}}
            Edit(Of DelaysDialog)(window.ScDelayLabel, Sub(dialog)
                                                           dialog.ChDelayNumericUpDown.Value = entry(0)
                                                           dialog.ScDelayNumericUpDown.Value = entry(1)
                                                       End Sub)
            Assert.Equal({CStr(entry(2)), CStr(entry(3))}, {window.ChDelayLabel.Text, window.ScDelayLabel.Text})
        Next
        ' The dialog reopens seeded with the quantised 10, not the raw value last entered.
        Edit(Of DelaysDialog)(window.ChDelayLabel, Sub(dialog) Assert.Equal(10D, dialog.ChDelayNumericUpDown.Value))
        window.Close()
    End Sub

    <Fact>
    Public Sub ChannelCountsAbove15AreClampedTo15()
        Dim window As mainSUR = Connected()
        ' Entering 20 stores and shows 15.
        Edit(Of NumOfChDialog)(window.NumberOfChLabel, Sub(dialog) dialog.NumChNumericUpDown.Value = 20)
        Assert.Equal("15", window.NumberOfChLabel.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub ValuesBelow16AreSentAsTwoDigits()
        Dim window As mainSUR = Connected()
        ' 30.5 encodes as (30.5 - 28) * 2 = 5, below 16, and must still round-trip to " 30.5".
        Edit(Of ChDialog)(window.Ch12Label, Sub(dialog) dialog.ChNumericUpDown.Value = 30.5D)
        Assert.Equal(" 30.5", window.Ch12Label.Text)
        ' A raw write of &HA to address 5 followed by a read must return &HA. Zeroing the box
        ' first proves the value came back from the SUR.
        window.AddressNumericUpDown.Value = 5
        window.DataNumericUpDown.Value = &HA
        Click(window.WriteButton)
        window.DataNumericUpDown.Value = 0
        Click(window.ReadButton)
        Assert.Equal(&HA, window.DataNumericUpDown.Value)
        window.Close()
    End Sub

    <Fact>
    Public Sub EditsAreRefusedWhileNotConnected()
        Dim window As mainSUR = Started()
        ' Every listed control gives the same refusal, and the labels keep their initial "----".
        For Each control As Control In {window.Ch1Label, window.PIMINLabel, window.P_RLabel, window.ChDelayLabel, window.ReadButton, window.WriteButton}
            Assert.Equal("'Connect' SUR before proceding", MessageFrom(Sub() Click(control)))
        Next
        Assert.Equal("----", window.Ch1Label.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub RawReadAndWriteGoToTheEEPROM()
        Dim window As mainSUR = Connected()
        window.AddressNumericUpDown.Value = &H18
        window.DataNumericUpDown.Value = &H2A
        Click(window.WriteButton)
        window.DataNumericUpDown.Value = 0
        Click(window.ReadButton)
        Assert.Equal(&H2A, window.DataNumericUpDown.Value)
        window.Close()
        window = Connected()
        Assert.Equal("42", window.GainLabel.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub DebugShowsSUROutputUntilTurnedOff()
        Dim window As mainSUR = Connected()
        window.Ch1Label.Text = "edited"
        Click(window.DebugOnButton)
        Assert.Equal("Debug", window.ToolStripStatusSUR.Text)
        Dim since As Date = Now
        ' The loop pumps messages so Timer1 can deliver SUR output, and gives up after 3 s.
        Do While Not window.SURoutputText.Text.Contains("ch") AndAlso (Now - since).TotalSeconds < 3
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Matches("ch\d+ \d", window.SURoutputText.Text)
        ' Turning debug off stops the timer and reloads the labels, so the edited text is
        ' replaced.
        Click(window.DebugOffButton)
        Assert.Equal("Connected", window.ToolStripStatusSUR.Text)
        Assert.False(window.Timer1.Enabled)
        Assert.NotEqual("edited", window.Ch1Label.Text)
        window.Close()
    End Sub

    <Fact>
    Public Sub AFailedExchangeLeavesLabelAndImageUnchanged()
        Dim window As mainSUR = Connected()
        Dim label As String = window.PIMINLabel.Text
        Dim image() As Short = DirectCast(Field(window, "EEimage"), Short())
        Dim stored As Short = image(&H14)
        ' Closing the private serial port makes the next exchange fail.
        DirectCast(Field(window, "_serialPort"), IO.Ports.SerialPort).Close()
        ' stored * 5 + 5 differs from the current value. The failed write must leave both label
        ' and byte as they were and set SURstatus to "Error".
        Edit(Of PIMINDialog)(window.PIMINLabel, Sub(dialog) dialog.PIMINNumericUpDown.Value = stored * 5 + 5)
        Assert.Equal(label, window.PIMINLabel.Text)
        Assert.Equal(stored, image(&H14))
        Assert.Equal("Error", Field(window, "SURstatus"))
        window.Close()
    End Sub

End Class
