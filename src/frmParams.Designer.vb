<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmParams
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParams))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbRSSCode = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbCode128 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbEAN128 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbI2of5Convert_to_EAN13 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbIND2of5Length2 = New System.Windows.Forms.ComboBox()
        Me.cbIND2of5Length1 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbIND2of5 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbI2of5Length2 = New System.Windows.Forms.ComboBox()
        Me.cbI2of5Length1 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbI2of5TCD = New System.Windows.Forms.ComboBox()
        Me.cbI2of5CD = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbI2of5 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbEANUPCSecurityLevel = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbEANUPCEpreamble = New System.Windows.Forms.ComboBox()
        Me.cbEANUPCApreamble = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbEANUPCECheckDigit = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbEANUPCACheckDigit = New System.Windows.Forms.ComboBox()
        Me.cbEANUPCConvert8_to_13type = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbEANUPCConvert8_to_13 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbEANUPCAddonRedundancy = New System.Windows.Forms.ComboBox()
        Me.cbEANUPCAddon = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbEANUPCConvertE_to_A = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbEANUPC = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbCode39TCD = New System.Windows.Forms.ComboBox()
        Me.cbCode39CD = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbCode39FA = New System.Windows.Forms.ComboBox()
        Me.lbltitle2 = New System.Windows.Forms.Label()
        Me.cbCode39 = New System.Windows.Forms.ComboBox()
        Me.lbltitle1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblProtocolVersion = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblDLLVersion = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblFirmwareVersion = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblDeviceID = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblBatteryStatus = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cbLowBatteryIndication = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cbStoreRTC = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cbDeleteEnable = New System.Windows.Forms.ComboBox()
        Me.cbAutoClear = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cbRejectRedundantBarcode = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cbGoodDecodeLEDOnTime = New System.Windows.Forms.ComboBox()
        Me.cbScannerOnTime = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cbMaxBarcodeLength = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cbDefaultOverrideSetting = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbOverrideOPNVolume = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cbHostCompleteBeep = New System.Windows.Forms.ComboBox()
        Me.cbHostConnectBeep = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbBeeperToggle = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cbVolume = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmdFinish = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmdSetDefaults = New System.Windows.Forms.Button()
        Me.cmdClone = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Load = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Save = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(3, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(538, 604)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(530, 578)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Symbology Parameters"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbRSSCode)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 516)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(507, 52)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "RSS Code"
        '
        'cbRSSCode
        '
        Me.cbRSSCode.FormattingEnabled = True
        Me.cbRSSCode.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbRSSCode.Location = New System.Drawing.Point(175, 22)
        Me.cbRSSCode.Name = "cbRSSCode"
        Me.cbRSSCode.Size = New System.Drawing.Size(78, 21)
        Me.cbRSSCode.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(14, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "RSS"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbCode128)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.cbEAN128)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 463)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(507, 52)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "EAN 128 / Code 128"
        '
        'cbCode128
        '
        Me.cbCode128.FormattingEnabled = True
        Me.cbCode128.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbCode128.Location = New System.Drawing.Point(423, 22)
        Me.cbCode128.Name = "cbCode128"
        Me.cbCode128.Size = New System.Drawing.Size(78, 21)
        Me.cbCode128.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(281, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Code 128"
        '
        'cbEAN128
        '
        Me.cbEAN128.FormattingEnabled = True
        Me.cbEAN128.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEAN128.Location = New System.Drawing.Point(175, 22)
        Me.cbEAN128.Name = "cbEAN128"
        Me.cbEAN128.Size = New System.Drawing.Size(78, 21)
        Me.cbEAN128.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "EAN 128"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.cbI2of5Convert_to_EAN13)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.cbIND2of5Length2)
        Me.GroupBox3.Controls.Add(Me.cbIND2of5Length1)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.cbIND2of5)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.cbI2of5Length2)
        Me.GroupBox3.Controls.Add(Me.cbI2of5Length1)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.cbI2of5TCD)
        Me.GroupBox3.Controls.Add(Me.cbI2of5CD)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.cbI2of5)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 281)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(507, 181)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "2 of 5"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(281, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(135, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Convert Int. 2of5 to EAN13"
        '
        'cbI2of5Convert_to_EAN13
        '
        Me.cbI2of5Convert_to_EAN13.FormattingEnabled = True
        Me.cbI2of5Convert_to_EAN13.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5Convert_to_EAN13.Location = New System.Drawing.Point(423, 22)
        Me.cbI2of5Convert_to_EAN13.Name = "cbI2of5Convert_to_EAN13"
        Me.cbI2of5Convert_to_EAN13.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5Convert_to_EAN13.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(281, 147)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(118, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Industrial 2of5 Length 2"
        '
        'cbIND2of5Length2
        '
        Me.cbIND2of5Length2.FormattingEnabled = True
        Me.cbIND2of5Length2.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbIND2of5Length2.Location = New System.Drawing.Point(423, 144)
        Me.cbIND2of5Length2.Name = "cbIND2of5Length2"
        Me.cbIND2of5Length2.Size = New System.Drawing.Size(78, 21)
        Me.cbIND2of5Length2.TabIndex = 9
        '
        'cbIND2of5Length1
        '
        Me.cbIND2of5Length1.FormattingEnabled = True
        Me.cbIND2of5Length1.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbIND2of5Length1.Location = New System.Drawing.Point(175, 144)
        Me.cbIND2of5Length1.Name = "cbIND2of5Length1"
        Me.cbIND2of5Length1.Size = New System.Drawing.Size(78, 21)
        Me.cbIND2of5Length1.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(14, 147)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(118, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Industrial 2of5 Length 1"
        '
        'cbIND2of5
        '
        Me.cbIND2of5.FormattingEnabled = True
        Me.cbIND2of5.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbIND2of5.Location = New System.Drawing.Point(175, 116)
        Me.cbIND2of5.Name = "cbIND2of5"
        Me.cbIND2of5.Size = New System.Drawing.Size(78, 21)
        Me.cbIND2of5.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Industrial 2of5"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(281, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Interleaved 2of5 Length 2"
        '
        'cbI2of5Length2
        '
        Me.cbI2of5Length2.FormattingEnabled = True
        Me.cbI2of5Length2.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5Length2.Location = New System.Drawing.Point(423, 78)
        Me.cbI2of5Length2.Name = "cbI2of5Length2"
        Me.cbI2of5Length2.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5Length2.TabIndex = 6
        '
        'cbI2of5Length1
        '
        Me.cbI2of5Length1.FormattingEnabled = True
        Me.cbI2of5Length1.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5Length1.Location = New System.Drawing.Point(175, 78)
        Me.cbI2of5Length1.Name = "cbI2of5Length1"
        Me.cbI2of5Length1.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5Length1.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 81)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(129, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Interleaved 2of5 Length 1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(281, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Send Int. 2of5 Check Digit"
        '
        'cbI2of5TCD
        '
        Me.cbI2of5TCD.FormattingEnabled = True
        Me.cbI2of5TCD.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5TCD.Location = New System.Drawing.Point(423, 50)
        Me.cbI2of5TCD.Name = "cbI2of5TCD"
        Me.cbI2of5TCD.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5TCD.TabIndex = 4
        '
        'cbI2of5CD
        '
        Me.cbI2of5CD.FormattingEnabled = True
        Me.cbI2of5CD.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5CD.Location = New System.Drawing.Point(175, 50)
        Me.cbI2of5CD.Name = "cbI2of5CD"
        Me.cbI2of5CD.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5CD.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Interleaved 2of5 Check Digit"
        '
        'cbI2of5
        '
        Me.cbI2of5.FormattingEnabled = True
        Me.cbI2of5.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbI2of5.Location = New System.Drawing.Point(175, 22)
        Me.cbI2of5.Name = "cbI2of5"
        Me.cbI2of5.Size = New System.Drawing.Size(78, 21)
        Me.cbI2of5.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Interleaved 2of5"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbEANUPCSecurityLevel)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCEpreamble)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCApreamble)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCECheckDigit)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCACheckDigit)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCConvert8_to_13type)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCConvert8_to_13)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCAddonRedundancy)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCAddon)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cbEANUPCConvertE_to_A)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cbEANUPC)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(507, 192)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "EAN / UPC"
        '
        'cbEANUPCSecurityLevel
        '
        Me.cbEANUPCSecurityLevel.FormattingEnabled = True
        Me.cbEANUPCSecurityLevel.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCSecurityLevel.Location = New System.Drawing.Point(175, 162)
        Me.cbEANUPCSecurityLevel.Name = "cbEANUPCSecurityLevel"
        Me.cbEANUPCSecurityLevel.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCSecurityLevel.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 165)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Security Level"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(281, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "UPC E Preamble"
        '
        'cbEANUPCEpreamble
        '
        Me.cbEANUPCEpreamble.FormattingEnabled = True
        Me.cbEANUPCEpreamble.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCEpreamble.Location = New System.Drawing.Point(373, 134)
        Me.cbEANUPCEpreamble.Name = "cbEANUPCEpreamble"
        Me.cbEANUPCEpreamble.Size = New System.Drawing.Size(128, 21)
        Me.cbEANUPCEpreamble.TabIndex = 10
        '
        'cbEANUPCApreamble
        '
        Me.cbEANUPCApreamble.FormattingEnabled = True
        Me.cbEANUPCApreamble.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCApreamble.Location = New System.Drawing.Point(106, 134)
        Me.cbEANUPCApreamble.Name = "cbEANUPCApreamble"
        Me.cbEANUPCApreamble.Size = New System.Drawing.Size(147, 21)
        Me.cbEANUPCApreamble.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "UPC A Preamble"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(281, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Send UPC E Check Digit"
        '
        'cbEANUPCECheckDigit
        '
        Me.cbEANUPCECheckDigit.FormattingEnabled = True
        Me.cbEANUPCECheckDigit.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCECheckDigit.Location = New System.Drawing.Point(423, 106)
        Me.cbEANUPCECheckDigit.Name = "cbEANUPCECheckDigit"
        Me.cbEANUPCECheckDigit.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCECheckDigit.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(281, 81)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Send UPC A Check Digit"
        '
        'cbEANUPCACheckDigit
        '
        Me.cbEANUPCACheckDigit.FormattingEnabled = True
        Me.cbEANUPCACheckDigit.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCACheckDigit.Location = New System.Drawing.Point(423, 78)
        Me.cbEANUPCACheckDigit.Name = "cbEANUPCACheckDigit"
        Me.cbEANUPCACheckDigit.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCACheckDigit.TabIndex = 6
        '
        'cbEANUPCConvert8_to_13type
        '
        Me.cbEANUPCConvert8_to_13type.FormattingEnabled = True
        Me.cbEANUPCConvert8_to_13type.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCConvert8_to_13type.Location = New System.Drawing.Point(175, 106)
        Me.cbEANUPCConvert8_to_13type.Name = "cbEANUPCConvert8_to_13type"
        Me.cbEANUPCConvert8_to_13type.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCConvert8_to_13type.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Convert EAN8 to EAN13 Type"
        '
        'cbEANUPCConvert8_to_13
        '
        Me.cbEANUPCConvert8_to_13.FormattingEnabled = True
        Me.cbEANUPCConvert8_to_13.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCConvert8_to_13.Location = New System.Drawing.Point(175, 78)
        Me.cbEANUPCConvert8_to_13.Name = "cbEANUPCConvert8_to_13"
        Me.cbEANUPCConvert8_to_13.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCConvert8_to_13.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Convert EAN8 to EAN13"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(281, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Addon Redundancy"
        '
        'cbEANUPCAddonRedundancy
        '
        Me.cbEANUPCAddonRedundancy.FormattingEnabled = True
        Me.cbEANUPCAddonRedundancy.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCAddonRedundancy.Location = New System.Drawing.Point(423, 50)
        Me.cbEANUPCAddonRedundancy.Name = "cbEANUPCAddonRedundancy"
        Me.cbEANUPCAddonRedundancy.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCAddonRedundancy.TabIndex = 4
        '
        'cbEANUPCAddon
        '
        Me.cbEANUPCAddon.FormattingEnabled = True
        Me.cbEANUPCAddon.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCAddon.Location = New System.Drawing.Point(423, 22)
        Me.cbEANUPCAddon.Name = "cbEANUPCAddon"
        Me.cbEANUPCAddon.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCAddon.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Addon"
        '
        'cbEANUPCConvertE_to_A
        '
        Me.cbEANUPCConvertE_to_A.FormattingEnabled = True
        Me.cbEANUPCConvertE_to_A.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPCConvertE_to_A.Location = New System.Drawing.Point(175, 50)
        Me.cbEANUPCConvertE_to_A.Name = "cbEANUPCConvertE_to_A"
        Me.cbEANUPCConvertE_to_A.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPCConvertE_to_A.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Convert UPC E to A"
        '
        'cbEANUPC
        '
        Me.cbEANUPC.FormattingEnabled = True
        Me.cbEANUPC.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbEANUPC.Location = New System.Drawing.Point(175, 22)
        Me.cbEANUPC.Name = "cbEANUPC"
        Me.cbEANUPC.Size = New System.Drawing.Size(78, 21)
        Me.cbEANUPC.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "EAN + UPC"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbCode39TCD)
        Me.GroupBox1.Controls.Add(Me.cbCode39CD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbCode39FA)
        Me.GroupBox1.Controls.Add(Me.lbltitle2)
        Me.GroupBox1.Controls.Add(Me.cbCode39)
        Me.GroupBox1.Controls.Add(Me.lbltitle1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(507, 82)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Code 39"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(281, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Send Check Digit"
        '
        'cbCode39TCD
        '
        Me.cbCode39TCD.FormattingEnabled = True
        Me.cbCode39TCD.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbCode39TCD.Location = New System.Drawing.Point(423, 50)
        Me.cbCode39TCD.Name = "cbCode39TCD"
        Me.cbCode39TCD.Size = New System.Drawing.Size(78, 21)
        Me.cbCode39TCD.TabIndex = 4
        '
        'cbCode39CD
        '
        Me.cbCode39CD.FormattingEnabled = True
        Me.cbCode39CD.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbCode39CD.Location = New System.Drawing.Point(423, 22)
        Me.cbCode39CD.Name = "cbCode39CD"
        Me.cbCode39CD.Size = New System.Drawing.Size(78, 21)
        Me.cbCode39CD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(281, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Check Digit"
        '
        'cbCode39FA
        '
        Me.cbCode39FA.FormattingEnabled = True
        Me.cbCode39FA.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbCode39FA.Location = New System.Drawing.Point(175, 50)
        Me.cbCode39FA.Name = "cbCode39FA"
        Me.cbCode39FA.Size = New System.Drawing.Size(78, 21)
        Me.cbCode39FA.TabIndex = 3
        '
        'lbltitle2
        '
        Me.lbltitle2.AutoSize = True
        Me.lbltitle2.Location = New System.Drawing.Point(14, 53)
        Me.lbltitle2.Name = "lbltitle2"
        Me.lbltitle2.Size = New System.Drawing.Size(53, 13)
        Me.lbltitle2.TabIndex = 2
        Me.lbltitle2.Text = "Full ASCII"
        '
        'cbCode39
        '
        Me.cbCode39.FormattingEnabled = True
        Me.cbCode39.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbCode39.Location = New System.Drawing.Point(175, 22)
        Me.cbCode39.Name = "cbCode39"
        Me.cbCode39.Size = New System.Drawing.Size(78, 21)
        Me.cbCode39.TabIndex = 1
        '
        'lbltitle1
        '
        Me.lbltitle1.AutoSize = True
        Me.lbltitle1.Location = New System.Drawing.Point(14, 25)
        Me.lbltitle1.Name = "lbltitle1"
        Me.lbltitle1.Size = New System.Drawing.Size(50, 13)
        Me.lbltitle1.TabIndex = 0
        Me.lbltitle1.Text = "Standard"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(530, 578)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Device Parameters"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblProtocolVersion)
        Me.GroupBox11.Controls.Add(Me.Label55)
        Me.GroupBox11.Controls.Add(Me.lblDLLVersion)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.lblFirmwareVersion)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.lblDeviceID)
        Me.GroupBox11.Controls.Add(Me.Label45)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 365)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(507, 82)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Information"
        '
        'lblProtocolVersion
        '
        Me.lblProtocolVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProtocolVersion.Location = New System.Drawing.Point(431, 25)
        Me.lblProtocolVersion.Name = "lblProtocolVersion"
        Me.lblProtocolVersion.Size = New System.Drawing.Size(63, 21)
        Me.lblProtocolVersion.TabIndex = 7
        Me.lblProtocolVersion.Text = "??????"
        Me.lblProtocolVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(281, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(84, 13)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "Protocol Version"
        '
        'lblDLLVersion
        '
        Me.lblDLLVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDLLVersion.Location = New System.Drawing.Point(405, 48)
        Me.lblDLLVersion.Name = "lblDLLVersion"
        Me.lblDLLVersion.Size = New System.Drawing.Size(89, 21)
        Me.lblDLLVersion.TabIndex = 5
        Me.lblDLLVersion.Text = "??????"
        Me.lblDLLVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(281, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "DLL Version"
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(126, 48)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Size = New System.Drawing.Size(120, 21)
        Me.lblFirmwareVersion.TabIndex = 3
        Me.lblFirmwareVersion.Text = "??????"
        Me.lblFirmwareVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(87, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Firmware Version"
        '
        'lblDeviceID
        '
        Me.lblDeviceID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeviceID.Location = New System.Drawing.Point(126, 25)
        Me.lblDeviceID.Name = "lblDeviceID"
        Me.lblDeviceID.Size = New System.Drawing.Size(120, 21)
        Me.lblDeviceID.TabIndex = 1
        Me.lblDeviceID.Text = "??????"
        Me.lblDeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(14, 25)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(55, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Device ID"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblBatteryStatus)
        Me.GroupBox10.Controls.Add(Me.Label54)
        Me.GroupBox10.Controls.Add(Me.cbLowBatteryIndication)
        Me.GroupBox10.Controls.Add(Me.Label52)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 308)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(507, 56)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Battery"
        '
        'lblBatteryStatus
        '
        Me.lblBatteryStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBatteryStatus.Location = New System.Drawing.Point(431, 25)
        Me.lblBatteryStatus.Name = "lblBatteryStatus"
        Me.lblBatteryStatus.Size = New System.Drawing.Size(63, 21)
        Me.lblBatteryStatus.TabIndex = 9
        Me.lblBatteryStatus.Text = "??????"
        Me.lblBatteryStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(281, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(73, 13)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "Battery Status"
        '
        'cbLowBatteryIndication
        '
        Me.cbLowBatteryIndication.FormattingEnabled = True
        Me.cbLowBatteryIndication.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbLowBatteryIndication.Location = New System.Drawing.Point(126, 22)
        Me.cbLowBatteryIndication.Name = "cbLowBatteryIndication"
        Me.cbLowBatteryIndication.Size = New System.Drawing.Size(127, 21)
        Me.cbLowBatteryIndication.TabIndex = 1
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(14, 25)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(106, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Low Battery Warning"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.cbStoreRTC)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.cbDeleteEnable)
        Me.GroupBox8.Controls.Add(Me.cbAutoClear)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 225)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(507, 82)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Memory"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(14, 53)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 13)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "Store RTC"
        '
        'cbStoreRTC
        '
        Me.cbStoreRTC.FormattingEnabled = True
        Me.cbStoreRTC.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbStoreRTC.Location = New System.Drawing.Point(175, 50)
        Me.cbStoreRTC.Name = "cbStoreRTC"
        Me.cbStoreRTC.Size = New System.Drawing.Size(78, 21)
        Me.cbStoreRTC.TabIndex = 3
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(281, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 13)
        Me.Label40.TabIndex = 7
        Me.Label40.Text = "Delete Enable"
        '
        'cbDeleteEnable
        '
        Me.cbDeleteEnable.FormattingEnabled = True
        Me.cbDeleteEnable.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbDeleteEnable.Location = New System.Drawing.Point(362, 21)
        Me.cbDeleteEnable.Name = "cbDeleteEnable"
        Me.cbDeleteEnable.Size = New System.Drawing.Size(139, 21)
        Me.cbDeleteEnable.TabIndex = 2
        '
        'cbAutoClear
        '
        Me.cbAutoClear.FormattingEnabled = True
        Me.cbAutoClear.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbAutoClear.Location = New System.Drawing.Point(175, 21)
        Me.cbAutoClear.Name = "cbAutoClear"
        Me.cbAutoClear.Size = New System.Drawing.Size(78, 21)
        Me.cbAutoClear.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(14, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Auto Clear"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.cbRejectRedundantBarcode)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.cbGoodDecodeLEDOnTime)
        Me.GroupBox7.Controls.Add(Me.cbScannerOnTime)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.cbMaxBarcodeLength)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 142)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(507, 82)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Barcode Scanning"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(281, 25)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(137, 13)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "Reject Redundant Barcode"
        '
        'cbRejectRedundantBarcode
        '
        Me.cbRejectRedundantBarcode.FormattingEnabled = True
        Me.cbRejectRedundantBarcode.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbRejectRedundantBarcode.Location = New System.Drawing.Point(423, 22)
        Me.cbRejectRedundantBarcode.Name = "cbRejectRedundantBarcode"
        Me.cbRejectRedundantBarcode.Size = New System.Drawing.Size(78, 21)
        Me.cbRejectRedundantBarcode.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(281, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(141, 13)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "Good Decode LED On Time"
        '
        'cbGoodDecodeLEDOnTime
        '
        Me.cbGoodDecodeLEDOnTime.FormattingEnabled = True
        Me.cbGoodDecodeLEDOnTime.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbGoodDecodeLEDOnTime.Location = New System.Drawing.Point(423, 50)
        Me.cbGoodDecodeLEDOnTime.Name = "cbGoodDecodeLEDOnTime"
        Me.cbGoodDecodeLEDOnTime.Size = New System.Drawing.Size(78, 21)
        Me.cbGoodDecodeLEDOnTime.TabIndex = 4
        '
        'cbScannerOnTime
        '
        Me.cbScannerOnTime.FormattingEnabled = True
        Me.cbScannerOnTime.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbScannerOnTime.Location = New System.Drawing.Point(175, 50)
        Me.cbScannerOnTime.Name = "cbScannerOnTime"
        Me.cbScannerOnTime.Size = New System.Drawing.Size(78, 21)
        Me.cbScannerOnTime.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(14, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Scanner On Time"
        '
        'cbMaxBarcodeLength
        '
        Me.cbMaxBarcodeLength.FormattingEnabled = True
        Me.cbMaxBarcodeLength.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbMaxBarcodeLength.Location = New System.Drawing.Point(175, 22)
        Me.cbMaxBarcodeLength.Name = "cbMaxBarcodeLength"
        Me.cbMaxBarcodeLength.Size = New System.Drawing.Size(78, 21)
        Me.cbMaxBarcodeLength.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(14, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(106, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Max Barcode Length"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbDefaultOverrideSetting)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.cbOverrideOPNVolume)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.cbHostCompleteBeep)
        Me.GroupBox6.Controls.Add(Me.cbHostConnectBeep)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.cbBeeperToggle)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.cbVolume)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(507, 116)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sound"
        '
        'cbDefaultOverrideSetting
        '
        Me.cbDefaultOverrideSetting.FormattingEnabled = True
        Me.cbDefaultOverrideSetting.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbDefaultOverrideSetting.Location = New System.Drawing.Point(423, 51)
        Me.cbDefaultOverrideSetting.Name = "cbDefaultOverrideSetting"
        Me.cbDefaultOverrideSetting.Size = New System.Drawing.Size(78, 21)
        Me.cbDefaultOverrideSetting.TabIndex = 4
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(281, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 13)
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "Default Override Setting"
        '
        'cbOverrideOPNVolume
        '
        Me.cbOverrideOPNVolume.FormattingEnabled = True
        Me.cbOverrideOPNVolume.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbOverrideOPNVolume.Location = New System.Drawing.Point(175, 51)
        Me.cbOverrideOPNVolume.Name = "cbOverrideOPNVolume"
        Me.cbOverrideOPNVolume.Size = New System.Drawing.Size(78, 21)
        Me.cbOverrideOPNVolume.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(111, 13)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "Override OPN Volume"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(281, 83)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(104, 13)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "Host Complete Beep"
        '
        'cbHostCompleteBeep
        '
        Me.cbHostCompleteBeep.FormattingEnabled = True
        Me.cbHostCompleteBeep.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbHostCompleteBeep.Location = New System.Drawing.Point(423, 80)
        Me.cbHostCompleteBeep.Name = "cbHostCompleteBeep"
        Me.cbHostCompleteBeep.Size = New System.Drawing.Size(78, 21)
        Me.cbHostCompleteBeep.TabIndex = 6
        '
        'cbHostConnectBeep
        '
        Me.cbHostConnectBeep.FormattingEnabled = True
        Me.cbHostConnectBeep.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbHostConnectBeep.Location = New System.Drawing.Point(175, 80)
        Me.cbHostConnectBeep.Name = "cbHostConnectBeep"
        Me.cbHostConnectBeep.Size = New System.Drawing.Size(78, 21)
        Me.cbHostConnectBeep.TabIndex = 5
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(14, 83)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Host Connect Beep"
        '
        'cbBeeperToggle
        '
        Me.cbBeeperToggle.FormattingEnabled = True
        Me.cbBeeperToggle.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbBeeperToggle.Location = New System.Drawing.Point(423, 22)
        Me.cbBeeperToggle.Name = "cbBeeperToggle"
        Me.cbBeeperToggle.Size = New System.Drawing.Size(78, 21)
        Me.cbBeeperToggle.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(281, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Beeper Toggle"
        '
        'cbVolume
        '
        Me.cbVolume.FormattingEnabled = True
        Me.cbVolume.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cbVolume.Location = New System.Drawing.Point(175, 22)
        Me.cbVolume.Name = "cbVolume"
        Me.cbVolume.Size = New System.Drawing.Size(78, 21)
        Me.cbVolume.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Volume"
        '
        'cmdFinish
        '
        Me.cmdFinish.BackColor = System.Drawing.Color.MistyRose
        Me.cmdFinish.Location = New System.Drawing.Point(420, 644)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(102, 28)
        Me.cmdFinish.TabIndex = 1
        Me.cmdFinish.Text = "Finish"
        Me.cmdFinish.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(281, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "Transmit Check Digit"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"OFF", "ON"})
        Me.ComboBox1.Location = New System.Drawing.Point(431, 50)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox1.TabIndex = 4
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"OFF", "ON"})
        Me.ComboBox2.Location = New System.Drawing.Point(431, 22)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox2.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(281, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Check Digit"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"OFF", "ON"})
        Me.ComboBox3.Location = New System.Drawing.Point(183, 50)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox3.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Full ASCII"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"OFF", "ON"})
        Me.ComboBox4.Location = New System.Drawing.Point(183, 22)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox4.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Standard"
        '
        'cmdSetDefaults
        '
        Me.cmdSetDefaults.BackColor = System.Drawing.Color.LightBlue
        Me.cmdSetDefaults.Location = New System.Drawing.Point(15, 644)
        Me.cmdSetDefaults.Name = "cmdSetDefaults"
        Me.cmdSetDefaults.Size = New System.Drawing.Size(102, 28)
        Me.cmdSetDefaults.TabIndex = 2
        Me.cmdSetDefaults.Text = "Set Defaults"
        Me.cmdSetDefaults.UseVisualStyleBackColor = False
        '
        'cmdClone
        '
        Me.cmdClone.BackColor = System.Drawing.Color.Wheat
        Me.cmdClone.Location = New System.Drawing.Point(220, 644)
        Me.cmdClone.Name = "cmdClone"
        Me.cmdClone.Size = New System.Drawing.Size(102, 28)
        Me.cmdClone.TabIndex = 4
        Me.cmdClone.Text = "Clone"
        Me.cmdClone.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Load, Me.ToolStripSeparator3, Me.ToolStripButton_Save})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(542, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton_Load
        '
        Me.ToolStripButton_Load.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Load.Image = CType(resources.GetObject("ToolStripButton_Load.Image"), System.Drawing.Image)
        Me.ToolStripButton_Load.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Load.Name = "ToolStripButton_Load"
        Me.ToolStripButton_Load.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Load.Text = "Load"
        Me.ToolStripButton_Load.ToolTipText = "Load OPN with parameters from file"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton_Save
        '
        Me.ToolStripButton_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Save.Image = CType(resources.GetObject("ToolStripButton_Save.Image"), System.Drawing.Image)
        Me.ToolStripButton_Save.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Save.Name = "ToolStripButton_Save"
        Me.ToolStripButton_Save.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton_Save.Text = "Save"
        Me.ToolStripButton_Save.ToolTipText = "Save OPN parameters to file"
        '
        'frmParams
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 681)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdClone)
        Me.Controls.Add(Me.cmdSetDefaults)
        Me.Controls.Add(Me.cmdFinish)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParams"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OPN Parameters"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
