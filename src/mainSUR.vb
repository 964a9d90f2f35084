Partial Public Class mainSUR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every setting is changed by the same sequence: show a dialog seeded from the cached value,
    ''' write the new byte as two hex digits, read it back, and only then update the cache, EEimage
    ''' and the label from the reply.
    ''' </summary>
    Dim SURstatus As String                   'Link status: Not Connected, Connected, Debug or Error
    ''' <summary>
    ''' Only indices 1 to 15 are used, matching each channel's EEPROM address. Each entry holds the
    ''' raw stored byte, and the user sees Freq / 2 + 28, so a stored 25 shows as 40.5.
    ''' </summary>
    Dim Freq(15) As Short                     '15 Channels, frequency codes
    Dim SURpimin As Short                     'In units of 120uS
    Dim SURpimax As Short                     'In units of 2.5mS
    Dim SURagcc As Short                      'In units of 10mS (PWMAX = 100*AGCc+1)
    Dim SURlowg As Short                      'In units of 10mS (PWMAX = 100*AGCc+1)
    Dim SURgain As Short
    Dim SURfilter As Short
    ''' <summary>
    ''' These hold EEPROM addresses. Each is sent as Hex(address) and also used as the index into
    ''' EEimage.
    ''' </summary>
    Dim EE_PIMIN As Byte = &H14               'locations in the EEPROM
    Dim EE_PIMAX As Byte = &H15
    Dim EE_AGCc As Byte = &H16
    Dim EE_lowG As Byte = &H17
    Dim EE_GAIN As Byte = &H18
    Dim EE_FILTER As Byte = &H19
    ''' <summary>
    ''' This is indexed by EEPROM address and updated only after a successful read-back, so it
    ''' follows the device rather than what the user typed.
    ''' </summary>
    Dim EEimage(&H1A) As Short                'Holds copy of EEPROM

    '*******************************************************************************************************************
    ' Program name:  mainSUR
    '
    ' Program purpose: This program will control a Surveyor Uplink Receiver (SUR).  It supports reading the individual 
    '                  settings off the SUR, but not changing them indivudually.  This is due to a restraint in the hardware.  
    '
    '*******************************************************************************************************************

#Region "**********    Form Subroutines/Functions************"
    '*******************************************************************************************************************
    'Subroutine Name: PIMINLabel_Click
    '
    'Subroutine Purpose: Alters the value of Pimin
    '
    'Subroutine Rules: None
    '
    'Revision: 1.1

    Private Sub PIMINLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIMINLabel.Click
        ' A new dialog is created on each click, so nothing carries over from an earlier edit.
        Dim PIMINform As New PIMINDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' The dialog shows the stored byte times 5. Assigning a Value outside the dialog's
            ' range throws, so the stored byte must map inside that range.
            PIMINform.PIMINNumericUpDown.Value = SURpimin * 5    'Put current Pimin in dialog form
            ' ShowDialog blocks until the dialog closes; the outcome is then taken from
            ' DialogResult.
            PIMINform.ShowDialog()                               'Display Pimin dialog form
            ' Cancel or close sends nothing to the device, and the cursor reset below still runs.
            If PIMINform.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim PIMINvalue As String
                ' Int rounds down to a whole stored unit. Entering 37 gives Int(7.4) = 7, written
                ' as "07", and the label then shows 35.
                PIMINvalue = Hex(Int(PIMINform.PIMINNumericUpDown.Value / 5))   'Convert form value to HEX
                ' Hex gives a single digit for values under 16, and the write takes two. The
                ' read-back parses only two digits, so a value above FF cannot be confirmed as
                ' written.
                If Len(PIMINvalue) = 1 Then                                     'Convert NUMERIC to 0X representation for EEPROM
                    PIMINvalue = "0" + PIMINvalue
                End If
                ' The wait cursor covers the serial write and read. It is reset below on every
                ' path through this branch, including the error paths.
                Cursor = Cursors.WaitCursor
                ' A failed write or read is detected only by SURstatus reading "Error" after the
                ' call.
                WriteEE(Hex(EE_PIMIN), PIMINvalue)                   'Put the value in the EEPROM
                ' On error nothing below runs, so the cached value, EEimage and the label keep
                ' their previous values.
                If SURstatus <> "Error" Then
                    PIMINvalue = ReadEE(Hex(EE_PIMIN))               'Check that it got there correctly
                    ' The raw read-back reply is shown unchanged, before it is parsed.
                    SURoutputText.Text = PIMINvalue
                    If SURstatus <> "Error" Then
                        ' The stored byte is taken from characters 4 and 5 of the ReadEE reply, so
                        ' this depends on the reply layout ReadEE returns; every handler parses it
                        ' the same way.
                        SURpimin = Convert.ToInt16(Mid(PIMINvalue, 4, 2), 16)      'Convert to working variable
                        EEimage(EE_PIMIN) = SURpimin                               'Convert to EEPROM image
                        ' The label is rebuilt from the read-back byte, not from the dialog entry,
                        ' so it shows what the device holds.
                        PIMINLabel.Text = SURpimin * 5                             'Set GUI Label to new value
                    End If
                End If
            End If
            ' This is reached after OK and after cancel alike.
            Cursor = Cursors.Default
            ' The form repaints at once so the new label and the default cursor show before
            ' control returns.
            Me.Refresh()
        Else
            ' Nothing is sent unless SURstatus is exactly "Connected".
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: PIMAXLabel_Click
    '
    'Subroutine Purpose: Alters the value of Pimax
    '
    'Subroutine Rules: None
    '
    'Revision: 1.0

    Private Sub PIMAXLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIMAXLabel.Click
        Dim PIMAXform As New PIMAXDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' Pimax is scaled by 20 rather than 5, so a stored byte of 12 shows as 240.
            PIMAXform.PIMAXNumericUpDown.Value = SURpimax * 20   'Put current Pimax in dialog form
            PIMAXform.ShowDialog()                               'Display Pimax dialog form
            If PIMAXform.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim PIMAXvalue As String
                ' Entering 250 gives Int(12.5) = 12, written as "0C" because Hex produces
                ' upper-case digits. The label then shows 240.
                PIMAXvalue = Hex(Int(PIMAXform.PIMAXNumericUpDown.Value / 20))   'Convert form value to HEX
                If Len(PIMAXvalue) = 1 Then                          'Convert NUMERIC to 0X representation for EEPROM
                    PIMAXvalue = "0" + PIMAXvalue
                End If
                Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_PIMAX), PIMAXvalue)                   'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    PIMAXvalue = ReadEE(Hex(EE_PIMAX))               'Check that it got there correctly
                    SURoutputText.Text = PIMAXvalue
                    If SURstatus <> "Error" Then
                        SURpimax = Convert.ToInt16(Mid(PIMAXvalue, 4, 2), 16)      'Convert to working variable
                        ' The image is indexed by the same address byte that was sent to WriteEE.
                        EEimage(EE_PIMAX) = SURpimax                               'Convert to EEPROM image
                        PIMAXLabel.Text = SURpimax * 20                             'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: PWMINLabel_Click
    '
    'Subroutine Purpose: Alters the value of PWmin (19.08.4)
    '
    'Subroutine Rules: None
    '
    'Revision: 1.1

    Private Sub PWMINLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PWMINLabel.Click
        Dim PWMIN As New PWMINDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' PWmin edits SURagcc with no scaling, so the dialog value is the raw stored byte.
            PWMIN.PWMINNumericUpDown.Value = SURagcc             'Put current PWmin in dialog form
            PWMIN.ShowDialog()                                   'Display PWmin dialog form
            If PWMIN.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String
                value = Hex(Int(PWMIN.PWMINNumericUpDown.Value))   'Convert form value to HEX
                If Len(value) = 1 Then                          'Convert NUMERIC to 0X representation for EEPROM
                    value = "0" + value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_AGCc), value)                   'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_AGCc))               'Check that it got there correctly
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURagcc = Convert.ToInt16(Mid(value, 4, 2), 16)      'Convert to working variable
                        ' The image is indexed by the same address byte that was sent to WriteEE.
                        EEimage(EE_AGCc) = SURagcc                               'Convert to EEPROM image
                        PWMINLabel.Text = SURagcc                             'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: PWMAXLabel_Click
    '
    'Subroutine Purpose: Alters the value of PWmax (19.08.4)
    '
    'Subroutine Rules: None
    '
    'Revision: 1.1

    Private Sub PWMAXLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PWMAXLabel.Click
        Dim PWMAX As New PWMAXDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' PWmax edits SURlowg with no scaling, so the dialog value is the raw stored byte.
            PWMAX.PWMAXNumericUpDown.Value = SURlowg             'Put current PWmax in dialog form
            PWMAX.ShowDialog()                                   'Display PWmax dialog form
            If PWMAX.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String
                value = Hex(Int(PWMAX.PWMAXNumericUpDown.Value))   'Convert form value to HEX
                If Len(value) = 1 Then                          'Convert NUMERIC to 0X representation for EEPROM
                    value = "0" + value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_lowG), value)                   'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_lowG))               'Check that it got there correctly
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURlowg = Convert.ToInt16(Mid(value, 4, 2), 16)      'Convert to working variable
                        EEimage(EE_lowG) = SURlowg                               'Convert to EEPROM image
                        PWMAXLabel.Text = SURlowg                             'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: GainLabel_Click
    '
    'Subroutine Rules: None
    '
    'Revision: 1.1

    Private Sub GainLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GainLabel.Click
        Dim GainDialogform As New GainDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' Gain is edited as the raw stored byte, without scaling.
            GainDialogform.GainNumericUpDown.Value = SURgain             'Put current gain in dialog form
            GainDialogform.ShowDialog()                                   'Display gain dialog form
            If GainDialogform.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String
                value = Hex(Int(GainDialogform.GainNumericUpDown.Value))   'Convert form value to HEX
                If Len(value) = 1 Then                          'Convert NUMERIC to 0X representation for EEPROM
                    value = "0" + value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_GAIN), value)                   'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_GAIN))               'Check that it got there correctly
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURgain = Convert.ToInt16(Mid(value, 4, 2), 16)      'Convert to working variable
                        EEimage(EE_GAIN) = SURgain                               'Convert to EEPROM image
                        GainLabel.Text = SURgain                             'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: FilterLabel_Click
    '
    'Subroutine Rules: None
    '
    'Revision: 1.1

    Private Sub FilterLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterLabel.Click
        Dim FilterDialogform As New FilterDialog
        If SURstatus = "Connected" Then                          'Check for serial port connection
            ' Filter is edited as the raw stored byte, without scaling.
            FilterDialogform.FilterNumericUpDown.Value = SURfilter             'Put current filter in dialog form
            FilterDialogform.ShowDialog()                                   'Display filter dialog form
            If FilterDialogform.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim value As String
                value = Hex(Int(FilterDialogform.FilterNumericUpDown.Value))   'Convert form value to HEX
                If Len(value) = 1 Then                          'Convert NUMERIC to 0X representation for EEPROM
                    value = "0" + value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE(Hex(EE_FILTER), value)                   'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    value = ReadEE(Hex(EE_FILTER))               'Check that it got there correctly
                    SURoutputText.Text = value
                    If SURstatus <> "Error" Then
                        SURfilter = Convert.ToInt16(Mid(value, 4, 2), 16)      'Convert to working variable
                        EEimage(EE_FILTER) = SURfilter                               'Convert to EEPROM image
                        FilterLabel.Text = SURfilter                             'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If

    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch1Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 1 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch1Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch1Label.Click
        ' ChDialog is the shared default form instance for all ten channel handlers, so its value
        ' is reset from Freq before every show.
        If SURstatus = "Connected" Then
            ' A stored 25 shows as 25 / 2 + 28 = 40.5. Assigning a Value outside the dialog's
            ' Minimum to Maximum range throws.
            ChDialog.ChNumericUpDown.Value = ((Freq(1) / 2) + 28)       'Put current Ch1 in dialog form
            ChDialog.ShowDialog()                               'Display Ch1 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH1value As String
                ' This reverses the display formula: 40.5 becomes (40.5 - 28) * 2 = 25, written as
                ' "19". Int drops any fraction, so 40.7 also gives 25.
                CH1value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH1value) = 1 Then               'Convert NUMERIC to 0X representation for EEPROM
                    CH1value = "0" + CH1value
                End If
                Cursor = Cursors.WaitCursor
                ' Channel addresses are two-digit literals equal to the channel number, and that
                ' same number indexes Freq and EEimage.
                WriteEE("01", CH1value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH1value = ReadEE("01")                     'Check that it got there correctly
                    SURoutputText.Text = CH1value
                    If SURstatus <> "Error" Then
                        Freq(1) = Convert.ToInt16(Mid(CH1value, 4, 2), 16)    'Convert to working variable
                        EEimage(1) = Freq(1)                                  'Convert to EEPROM image
                        ' Str puts a leading space before a positive number, so the label reads "
                        ' 40.5".
                        Ch1Label.Text = Str((Freq(1) / 2) + 28)               'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch2Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 2 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch2Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch2Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "02" with Freq(2) and
            ' EEimage(2).
            ChDialog.ChNumericUpDown.Value = ((Freq(2) / 2) + 28)       'Put current Ch2 in dialog form
            ChDialog.ShowDialog()                               'Display Ch2 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH2value As String
                CH2value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH2value) = 1 Then           'Convert NUMERIC to 0X representation for EEPROM
                    CH2value = "0" + CH2value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("02", CH2value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH2value = ReadEE("02")                     'Check that it got there correctly
                    SURoutputText.Text = CH2value
                    If SURstatus <> "Error" Then
                        Freq(2) = Convert.ToInt16(Mid(CH2value, 4, 2), 16)    'Convert to working variable
                        EEimage(2) = Freq(2)                  'Convert to EEPROM image
                        Ch2Label.Text = Str((Freq(2) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch3Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 3 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch3Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch3Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "03" with Freq(3) and
            ' EEimage(3).
            ChDialog.ChNumericUpDown.Value = ((Freq(3) / 2) + 28)       'Put current Ch3 in dialog form
            ChDialog.ShowDialog()                               'Display Ch3 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH3value As String
                CH3value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH3value) = 1 Then           'Convert NUMERIC to 0X representation for EEPROM
                    CH3value = "0" + CH3value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("03", CH3value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH3value = ReadEE("03")                     'Check that it got there correctly
                    SURoutputText.Text = CH3value
                    If SURstatus <> "Error" Then
                        Freq(3) = Convert.ToInt16(Mid(CH3value, 4, 2), 16)    'Convert to working variable
                        EEimage(3) = Freq(3)                  'Convert to EEPROM image
                        Ch3Label.Text = Str((Freq(3) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch4Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 4 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch4Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch4Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "04" with Freq(4) and
            ' EEimage(4).
            ChDialog.ChNumericUpDown.Value = ((Freq(4) / 2) + 28)       'Put current Ch4 in dialog form
            ChDialog.ShowDialog()                               'Display Ch4 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH4value As String
                CH4value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH4value) = 1 Then           'Convert NUMERIC to 0X representation for EEPROM
                    CH4value = "0" + CH4value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("04", CH4value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH4value = ReadEE("04")                     'Check that it got there correctly
                    SURoutputText.Text = CH4value
                    If SURstatus <> "Error" Then
                        Freq(4) = Convert.ToInt16(Mid(CH4value, 4, 2), 16)    'Convert to working variable
                        EEimage(4) = Freq(4)                  'Convert to EEPROM image
                        Ch4Label.Text = Str((Freq(4) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch5Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 5 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch5Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch5Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "05" with Freq(5) and
            ' EEimage(5).
            ChDialog.ChNumericUpDown.Value = ((Freq(5) / 2) + 28)       'Put current Ch5 in dialog form
            ChDialog.ShowDialog()                               'Display Ch5 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH5value As String
                CH5value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH5value) = 1 Then           'Convert NUMERIC to 0X representation for EEPROM
                    CH5value = "0" + CH5value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("05", CH5value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH5value = ReadEE("05")                     'Check that it got there correctly
                    SURoutputText.Text = CH5value
                    If SURstatus <> "Error" Then
                        Freq(5) = Convert.ToInt16(Mid(CH5value, 4, 2), 16)    'Convert to working variable
                        EEimage(5) = Freq(5)                  'Convert to EEPROM image
                        Ch5Label.Text = Str((Freq(5) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch6Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 6 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch6Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch6Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "06" with Freq(6) and
            ' EEimage(6).
            ChDialog.ChNumericUpDown.Value = ((Freq(6) / 2) + 28)       'Put current Ch6 in dialog form
            ChDialog.ShowDialog()                               'Display Ch6 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH6value As String
                CH6value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH6value) = 1 Then          'Convert NUMERIC to 0X representation for EEPROM
                    CH6value = "0" + CH6value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("06", CH6value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH6value = ReadEE("06")                     'Check that it got there correctly
                    SURoutputText.Text = CH6value
                    If SURstatus <> "Error" Then
                        Freq(6) = Convert.ToInt16(Mid(CH6value, 4, 2), 16)    'Convert to working variable
                        EEimage(6) = Freq(6)                  'Convert to EEPROM image
                        Ch6Label.Text = Str((Freq(6) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch7Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 7 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch7Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch7Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "07" with Freq(7) and
            ' EEimage(7).
            ChDialog.ChNumericUpDown.Value = ((Freq(7) / 2) + 28)       'Put current Ch7 in dialog form
            ChDialog.ShowDialog()                               'Display Ch7 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH7value As String
                CH7value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                ' Here the wait cursor is set before the padding step. The order does not change
                ' the value written.
                Cursor = Cursors.WaitCursor
                If Len(CH7value) = 1 Then          'Convert NUMERIC to 0X representation for EEPROM
                    CH7value = "0" + CH7value
                End If
                WriteEE("07", CH7value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH7value = ReadEE("07")                     'Check that it got there correctly
                    SURoutputText.Text = CH7value
                    If SURstatus <> "Error" Then
                        Freq(7) = Convert.ToInt16(Mid(CH7value, 4, 2), 16)    'Convert to working variable
                        EEimage(7) = Freq(7)                  'Convert to EEPROM image
                        Ch7Label.Text = Str((Freq(7) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch8Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 8 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch8Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch8Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "08" with Freq(8) and
            ' EEimage(8).
            ChDialog.ChNumericUpDown.Value = ((Freq(8) / 2) + 28)       'Put current Ch8 in dialog form
            ChDialog.ShowDialog()                               'Display Ch8 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH8value As String
                CH8value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH8value) = 1 Then          'Convert NUMERIC to 0X representation for EEPROM
                    CH8value = "0" + CH8value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("08", CH8value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH8value = ReadEE("08")                     'Check that it got there correctly
                    SURoutputText.Text = CH8value
                    If SURstatus <> "Error" Then
                        Freq(8) = Convert.ToInt16(Mid(CH8value, 4, 2), 16)    'Convert to working variable
                        EEimage(8) = Freq(8)                  'Convert to EEPROM image
                        Ch8Label.Text = Str((Freq(8) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch9Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 9 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch9Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch9Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, at address "09" with Freq(9) and
            ' EEimage(9).
            ChDialog.ChNumericUpDown.Value = ((Freq(9) / 2) + 28)       'Put current Ch9 in dialog form
            ChDialog.ShowDialog()                               'Display Ch9 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH9value As String
                CH9value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH9value) = 1 Then          'Convert NUMERIC to 0X representation for EEPROM
                    CH9value = "0" + CH9value
                End If
                Cursor = Cursors.WaitCursor
                WriteEE("09", CH9value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH9value = ReadEE("09")                     'Check that it got there correctly
                    SURoutputText.Text = CH9value
                    If SURstatus <> "Error" Then
                        Freq(9) = Convert.ToInt16(Mid(CH9value, 4, 2), 16)    'Convert to working variable
                        EEimage(9) = Freq(9)                  'Convert to EEPROM image
                        Ch9Label.Text = Str((Freq(9) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

    '*******************************************************************************************************************
    'Subroutine Name: Ch10Label_Click
    '
    'Subroutine Purpose: Alters the value of Channel 10 Frequency and applys to both (19.08.2) 
    '
    'Subroutine Rules: None
    '
    'Revision: 1.2

    Private Sub Ch10Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch10Label.Click
        If SURstatus = "Connected" Then
            ' This uses the same sequence as channel 1, for Freq(10) and EEimage(10).
            ChDialog.ChNumericUpDown.Value = ((Freq(10) / 2) + 28)       'Put current Ch10 in dialog form
            ChDialog.ShowDialog()                               'Display Ch10 dialog form
            If ChDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim CH10value As String
                CH10value = Hex(Int((ChDialog.ChNumericUpDown.Value - 28) * 2)) 'Convert to HZ and HEX
                If Len(CH10value) = 1 Then          'Convert NUMERIC to 0X representation for EEPROM
                    CH10value = "0" + CH10value
                End If
                Cursor = Cursors.WaitCursor
                ' Channel 10 is address "0a", written in lower case, while the value string
                ' carries the upper-case digits that Hex produces.
                WriteEE("0a", CH10value)                     'Put the value in the EEPROM
                If SURstatus <> "Error" Then
                    CH10value = ReadEE("0a")                     'Check that it got there correctly
                    SURoutputText.Text = CH10value
                    If SURstatus <> "Error" Then
                        Freq(10) = Convert.ToInt16(Mid(CH10value, 4, 2), 16)    'Convert to working variable
                        EEimage(10) = Freq(10)                  'Convert to EEPROM image
                        Ch10Label.Text = Str((Freq(10) / 2) + 28)    'Set GUI Label to new value
                    End If
                End If
            End If
            Cursor = Cursors.Default
            Me.Refresh()
        Else
            MsgBox("'Connect' SUR before proceding")
        End If
    End Sub

#End Region

End Class
