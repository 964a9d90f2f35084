<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainSUR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainSUR))
        Me.LifeLabel = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.ScDelayLabel = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.ChDelayLabel = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.FilterLabel = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GainLabel = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PWMAXLabel = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PWMINLabel = New System.Windows.Forms.Label
        Me.Label = New System.Windows.Forms.Label
        Me.PIMAXLabel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PIMINLabel = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SURoutputText = New System.Windows.Forms.Label
        Me.DebugOnButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Ch1Label = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Ch6Label = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Ch11Label = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Ch2Label = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Ch7Label = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Ch12Label = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Ch3Label = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Ch8Label = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Ch13Label = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Ch4Label = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Ch9Label = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Ch14Label = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Ch5Label = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Ch10Label = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Ch15Label = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.P_RLabel = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.NumberOfChLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusSUR = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBarDownload = New System.Windows.Forms.ToolStripProgressBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemSetFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DownloadStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.hsDownloadMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReProgramSURToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSURTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZuluToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SUReraseStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreFactoryDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LaunchHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ReadButton = New System.Windows.Forms.Button
        Me.WriteButton = New System.Windows.Forms.Button
        Me.AddressNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.DataNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.DebugOffButton = New System.Windows.Forms.Button
        Me.SURrecordsText = New System.Windows.Forms.TextBox
        Me.SURidText = New System.Windows.Forms.TextBox
        Me.SURtimeText = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ConSyncButton = New System.Windows.Forms.Button
        Me.PanelAdvanced = New System.Windows.Forms.Panel
        Me.RClistenLabel = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.RCFreqLabel = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ReadWritePanel = New System.Windows.Forms.Panel
        Me.PanelDebug = New System.Windows.Forms.Panel
        Me.PanelRcode = New System.Windows.Forms.Panel
        Me.PanelDelays = New System.Windows.Forms.Panel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.AddressNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAdvanced.SuspendLayout()
        Me.ReadWritePanel.SuspendLayout()
        Me.PanelDebug.SuspendLayout()
        Me.PanelRcode.SuspendLayout()
        Me.PanelDelays.SuspendLayout()
        Me.SuspendLayout()
        '
        'LifeLabel
        '
        Me.LifeLabel.AutoSize = True
        Me.LifeLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LifeLabel.Location = New System.Drawing.Point(287, 24)
        Me.LifeLabel.Name = "LifeLabel"
        Me.LifeLabel.Size = New System.Drawing.Size(19, 13)
        Me.LifeLabel.TabIndex = 227
        Me.LifeLabel.Text = "----"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(236, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(42, 26)
        Me.Label55.TabIndex = 226
        Me.Label55.Text = "Est Life" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2xD)"
        '
        'ScDelayLabel
        '
        Me.ScDelayLabel.AutoSize = True
        Me.ScDelayLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ScDelayLabel.Location = New System.Drawing.Point(197, 24)
        Me.ScDelayLabel.Name = "ScDelayLabel"
        Me.ScDelayLabel.Size = New System.Drawing.Size(19, 13)
        Me.ScDelayLabel.TabIndex = 195
        Me.ScDelayLabel.Text = "----"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(126, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 194
        Me.Label23.Text = "Scan Delay:"
        '
        'ChDelayLabel
        '
        Me.ChDelayLabel.AutoSize = True
        Me.ChDelayLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ChDelayLabel.Location = New System.Drawing.Point(94, 24)
        Me.ChDelayLabel.Name = "ChDelayLabel"
        Me.ChDelayLabel.Size = New System.Drawing.Size(19, 13)
        Me.ChDelayLabel.TabIndex = 193
        Me.ChDelayLabel.Text = "----"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 192
        Me.Label21.Text = "Channel Delay:"
        '
        'FilterLabel
        '
        Me.FilterLabel.AutoSize = True
        Me.FilterLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.FilterLabel.Location = New System.Drawing.Point(129, 66)
        Me.FilterLabel.Name = "FilterLabel"
        Me.FilterLabel.Size = New System.Drawing.Size(19, 13)
        Me.FilterLabel.TabIndex = 189
        Me.FilterLabel.Text = "----"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(91, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 188
        Me.Label17.Text = "Filter:"
        '
        'GainLabel
        '
        Me.GainLabel.AutoSize = True
        Me.GainLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GainLabel.Location = New System.Drawing.Point(53, 66)
        Me.GainLabel.Name = "GainLabel"
        Me.GainLabel.Size = New System.Drawing.Size(19, 13)
        Me.GainLabel.TabIndex = 187
        Me.GainLabel.Text = "----"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 186
        Me.Label15.Text = "Gain:"
        '
        'PWMAXLabel
        '
        Me.PWMAXLabel.AutoSize = True
        Me.PWMAXLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PWMAXLabel.Location = New System.Drawing.Point(130, 9)
        Me.PWMAXLabel.Name = "PWMAXLabel"
        Me.PWMAXLabel.Size = New System.Drawing.Size(19, 13)
        Me.PWMAXLabel.TabIndex = 185
        Me.PWMAXLabel.Text = "----"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(90, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 184
        Me.Label13.Text = "lowG:"
        '
        'PWMINLabel
        '
        Me.PWMINLabel.AutoSize = True
        Me.PWMINLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PWMINLabel.Location = New System.Drawing.Point(54, 9)
        Me.PWMINLabel.Name = "PWMINLabel"
        Me.PWMINLabel.Size = New System.Drawing.Size(19, 13)
        Me.PWMINLabel.TabIndex = 183
        Me.PWMINLabel.Text = "----"
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Location = New System.Drawing.Point(10, 9)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(38, 13)
        Me.Label.TabIndex = 182
        Me.Label.Text = "AGCc:"
        '
        'PIMAXLabel
        '
        Me.PIMAXLabel.AutoSize = True
        Me.PIMAXLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PIMAXLabel.Location = New System.Drawing.Point(129, 42)
        Me.PIMAXLabel.Name = "PIMAXLabel"
        Me.PIMAXLabel.Size = New System.Drawing.Size(19, 13)
        Me.PIMAXLabel.TabIndex = 181
        Me.PIMAXLabel.Text = "----"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(80, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "PIMAX:"
        '
        'PIMINLabel
        '
        Me.PIMINLabel.AutoSize = True
        Me.PIMINLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PIMINLabel.Location = New System.Drawing.Point(53, 42)
        Me.PIMINLabel.Name = "PIMINLabel"
        Me.PIMINLabel.Size = New System.Drawing.Size(19, 13)
        Me.PIMINLabel.TabIndex = 179
        Me.PIMINLabel.Text = "----"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 178
        Me.Label4.Text = "PIMIN:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "Operating Values:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(34, 44)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(153, 131)
        Me.PictureBox1.TabIndex = 170
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(277, 320)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "SUR Output:"
        '
        'SURoutputText
        '
        Me.SURoutputText.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.SURoutputText.AutoEllipsis = True
        Me.SURoutputText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SURoutputText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SURoutputText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SURoutputText.Location = New System.Drawing.Point(272, 344)
        Me.SURoutputText.Name = "SURoutputText"
        Me.SURoutputText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SURoutputText.Size = New System.Drawing.Size(254, 133)
        Me.SURoutputText.TabIndex = 168
        '
        'DebugOnButton
        '
        Me.DebugOnButton.Location = New System.Drawing.Point(15, 8)
        Me.DebugOnButton.Name = "DebugOnButton"
        Me.DebugOnButton.Size = New System.Drawing.Size(83, 27)
        Me.DebugOnButton.TabIndex = 167
        Me.DebugOnButton.Text = "Debug On"
        Me.DebugOnButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(173, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 231
        Me.Label5.Text = "Channels Scanned"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(22, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 13)
        Me.Label25.TabIndex = 196
        Me.Label25.Text = "Ch1:"
        '
        'Ch1Label
        '
        Me.Ch1Label.AutoSize = True
        Me.Ch1Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch1Label.Location = New System.Drawing.Point(57, 53)
        Me.Ch1Label.Name = "Ch1Label"
        Me.Ch1Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch1Label.TabIndex = 197
        Me.Ch1Label.Text = "----"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(90, 53)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 13)
        Me.Label27.TabIndex = 198
        Me.Label27.Text = "Ch6:"
        '
        'Ch6Label
        '
        Me.Ch6Label.AutoSize = True
        Me.Ch6Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch6Label.Location = New System.Drawing.Point(125, 53)
        Me.Ch6Label.Name = "Ch6Label"
        Me.Ch6Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch6Label.TabIndex = 199
        Me.Ch6Label.Text = "----"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(158, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 200
        Me.Label29.Text = "Ch11:"
        '
        'Ch11Label
        '
        Me.Ch11Label.AutoSize = True
        Me.Ch11Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch11Label.Location = New System.Drawing.Point(199, 53)
        Me.Ch11Label.Name = "Ch11Label"
        Me.Ch11Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch11Label.TabIndex = 201
        Me.Ch11Label.Text = "----"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(22, 77)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 13)
        Me.Label35.TabIndex = 202
        Me.Label35.Text = "Ch2:"
        '
        'Ch2Label
        '
        Me.Ch2Label.AutoSize = True
        Me.Ch2Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch2Label.Location = New System.Drawing.Point(57, 77)
        Me.Ch2Label.Name = "Ch2Label"
        Me.Ch2Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch2Label.TabIndex = 203
        Me.Ch2Label.Text = "----"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(90, 77)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 13)
        Me.Label33.TabIndex = 204
        Me.Label33.Text = "Ch7:"
        '
        'Ch7Label
        '
        Me.Ch7Label.AutoSize = True
        Me.Ch7Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch7Label.Location = New System.Drawing.Point(125, 77)
        Me.Ch7Label.Name = "Ch7Label"
        Me.Ch7Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch7Label.TabIndex = 205
        Me.Ch7Label.Text = "----"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(158, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 206
        Me.Label31.Text = "Ch12:"
        '
        'Ch12Label
        '
        Me.Ch12Label.AutoSize = True
        Me.Ch12Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch12Label.Location = New System.Drawing.Point(199, 77)
        Me.Ch12Label.Name = "Ch12Label"
        Me.Ch12Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch12Label.TabIndex = 207
        Me.Ch12Label.Text = "----"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(22, 102)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 13)
        Me.Label41.TabIndex = 208
        Me.Label41.Text = "Ch3:"
        '
        'Ch3Label
        '
        Me.Ch3Label.AutoSize = True
        Me.Ch3Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch3Label.Location = New System.Drawing.Point(57, 102)
        Me.Ch3Label.Name = "Ch3Label"
        Me.Ch3Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch3Label.TabIndex = 209
        Me.Ch3Label.Text = "----"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(90, 102)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 13)
        Me.Label39.TabIndex = 210
        Me.Label39.Text = "Ch8:"
        '
        'Ch8Label
        '
        Me.Ch8Label.AutoSize = True
        Me.Ch8Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch8Label.Location = New System.Drawing.Point(125, 102)
        Me.Ch8Label.Name = "Ch8Label"
        Me.Ch8Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch8Label.TabIndex = 211
        Me.Ch8Label.Text = "----"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(158, 102)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(35, 13)
        Me.Label37.TabIndex = 212
        Me.Label37.Text = "Ch13:"
        '
        'Ch13Label
        '
        Me.Ch13Label.AutoSize = True
        Me.Ch13Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch13Label.Location = New System.Drawing.Point(199, 102)
        Me.Ch13Label.Name = "Ch13Label"
        Me.Ch13Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch13Label.TabIndex = 213
        Me.Ch13Label.Text = "----"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(22, 129)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 13)
        Me.Label47.TabIndex = 214
        Me.Label47.Text = "Ch4:"
        '
        'Ch4Label
        '
        Me.Ch4Label.AutoSize = True
        Me.Ch4Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch4Label.Location = New System.Drawing.Point(57, 129)
        Me.Ch4Label.Name = "Ch4Label"
        Me.Ch4Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch4Label.TabIndex = 215
        Me.Ch4Label.Text = "----"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(90, 129)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 13)
        Me.Label45.TabIndex = 216
        Me.Label45.Text = "Ch9:"
        '
        'Ch9Label
        '
        Me.Ch9Label.AutoSize = True
        Me.Ch9Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch9Label.Location = New System.Drawing.Point(125, 129)
        Me.Ch9Label.Name = "Ch9Label"
        Me.Ch9Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch9Label.TabIndex = 217
        Me.Ch9Label.Text = "----"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(158, 129)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 218
        Me.Label43.Text = "Ch14:"
        '
        'Ch14Label
        '
        Me.Ch14Label.AutoSize = True
        Me.Ch14Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch14Label.Location = New System.Drawing.Point(199, 129)
        Me.Ch14Label.Name = "Ch14Label"
        Me.Ch14Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch14Label.TabIndex = 219
        Me.Ch14Label.Text = "----"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(22, 158)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 13)
        Me.Label53.TabIndex = 220
        Me.Label53.Text = "Ch5:"
        '
        'Ch5Label
        '
        Me.Ch5Label.AutoSize = True
        Me.Ch5Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch5Label.Location = New System.Drawing.Point(57, 158)
        Me.Ch5Label.Name = "Ch5Label"
        Me.Ch5Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch5Label.TabIndex = 221
        Me.Ch5Label.Text = "----"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(85, 158)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(35, 13)
        Me.Label51.TabIndex = 222
        Me.Label51.Text = "Ch10:"
        '
        'Ch10Label
        '
        Me.Ch10Label.AutoSize = True
        Me.Ch10Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch10Label.Location = New System.Drawing.Point(125, 158)
        Me.Ch10Label.Name = "Ch10Label"
        Me.Ch10Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch10Label.TabIndex = 223
        Me.Ch10Label.Text = "----"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(158, 158)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(35, 13)
        Me.Label49.TabIndex = 224
        Me.Label49.Text = "Ch15:"
        '
        'Ch15Label
        '
        Me.Ch15Label.AutoSize = True
        Me.Ch15Label.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Ch15Label.Location = New System.Drawing.Point(199, 158)
        Me.Ch15Label.Name = "Ch15Label"
        Me.Ch15Label.Size = New System.Drawing.Size(19, 13)
        Me.Ch15Label.TabIndex = 225
        Me.Ch15Label.Text = "----"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(22, 182)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(84, 13)
        Me.Label57.TabIndex = 228
        Me.Label57.Text = "Ping/Response:"
        '
        'P_RLabel
        '
        Me.P_RLabel.AutoSize = True
        Me.P_RLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.P_RLabel.Location = New System.Drawing.Point(112, 182)
        Me.P_RLabel.Name = "P_RLabel"
        Me.P_RLabel.Size = New System.Drawing.Size(19, 13)
        Me.P_RLabel.TabIndex = 229
        Me.P_RLabel.Text = "----"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(90, 21)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(73, 13)
        Me.Label58.TabIndex = 230
        Me.Label58.Text = "Channel Map:"
        '
        'NumberOfChLabel
        '
        Me.NumberOfChLabel.AutoSize = True
        Me.NumberOfChLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.NumberOfChLabel.Location = New System.Drawing.Point(148, 182)
        Me.NumberOfChLabel.Name = "NumberOfChLabel"
        Me.NumberOfChLabel.Size = New System.Drawing.Size(19, 13)
        Me.NumberOfChLabel.TabIndex = 232
        Me.NumberOfChLabel.Text = "----"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NumberOfChLabel)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.P_RLabel)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.Ch15Label)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Ch10Label)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Ch5Label)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.Ch14Label)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Ch9Label)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Ch4Label)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Ch13Label)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Ch8Label)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Ch3Label)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Ch12Label)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Ch7Label)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Ch2Label)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Ch11Label)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Ch6Label)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Ch1Label)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Location = New System.Drawing.Point(422, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 211)
        Me.Panel1.TabIndex = 233
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusSUR, Me.ToolStripProgressBarDownload})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(769, 22)
        Me.StatusStrip1.TabIndex = 235
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusSUR
        '
        Me.ToolStripStatusSUR.Name = "ToolStripStatusSUR"
        Me.ToolStripStatusSUR.Size = New System.Drawing.Size(22, 17)
        Me.ToolStripStatusSUR.Text = "     "
        '
        'ToolStripProgressBarDownload
        '
        Me.ToolStripProgressBarDownload.Name = "ToolStripProgressBarDownload"
        Me.ToolStripProgressBarDownload.Size = New System.Drawing.Size(100, 16)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(769, 24)
        Me.MenuStrip1.TabIndex = 236
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemSetFolder, Me.ConnectToolStripMenuItem, Me.ToolStripSeparator1, Me.DownloadStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem, Me.hsDownloadMenuItem, Me.ReProgramSURToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MenuItemSetFolder
        '
        Me.MenuItemSetFolder.Name = "MenuItemSetFolder"
        Me.MenuItemSetFolder.Size = New System.Drawing.Size(166, 22)
        Me.MenuItemSetFolder.Text = "Set Project Folder"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ConnectToolStripMenuItem.Text = "&Connect"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'DownloadStripMenuItem
        '
        Me.DownloadStripMenuItem.Name = "DownloadStripMenuItem"
        Me.DownloadStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DownloadStripMenuItem.Text = "&Download Data"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.ShowShortcutKeys = False
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.OpenToolStripMenuItem.Text = "Clone from EE file"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShowShortcutKeys = False
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SaveToolStripMenuItem.Text = "&Save EE image"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'hsDownloadMenuItem
        '
        Me.hsDownloadMenuItem.Name = "hsDownloadMenuItem"
        Me.hsDownloadMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.hsDownloadMenuItem.Text = "HS Download"
        '
        'ReProgramSURToolStripMenuItem
        '
        Me.ReProgramSURToolStripMenuItem.Enabled = False
        Me.ReProgramSURToolStripMenuItem.Name = "ReProgramSURToolStripMenuItem"
        Me.ReProgramSURToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ReProgramSURToolStripMenuItem.Text = "Re-Program SUR"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetSURTimeToolStripMenuItem, Me.ZuluToolStripMenuItem, Me.SUReraseStripMenuItem, Me.RestoreFactoryDefaultsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'SetSURTimeToolStripMenuItem
        '
        Me.SetSURTimeToolStripMenuItem.Name = "SetSURTimeToolStripMenuItem"
        Me.SetSURTimeToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SetSURTimeToolStripMenuItem.Text = "Set SUR time (local)"
        '
        'ZuluToolStripMenuItem
        '
        Me.ZuluToolStripMenuItem.AutoSize = False
        Me.ZuluToolStripMenuItem.Name = "ZuluToolStripMenuItem"
        Me.ZuluToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ZuluToolStripMenuItem.Text = "Set SUR time (UTC)"
        '
        'SUReraseStripMenuItem
        '
        Me.SUReraseStripMenuItem.Name = "SUReraseStripMenuItem"
        Me.SUReraseStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SUReraseStripMenuItem.Text = "Erase SUR Memory"
        '
        'RestoreFactoryDefaultsToolStripMenuItem
        '
        Me.RestoreFactoryDefaultsToolStripMenuItem.Name = "RestoreFactoryDefaultsToolStripMenuItem"
        Me.RestoreFactoryDefaultsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.RestoreFactoryDefaultsToolStripMenuItem.Text = "Restore Factory Defaults"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.LaunchHelpToolStripMenuItem, Me.toolStripSeparator5})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'LaunchHelpToolStripMenuItem
        '
        Me.LaunchHelpToolStripMenuItem.Name = "LaunchHelpToolStripMenuItem"
        Me.LaunchHelpToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.LaunchHelpToolStripMenuItem.Text = "Help"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(113, 6)
        '
        'ReadButton
        '
        Me.ReadButton.Location = New System.Drawing.Point(18, 20)
        Me.ReadButton.Name = "ReadButton"
        Me.ReadButton.Size = New System.Drawing.Size(49, 27)
        Me.ReadButton.TabIndex = 237
        Me.ReadButton.Text = "Read"
        Me.ReadButton.UseVisualStyleBackColor = True
        '
        'WriteButton
        '
        Me.WriteButton.Location = New System.Drawing.Point(115, 20)
        Me.WriteButton.Name = "WriteButton"
        Me.WriteButton.Size = New System.Drawing.Size(48, 27)
        Me.WriteButton.TabIndex = 238
        Me.WriteButton.Text = "Write"
        Me.WriteButton.UseVisualStyleBackColor = True
        '
        'AddressNumericUpDown
        '
        Me.AddressNumericUpDown.Hexadecimal = True
        Me.AddressNumericUpDown.Location = New System.Drawing.Point(22, 53)
        Me.AddressNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.AddressNumericUpDown.Name = "AddressNumericUpDown"
        Me.AddressNumericUpDown.Size = New System.Drawing.Size(45, 20)
        Me.AddressNumericUpDown.TabIndex = 239
        '
        'DataNumericUpDown
        '
        Me.DataNumericUpDown.Hexadecimal = True
        Me.DataNumericUpDown.Location = New System.Drawing.Point(118, 53)
        Me.DataNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.DataNumericUpDown.Name = "DataNumericUpDown"
        Me.DataNumericUpDown.Size = New System.Drawing.Size(45, 20)
        Me.DataNumericUpDown.TabIndex = 240
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 241
        Me.Label6.Text = "Address"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 242
        Me.Label8.Text = "Data"
        '
        'DebugOffButton
        '
        Me.DebugOffButton.Location = New System.Drawing.Point(15, 51)
        Me.DebugOffButton.Name = "DebugOffButton"
        Me.DebugOffButton.Size = New System.Drawing.Size(83, 27)
        Me.DebugOffButton.TabIndex = 243
        Me.DebugOffButton.Text = "Debug Off"
        Me.DebugOffButton.UseVisualStyleBackColor = True
        '
        'SURrecordsText
        '
        Me.SURrecordsText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SURrecordsText.Location = New System.Drawing.Point(86, 457)
        Me.SURrecordsText.Name = "SURrecordsText"
        Me.SURrecordsText.Size = New System.Drawing.Size(66, 20)
        Me.SURrecordsText.TabIndex = 249
        '
        'SURidText
        '
        Me.SURidText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SURidText.Location = New System.Drawing.Point(86, 419)
        Me.SURidText.Name = "SURidText"
        Me.SURidText.Size = New System.Drawing.Size(84, 20)
        Me.SURidText.TabIndex = 248
        '
        'SURtimeText
        '
        Me.SURtimeText.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SURtimeText.Location = New System.Drawing.Point(86, 385)
        Me.SURtimeText.Name = "SURtimeText"
        Me.SURtimeText.Size = New System.Drawing.Size(111, 20)
        Me.SURtimeText.TabIndex = 247
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(37, 460)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 20)
        Me.Label11.TabIndex = 246
        Me.Label11.Text = "Records:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(31, 388)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 20)
        Me.Label10.TabIndex = 245
        Me.Label10.Text = "SUR time:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 422)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "SUR ID:"
        '
        'ConSyncButton
        '
        Me.ConSyncButton.Location = New System.Drawing.Point(34, 208)
        Me.ConSyncButton.Name = "ConSyncButton"
        Me.ConSyncButton.Size = New System.Drawing.Size(96, 27)
        Me.ConSyncButton.TabIndex = 250
        Me.ConSyncButton.Text = "Connect/Sync"
        Me.ConSyncButton.UseVisualStyleBackColor = True
        '
        'PanelAdvanced
        '
        Me.PanelAdvanced.Controls.Add(Me.Label1)
        Me.PanelAdvanced.Controls.Add(Me.Label4)
        Me.PanelAdvanced.Controls.Add(Me.Label7)
        Me.PanelAdvanced.Controls.Add(Me.PIMAXLabel)
        Me.PanelAdvanced.Controls.Add(Me.Label15)
        Me.PanelAdvanced.Controls.Add(Me.GainLabel)
        Me.PanelAdvanced.Controls.Add(Me.Label17)
        Me.PanelAdvanced.Controls.Add(Me.FilterLabel)
        Me.PanelAdvanced.Controls.Add(Me.PIMINLabel)
        Me.PanelAdvanced.Location = New System.Drawing.Point(216, 44)
        Me.PanelAdvanced.Name = "PanelAdvanced"
        Me.PanelAdvanced.Size = New System.Drawing.Size(162, 94)
        Me.PanelAdvanced.TabIndex = 251
        Me.PanelAdvanced.Visible = False
        '
        'RClistenLabel
        '
        Me.RClistenLabel.AutoSize = True
        Me.RClistenLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RClistenLabel.Location = New System.Drawing.Point(106, 77)
        Me.RClistenLabel.Name = "RClistenLabel"
        Me.RClistenLabel.Size = New System.Drawing.Size(19, 13)
        Me.RClistenLabel.TabIndex = 254
        Me.RClistenLabel.Text = "----"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.TabIndex = 256
        Me.Label20.Text = "Rcode listening"
        '
        'RCFreqLabel
        '
        Me.RCFreqLabel.AutoSize = True
        Me.RCFreqLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RCFreqLabel.Location = New System.Drawing.Point(106, 47)
        Me.RCFreqLabel.Name = "RCFreqLabel"
        Me.RCFreqLabel.Size = New System.Drawing.Size(19, 13)
        Me.RCFreqLabel.TabIndex = 255
        Me.RCFreqLabel.Text = "----"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 253
        Me.Label14.Text = "Rcode Freq"
        '
        'ReadWritePanel
        '
        Me.ReadWritePanel.Controls.Add(Me.Label8)
        Me.ReadWritePanel.Controls.Add(Me.Label6)
        Me.ReadWritePanel.Controls.Add(Me.DataNumericUpDown)
        Me.ReadWritePanel.Controls.Add(Me.AddressNumericUpDown)
        Me.ReadWritePanel.Controls.Add(Me.WriteButton)
        Me.ReadWritePanel.Controls.Add(Me.ReadButton)
        Me.ReadWritePanel.Location = New System.Drawing.Point(567, 395)
        Me.ReadWritePanel.Name = "ReadWritePanel"
        Me.ReadWritePanel.Size = New System.Drawing.Size(177, 97)
        Me.ReadWritePanel.TabIndex = 252
        Me.ReadWritePanel.Visible = False
        '
        'PanelDebug
        '
        Me.PanelDebug.Controls.Add(Me.DebugOffButton)
        Me.PanelDebug.Controls.Add(Me.DebugOnButton)
        Me.PanelDebug.Location = New System.Drawing.Point(19, 246)
        Me.PanelDebug.Name = "PanelDebug"
        Me.PanelDebug.Size = New System.Drawing.Size(119, 90)
        Me.PanelDebug.TabIndex = 253
        Me.PanelDebug.Visible = False
        '
        'PanelRcode
        '
        Me.PanelRcode.Controls.Add(Me.RClistenLabel)
        Me.PanelRcode.Controls.Add(Me.Label20)
        Me.PanelRcode.Controls.Add(Me.RCFreqLabel)
        Me.PanelRcode.Controls.Add(Me.Label14)
        Me.PanelRcode.Controls.Add(Me.PWMINLabel)
        Me.PanelRcode.Controls.Add(Me.Label)
        Me.PanelRcode.Controls.Add(Me.PWMAXLabel)
        Me.PanelRcode.Controls.Add(Me.Label13)
        Me.PanelRcode.Location = New System.Drawing.Point(215, 144)
        Me.PanelRcode.Name = "PanelRcode"
        Me.PanelRcode.Size = New System.Drawing.Size(162, 110)
        Me.PanelRcode.TabIndex = 257
        Me.PanelRcode.Visible = False
        '
        'PanelDelays
        '
        Me.PanelDelays.Controls.Add(Me.Label23)
        Me.PanelDelays.Controls.Add(Me.Label21)
        Me.PanelDelays.Controls.Add(Me.ChDelayLabel)
        Me.PanelDelays.Controls.Add(Me.ScDelayLabel)
        Me.PanelDelays.Controls.Add(Me.Label55)
        Me.PanelDelays.Controls.Add(Me.LifeLabel)
        Me.PanelDelays.Location = New System.Drawing.Point(422, 270)
        Me.PanelDelays.Name = "PanelDelays"
        Me.PanelDelays.Size = New System.Drawing.Size(347, 63)
        Me.PanelDelays.TabIndex = 258
        '
        'mainSUR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 510)
        Me.Controls.Add(Me.PanelDelays)
        Me.Controls.Add(Me.PanelRcode)
        Me.Controls.Add(Me.PanelDebug)
        Me.Controls.Add(Me.ReadWritePanel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PanelAdvanced)
        Me.Controls.Add(Me.ConSyncButton)
        Me.Controls.Add(Me.SURrecordsText)
        Me.Controls.Add(Me.SURidText)
        Me.Controls.Add(Me.SURtimeText)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SURoutputText)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(785, 548)
        Me.MinimumSize = New System.Drawing.Size(785, 548)
        Me.Name = "mainSUR"
        Me.Text = "SydaLor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.AddressNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAdvanced.ResumeLayout(False)
        Me.PanelAdvanced.PerformLayout()
        Me.ReadWritePanel.ResumeLayout(False)
        Me.ReadWritePanel.PerformLayout()
        Me.PanelDebug.ResumeLayout(False)
        Me.PanelRcode.ResumeLayout(False)
        Me.PanelRcode.PerformLayout()
        Me.PanelDelays.ResumeLayout(False)
        Me.PanelDelays.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
