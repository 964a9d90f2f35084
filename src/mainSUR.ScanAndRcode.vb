' Lets the user edit device settings held in the SUR's EEPROM by clicking labels on the form. The
' settings are the frequencies of channels 11 to 15, ping/response, the Rcode frequency, the
' number of active channels, the two delays and the Rcode listening time. Each handler first
' checks that SURstatus is "Connected", then shows a dialog filled from the cached value and turns
' the accepted value into a hex byte. It writes that byte with WriteEE, reads the same address
' back with ReadEE, and updates the cached field, EEimage and the label only from the byte read
' back. SURstatus is tested after each call, and any "Error" skips the remaining steps.
Option Strict On
Option Explicit On

Partial Public Class mainSUR
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    ''' <summary>
    ''' Cached copies of the device settings, reloaded from the read-back byte after each successful
    ''' write so they match what the device stored.
    ''' </summary>
    Dim SURp_r As Int16 ' Ping/Response
    Dim SURchannels As Int16 ' Number of Active Channels
    Dim SURscDelay As Int16 ' Scan Delay
    Dim SURchDelay As Int16 ' Channel Delay
    Dim SURrcfq As Int16 ' Rcode Frequency
    Dim SURrctm As Int16 ' Rcode listening time

    ''' <summary>
    ''' EEPROM addresses, turned into address strings with Hex, so &amp;H13 is sent as "13". EEimage
    ''' is indexed by the same number as the address, and the channel handlers keep this too:
    ''' address "0b" is 11, and EEimage(11) is used.
    ''' </summary>
    Dim EE_DELAYS As Byte = &H13
    Dim EE_CHANNELS As Byte = &H12
    Dim EE_PandR As Byte = &H11
    Dim EE_RCFREQ As Byte = &H10
    Dim EE_RCTIME As Byte = &H1A

#End Region

    Friend WithEvents RClistenLabel As System.Windows.Forms.Label
    Friend WithEvents RCFreqLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Frequencies are stored as (value - 28) * 2 and shown as byte / 2 + 28, a resolution of 0.5.
    ''' For example, a dialog value of 30.5 gives (2.5) * 2 = 5, which becomes Hex "5" and is padded
    ''' to "05". Reading back "05" gives 5 / 2 + 28 = 30.5 on the label. Channels 12 to 15 and the
    ''' Rcode frequency repeat this pattern with their own address and index.
    ''' </summary>
    Private Sub Ch11Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch11Label.Click

        If SURstatus = "Connected" Then
            ' ChDialog is one shared instance, so its value is reset here on every click; if this
            ' line were dropped, the previous click's entry would show.
            ChDialog.ChNumericUpDown.Value = CDec(Freq(11) / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Int truncates any step finer than 0.5, so 30.7 becomes 5.4 and then 5. The pad
                ' below makes sure two hex digits are always written.
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE("0b", value)
                If SURstatus <> "Error" Then
                    ' The label is filled from the device's read-back, not from the value the user
                    ' entered, so it shows what the EEPROM actually holds.
                    value = ReadEE("0b")
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        ' The stored byte is the 4th and 5th characters of the ReadEE reply,
                        ' parsed as base-16.
                        Freq(11) = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(11) = Freq(11)
                        Ch11Label.Text = Str(Freq(11) / 2 + 28)
                    End If
                End If
            End If
            ' Runs on Cancel as well, so the cursor is restored whichever way the dialog closed.
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub Ch12Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch12Label.Click

        If SURstatus = "Connected" Then
            ' Same steps as channel 11, using address "0c" and index 12.
            ChDialog.ChNumericUpDown.Value = CDec(Freq(12) / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE("0c", value)
                If SURstatus <> "Error" Then
                    value = ReadEE("0c")
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        Freq(12) = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(12) = Freq(12)
                        Ch12Label.Text = Str(Freq(12) / 2 + 28)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub Ch13Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch13Label.Click

        If SURstatus = "Connected" Then
            ' Same steps as channel 11, using address "0d" and index 13.
            ChDialog.ChNumericUpDown.Value = CDec(Freq(13) / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE("0d", value)
                If SURstatus <> "Error" Then
                    value = ReadEE("0d")
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        Freq(13) = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(13) = Freq(13)
                        Ch13Label.Text = Str(Freq(13) / 2 + 28)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub Ch14Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch14Label.Click

        If SURstatus = "Connected" Then
            ' Same steps as channel 11, using address "0e" and index 14.
            ChDialog.ChNumericUpDown.Value = CDec(Freq(14) / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE("0e", value)
                If SURstatus <> "Error" Then
                    value = ReadEE("0e")
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        Freq(14) = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(14) = Freq(14)
                        Ch14Label.Text = Str(Freq(14) / 2 + 28)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub Ch15Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch15Label.Click

        If SURstatus = "Connected" Then
            ' Same steps as channel 11, using address "0f" and index 15.
            ChDialog.ChNumericUpDown.Value = CDec(Freq(15) / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE("0f", value)
                If SURstatus <> "Error" Then
                    value = ReadEE("0f")
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        Freq(15) = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(15) = Freq(15)
                        Ch15Label.Text = Str(Freq(15) / 2 + 28)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    ''' <summary>
    ''' Ping/Response has only two stored states: "ff" for Off, and "40" for any other
    ''' choice.
    ''' </summary>
    Private Sub P_RLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P_RLabel.Click

        Dim strOutput As String
        Dim strP_R As String = ""

        If SURstatus = "Connected" Then
            ' The dialog always opens on "60k", whatever is currently stored. This matches the one
            ' "on" value: "40" is 64, which is shown as 64 / 2 + 28 = 60.
            PandRDialog.PandRComboBox.Text = "60k"
            PandRDialog.ShowDialog()
            If PandRDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                strOutput = PandRDialog.PandRComboBox.Text
                ' Any choice other than "Off", including the text of an unlisted entry, maps to
                ' "40". strP_R starts as "" only so that the compiler sees it assigned.
                If strOutput = "Off" Then
                    strP_R = "ff"
                End If
                If strOutput <> "Off" Then
                    strP_R = "40"
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_PandR), strP_R)
                If SURstatus <> "Error" Then
                    strOutput = ReadEE(Hex(EE_PandR))
                    SURoutputText.Text = strOutput
                    If SURstatus <> "Error" Then
                        SURp_r = Convert.ToInt16(Mid(strOutput, 4, 2), 16)
                        EEimage(EE_PandR) = SURp_r
                        ' 255 ("ff") is the Off marker; every other byte is shown with the
                        ' frequency formula.
                        If SURp_r = 255 Then
                            P_RLabel.Text = "Off"
                        Else
                            P_RLabel.Text = Str(SURp_r / 2 + 28)
                        End If
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub RCFreqLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RCFreqLabel.Click

        If SURstatus = "Connected" Then
            ' Reuses the channel frequency dialog and the same (value - 28) * 2 encoding, with the
            ' result stored at EE_RCFREQ.
            ChDialog.ChNumericUpDown.Value = CDec(SURrcfq / 2 + 28)
            ChDialog.ShowDialog()
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_RCFREQ), value)
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_RCFREQ))
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURrcfq = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(EE_RCFREQ) = SURrcfq
                        RCFreqLabel.Text = Str(SURrcfq / 2 + 28)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub NumberOfChLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumberOfChLabel.Click

        ' A new dialog is created on every click, so it carries no state from earlier clicks.
        Dim NumOfChDialog As New NumOfChDialog

        If SURstatus = "Connected" Then
            NumOfChDialog.NumChNumericUpDown.Value = SURchannels
            NumOfChDialog.ShowDialog()
            If NumOfChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Counts of 16 or more need two hex digits and are clamped to "f", i.e. 15. The
                ' leading "0" is then always added: 7 becomes "07", and 20 becomes "14", then "f",
                ' then "0f".
                Dim value As String = Hex(Int(NumOfChDialog.NumChNumericUpDown.Value))
                If Len(value) > 1 Then
                    value = "f"
                End If
                value = "0" + value
                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_CHANNELS), value)
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_CHANNELS))
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURchannels = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(EE_CHANNELS) = SURchannels
                        ' Shown as a plain count, with no frequency conversion.
                        NumberOfChLabel.Text = CStr(SURchannels)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    ''' <summary>
    ''' Both delays share one byte: the channel delay code goes in the high nibble and the scan delay
    ''' code in the low nibble. Either label opens the same dialog and rewrites both.
    ''' </summary>
    Private Sub ChDelayLabel_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles ChDelayLabel.Click

        ' A fresh dialog is created per click. reply starts as "" so that it has a value when the
        ' write fails and ReadEE is skipped.
        Dim DelaysDialog As New DelaysDialog
        Dim reply As String = ""

        'The following code is to limit the resolution of delay values as described in the SUR
        'user manual
        If SURstatus = "Connected" Then
            DelaysDialog.ChDelayNumericUpDown.Value = SURchDelay
            DelaysDialog.ScDelayNumericUpDown.Value = SURscDelay
            DelaysDialog.ShowDialog()
            If DelaysDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Maps the entered delay to a 4-bit code: 0 to 10 are kept as they are, 11 to 14
                ' become 10, 15 to 29 become 11, 30 to 44 become 12, 45 to 59 become 13, 60 to 179
                ' become 14, and 180 or more become 15. The tests run in ascending order on the
                ' updated value, and every code they assign is below the next test's lower bound,
                ' so no value is remapped twice. If the order were reversed, 200 would become 15
                ' and then be caught again as 11.
                Dim chDelayCode As Integer = CInt(Int(DelaysDialog.ChDelayNumericUpDown.Value))
                If chDelayCode > 10 And chDelayCode < 15 Then
                    chDelayCode = 10
                End If
                If chDelayCode > 14 And chDelayCode < 30 Then
                    chDelayCode = 11
                End If
                If chDelayCode > 29 And chDelayCode < 45 Then
                    chDelayCode = 12
                End If
                If chDelayCode > 44 And chDelayCode < 60 Then
                    chDelayCode = 13
                End If
                If chDelayCode > 59 And chDelayCode < 180 Then
                    chDelayCode = 14
                End If
                ' The only open-ended range, so a very large entry still gives 15 and stays one
                ' hex digit.
                If chDelayCode > 179 Then
                    chDelayCode = 15
                End If
                ' The scan delay is quantized with the same table as the channel delay.
                Dim scDelayCode As Integer = CInt(Int(DelaysDialog.ScDelayNumericUpDown.Value))
                If scDelayCode > 10 And scDelayCode < 15 Then
                    scDelayCode = 10
                End If
                If scDelayCode > 14 And scDelayCode < 30 Then
                    scDelayCode = 11
                End If
                If scDelayCode > 29 And scDelayCode < 45 Then
                    scDelayCode = 12
                End If
                If scDelayCode > 44 And scDelayCode < 60 Then
                    scDelayCode = 13
                End If
                If scDelayCode > 59 And scDelayCode < 180 Then
                    scDelayCode = 14
                End If
                If scDelayCode > 179 Then
                    scDelayCode = 15
                End If
                'end of the code added for delay fix

                Me.Cursor = Cursors.WaitCursor
                ' Each code is 0 to 15, so it becomes one hex digit. For example, a channel delay
                ' of 20 (code 11, "B") and a scan delay of 5 ("5") are written as "B5".
                WriteEE(Hex(EE_DELAYS), Hex(chDelayCode) + Hex(scDelayCode))
                If SURstatus <> "Error" Then
                    reply = ReadEE(Hex(EE_DELAYS))
                End If
                ' This test is separate from the ReadEE check rather than nested. After a failed
                ' write, SURstatus is still "Error", so the reply is never parsed.
                If SURstatus <> "Error" Then
                    SURoutputText.Text = reply

                    ' Only EEimage gets the new byte; neither the labels nor SURchDelay and
                    ' SURscDelay are set here. UpdateLabels is called afterwards to refresh the
                    ' display.
                    EEimage(EE_DELAYS) = Convert.ToInt16(Mid(reply, 4, 2), 16)
                    UpdateLabels()
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the channel delay handler, so clicking either delay label edits and rewrites
    ''' the shared byte at EE_DELAYS.
    ''' </summary>
    Private Sub ScDelayLabel_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles ScDelayLabel.Click

        Dim DelaysDialog As New DelaysDialog
        Dim reply As String = ""

        'The following code is to limit the resolution of delay values as described in the SUR
        'user manual
        If SURstatus = "Connected" Then
            DelaysDialog.ChDelayNumericUpDown.Value = SURchDelay
            DelaysDialog.ScDelayNumericUpDown.Value = SURscDelay
            DelaysDialog.ShowDialog()
            If DelaysDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim chDelayCode As Integer = CInt(Int(DelaysDialog.ChDelayNumericUpDown.Value))
                ' Same quantization table as above; any change to the code ranges must be made in
                ' both handlers, and for both delays in each.
                If chDelayCode > 10 And chDelayCode < 15 Then
                    chDelayCode = 10
                End If
                If chDelayCode > 14 And chDelayCode < 30 Then
                    chDelayCode = 11
                End If
                If chDelayCode > 29 And chDelayCode < 45 Then
                    chDelayCode = 12
                End If
                If chDelayCode > 44 And chDelayCode < 60 Then
                    chDelayCode = 13
                End If
                If chDelayCode > 59 And chDelayCode < 180 Then
                    chDelayCode = 14
                End If
                If chDelayCode > 179 Then
                    chDelayCode = 15
                End If
                Dim scDelayCode As Integer = CInt(Int(DelaysDialog.ScDelayNumericUpDown.Value))
                If scDelayCode > 10 And scDelayCode < 15 Then
                    scDelayCode = 10
                End If
                If scDelayCode > 14 And scDelayCode < 30 Then
                    scDelayCode = 11
                End If
                If scDelayCode > 29 And scDelayCode < 45 Then
                    scDelayCode = 12
                End If
                If scDelayCode > 44 And scDelayCode < 60 Then
                    scDelayCode = 13
                End If
                If scDelayCode > 59 And scDelayCode < 180 Then
                    scDelayCode = 14
                End If
                If scDelayCode > 179 Then
                    scDelayCode = 15
                End If
                'end of the code added for delay fix

                Me.Cursor = Cursors.WaitCursor
                ' The channel code is the high hex digit and the scan code the low one, e.g. codes
                ' 12 and 3 give "C3".
                WriteEE(Hex(EE_DELAYS), Hex(chDelayCode) + Hex(scDelayCode))
                If SURstatus <> "Error" Then
                    reply = ReadEE(Hex(EE_DELAYS))
                End If
                If SURstatus <> "Error" Then
                    SURoutputText.Text = reply

                    ' As in the other delay handler, the display is refreshed through UpdateLabels
                    ' from EEimage.
                    EEimage(EE_DELAYS) = Convert.ToInt16(Mid(reply, 4, 2), 16)
                    UpdateLabels()
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    Private Sub RClistenLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RClistenLabel.Click

        Dim RClistenDialog As New RClistenDialog

        If SURstatus = "Connected" Then
            ' The listening time is stored as the raw value with no scaling, so a dialog value of
            ' 10 is written as "0A" and read back as 10.
            RClistenDialog.RClistenNumericUpDown.Value = SURrctm
            RClistenDialog.ShowDialog()
            If RClistenDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Int drops any fraction before Hex. Only one-digit results are padded, so values
                ' of 16 or more are written as two digits.
                Dim value As String = Hex(Int(RClistenDialog.RClistenNumericUpDown.Value))
                If Len(value) = 1 Then
                    value = "0" & value
                End If
                Me.Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_RCTIME), value)
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_RCTIME))
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURrctm = Convert.ToInt16(Mid(value, 4, 2), 16)
                        EEimage(EE_RCTIME) = SURrctm
                        ' Shown as the plain number read back from the device.
                        RClistenLabel.Text = CStr(SURrctm)
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

End Class
