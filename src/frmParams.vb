' Reads the configuration of an Opticon scanner through the csp2 library and shows each setting in
' a drop-down list on a tabbed form. On Load, the combo boxes get their fixed item lists. On
' Shown, ReadOPNParameters locks the UI, opens the configured COM port, shows the device details
' and copies each parameter's first byte into a combo's SelectedIndex. It then calls Restore and
' unlocks the UI. The form cannot close while that read is running, and the shared mask field is
' True only for the duration of the read.
Imports System.IO.Ports
Imports System.Text
Imports Opticon.csp2
Imports OfficeOpenXml.FormulaParsing.Excel.Functions.Information

Partial Public Class frmParams
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Save As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Unlike most combos on the form, this one and cbOverrideOPNVolume are set from config values
    ''' rather than from a device parameter; this one is enabled only while config.OverrideOPNVolume
    ''' is True.
    ''' </summary>
    Friend WithEvents cbDefaultOverrideSetting As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cbOverrideOPNVolume As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label

    ''' <summary>
    ''' Closing goes through FormClosing, which cancels it while cmdFinish is disabled, so this
    ''' button cannot bypass that check.
    ''' </summary>
    Private Sub cmdFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFinish.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' cmdFinish is disabled only while ReadOPNParameters runs, so closing is blocked mid-read.
    ''' That read calls Application.DoEvents, which lets window messages such as a close request
    ''' arrive while the port is in use.
    ''' </summary>
    Private Sub frmParams_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not (cmdFinish.Enabled) Then e.Cancel = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The combos must be filled here, before Shown fires and ReadOPNParameters assigns
    ''' SelectedIndex values. With an empty list, every index assignment would fail and be skipped.
    ''' </summary>
    Private Sub frmParams_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            LoadSymbologyCombos()
            LoadDeviceCombos()
            TabControl1.SelectTab(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each list is cleared before it is filled, so calling this again does not duplicate items.
    ''' Item order is significant: ReadOPNParameters uses the raw byte from the device as the list
    ''' index, so position 0 must match device value 0, and so on. DropDownList style keeps the user
    ''' from typing values that are not in the list.
    ''' </summary>
    Private Sub LoadSymbologyCombos()
        On Error Resume Next
        With cbCode39
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbCode39CD
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbCode39FA
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbCode39TCD
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbEANUPC
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbEANUPCAddon
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ONLY")
            .Items.Add("AUTO-D")
        End With
        With cbEANUPCConvertE_to_A
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' The list starts at 2, so the item at index k is the value k + 2; ReadOPNParameters
        ' subtracts 2 to match.
        With cbEANUPCAddonRedundancy
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 2 To 20
                .Items.Add(i)
            Next
        End With
        With cbEANUPCConvert8_to_13
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbEANUPCACheckDigit
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbEANUPCConvert8_to_13type
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbEANUPCECheckDigit
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' The drop-down is made 50 pixels wider than the box so the longest entry, "SYS CHAR +
        ' COUNTRY CODE", is not cut off.
        With cbEANUPCApreamble
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DropDownWidth = .Width + 50
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("SYS CHAR")
            .Items.Add("SYS CHAR + COUNTRY CODE")
        End With
        With cbEANUPCEpreamble
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DropDownWidth = .Width + 50
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("SYS CHAR")
            .Items.Add("SYS CHAR + COUNTRY CODE")
        End With
        With cbEANUPCSecurityLevel
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 0 To 3
                .Items.Add(i)
            Next
        End With
        With cbI2of5
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbI2of5Convert_to_EAN13
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbI2of5CD
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("USS")
            .Items.Add("OPCC")
        End With
        With cbI2of5TCD
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' Values 0 to 50 start at 0, so the index equals the device byte directly.
        With cbI2of5Length1
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 0 To 50
                .Items.Add(i)
            Next
        End With
        With cbI2of5Length2
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 0 To 50
                .Items.Add(i)
            Next
        End With
        With cbIND2of5
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbIND2of5Length1
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 0 To 50
                .Items.Add(i)
            Next
        End With
        With cbIND2of5Length2
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 0 To 50
                .Items.Add(i)
            Next
        End With
        With cbEAN128
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbCode128
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' The list has four items but the device values it maps from are 0, 1, 2 and 4, not 0 to
        ' 3; ReadOPNParameters translates 4 to index 3.
        With cbRSSCode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("Limited")
            .Items.Add("RSS 14")
            .Items.Add("Expanded")
        End With
    End Sub

    ''' <summary>
    ''' The same rule as the symbology lists applies: the item order must line up with the device's
    ''' byte values or with the offset that ReadOPNParameters subtracts.
    ''' </summary>
    Private Sub LoadDeviceCombos()
        On Error Resume Next
        With cbVolume
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbBeeperToggle
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' Filled like an ON/OFF device setting, but its selection comes from
        ' config.OverrideOPNVolume rather than from the scanner.
        With cbOverrideOPNVolume
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' Its index is taken directly from config.OverrideDefaultValue, so that value must lie in
        ' 0 to 5 for a selection to stick.
        With cbDefaultOverrideSetting
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("HIGH")
            .Items.Add("MEDIUM")
            .Items.Add("LOW+2")
            .Items.Add("LOW+1")
            .Items.Add("LOW")
        End With
        With cbHostConnectBeep
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbHostCompleteBeep
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' The list starts at 1, so the index is the value minus 1, matching the subtraction in
        ' ReadOPNParameters.
        With cbMaxBarcodeLength
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 1 To 50
                .Items.Add(i)
            Next
        End With
        With cbRejectRedundantBarcode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("Mode 1")
            .Items.Add("Mode 2")
        End With
        ' The items run from 1000mS to 10000mS in 100 mS steps: index 0 is device value 10, i.e.
        ' "1000mS". A device byte of 25 gives index 15, shown as "2500mS".
        With cbScannerOnTime
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 10 To 100
                .Items.Add((i * 100).ToString & "mS")
            Next
        End With
        ' Four items, 250mS to 1000mS; device byte 2 gives index 1, i.e. "500mS".
        With cbGoodDecodeLEDOnTime
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            For i As Integer = 1 To 4
                .Items.Add((i * 250).ToString & "mS")
            Next
        End With
        With cbAutoClear
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        ' The eight entries list every combination of three ON/OFF flags in binary counting order.
        ' Device byte 5 (binary 101) therefore selects "ON  / OFF / ON".
        With cbDeleteEnable
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF / OFF / OFF")
            .Items.Add("OFF / OFF / ON")
            .Items.Add("OFF / ON  / OFF")
            .Items.Add("OFF / ON  / ON")
            .Items.Add("ON  / OFF / OFF")
            .Items.Add("ON  / OFF / ON")
            .Items.Add("ON  / ON  / OFF")
            .Items.Add("ON  / ON  / ON")
        End With
        With cbStoreRTC
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Clear()
            .Items.Add("OFF")
            .Items.Add("ON")
        End With
        With cbLowBatteryIndication
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DropDownWidth = .Width + 50
            .Items.Clear()
            .Items.Add("No Warning/No Operation")
            .Items.Add("No Warning/Operation")
            .Items.Add("Warning/No Operation")
            .Items.Add("Warning/Operation")
        End With
    End Sub

    ''' <summary>
    ''' Shown fires after Load has filled the combos and the window is visible, so the user sees the
    ''' locked form while the device is read.
    ''' </summary>
    Private Sub frmParams_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        On Error Resume Next
        ReadOPNParameters()
    End Sub

    ''' <summary>
    ''' Every failure here is swallowed by On Error Resume Next, including the exception raised when
    ''' a device byte falls outside a combo's range. In that case the combo keeps its previous
    ''' selection. Because errors never leave the method early, the controls at the end are always
    ''' re-enabled. Only the first byte of each GetParam result is used.
    ''' </summary>
    Public Sub ReadOPNParameters()
        On Error Resume Next
        Dim strDLLVer As New StringBuilder
        Dim strSWVer As New StringBuilder
        Dim strDevID As String = ""
        Dim lngProtVer As Integer
        ' The array has 101 elements (0 to 100), and GetParam is told a length of 100.
        Dim bytVal(100) As Byte

        mask = True

        ' Disabling cmdFinish also makes FormClosing cancel any close attempt until the read
        ' completes.
        TabControl1.Enabled = False
        cmdSetDefaults.Enabled = False
        cmdFinish.Enabled = False
        cmdClone.Enabled = False

        ' Lets the form repaint its disabled controls before the blocking calls to the scanner
        ' begin.
        Application.DoEvents()
        ' All reads happen only when Init returns 0. Otherwise every label and combo keeps what it
        ' had, and execution jumps straight to Restore.
        If Opticon.csp2.Init(config.COMport) = 0 Then
            'Open session with the scanner
            If Opticon.csp2.GetDllVersion(strDLLVer, 100) >= 0 Then
                ' The commas become dots and the spaces are removed, so a version text of "1, 2,
                ' 3" is shown as "1.2.3".
                lblDLLVersion.Text = strDLLVer.ToString.Replace(",", ".").Replace(" ", "")
                ' The Tag of each label is set to "1" only when its value was actually read.
                lblDLLVersion.Tag = "1"
            End If
            If Opticon.csp2.GetDeviceId(strDevID) >= 0 Then
                lblDeviceID.Text = strDevID
                lblDeviceID.Tag = "1"
            End If
            lngProtVer = Opticon.csp2.GetProtocol()
            If lngProtVer >= 0 Then
                ' The protocol value is shown as the character with that code, not as a number.
                lblProtocolVersion.Text = Chr(lngProtVer)
                lblProtocolVersion.Tag = "1"
            End If
            If Opticon.csp2.GetSwVersion(strSWVer, 256) >= 0 Then
                lblFirmwareVersion.Text = strSWVer.ToString
                lblFirmwareVersion.Tag = "1"
            End If
            ' The same variable is reused for the status. A result of 0 shows "OK"; any other
            ' value, negative ones included, shows "LOW BATTERY".
            lngProtVer = Opticon.csp2.GetSystemStatus()
            lblBatteryStatus.Text = IIf(lngProtVer = 0, "OK", "LOW BATTERY")
            lblBatteryStatus.Tag = "1"
            'wake up may be required if the scanner has gone to sleep
            Opticon.csp2.WakeUp()
            Opticon.csp2.Interrogate()

            ' A return of 0 is treated as success. On any other return the combo keeps its current
            ' selection, and bytVal may still hold the previous parameter's data, which is never
            ' read.
            If Opticon.csp2.GetParam(31, bytVal, 100) = 0 Then
                cbCode39.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(9, bytVal, 100) = 0 Then
                cbEANUPC.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(8, bytVal, 100) = 0 Then
                cbCode128.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(54, bytVal, 100) = 0 Then
                cbCode39FA.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(53, bytVal, 100) = 0 Then
                cbEANUPCAddon.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(41, bytVal, 100) = 0 Then
                cbEANUPCConvertE_to_A.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(42, bytVal, 100) = 0 Then
                cbEANUPCConvert8_to_13.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(55, bytVal, 100) = 0 Then
                cbEANUPCConvert8_to_13type.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(43, bytVal, 100) = 0 Then
                cbEANUPCACheckDigit.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(44, bytVal, 100) = 0 Then
                cbEANUPCECheckDigit.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(46, bytVal, 100) = 0 Then
                cbCode39CD.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(45, bytVal, 100) = 0 Then
                cbCode39TCD.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(37, bytVal, 100) = 0 Then
                cbEANUPCEpreamble.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(36, bytVal, 100) = 0 Then
                cbEANUPCApreamble.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(52, bytVal, 100) = 0 Then
                cbEAN128.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(20, bytVal, 100) = 0 Then
                ' Device values 0, 1 and 2 map to the same index, and 4 maps to index 3
                ' ("Expanded"). A value of 3 or above 4 matches no case, so the selection is left
                ' unchanged.
                Select Case Val(bytVal(0))
                    Case 0, 1, 2
                        cbRSSCode.SelectedIndex = Val(bytVal(0))
                    Case 4
                        cbRSSCode.SelectedIndex = 3
                End Select
            End If
            If Opticon.csp2.GetParam(58, bytVal, 100) = 0 Then
                cbI2of5.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(65, bytVal, 100) = 0 Then
                cbI2of5CD.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(64, bytVal, 100) = 0 Then
                cbI2of5TCD.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(63, bytVal, 100) = 0 Then
                cbI2of5Convert_to_EAN13.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(59, bytVal, 100) = 0 Then
                cbI2of5Length1.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(60, bytVal, 100) = 0 Then
                cbI2of5Length2.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(57, bytVal, 100) = 0 Then
                cbIND2of5.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(61, bytVal, 100) = 0 Then
                cbIND2of5Length1.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(62, bytVal, 100) = 0 Then
                cbIND2of5Length2.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(47, bytVal, 100) = 0 Then
                cbEANUPCSecurityLevel.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(48, bytVal, 100) = 0 Then
                ' A device value of 5 gives index 3, which is item 5. A value below 2 would give a
                ' negative index, which raises an error and is skipped.
                cbEANUPCAddonRedundancy.SelectedIndex = Val(bytVal(0)) - 2 'this parameter starts at 2
            End If
            If Opticon.csp2.GetParam(17, bytVal, 100) = 0 Then
                ' A device value of 25 gives index 15, shown as "2500mS".
                cbScannerOnTime.SelectedIndex = Val(bytVal(0)) - 10 'this parameter starts at 10
            End If
            ' These two settings come from config, not the scanner, and are set whether or not the
            ' GetParam calls around them succeed.
            cbOverrideOPNVolume.SelectedIndex = IIf(config.OverrideOPNVolume = False, 0, 1)
            cbDefaultOverrideSetting.SelectedIndex = config.OverrideDefaultValue
            ' The default-level choice can be edited only when the override is on.
            cbDefaultOverrideSetting.Enabled = config.OverrideOPNVolume

            If Opticon.csp2.GetParam(2, bytVal, 100) = 0 Then
                cbVolume.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(4, bytVal, 100) = 0 Then
                cbRejectRedundantBarcode.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(10, bytVal, 100) = 0 Then
                cbHostConnectBeep.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(11, bytVal, 100) = 0 Then
                cbHostCompleteBeep.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(7, bytVal, 100) = 0 Then
                cbLowBatteryIndication.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(15, bytVal, 100) = 0 Then
                cbAutoClear.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(33, bytVal, 100) = 0 Then
                cbDeleteEnable.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(34, bytVal, 100) = 0 Then
                ' A device value of 1 gives index 0, the item 1. A value of 0 would give -1, which
                ' in a ComboBox clears the selection rather than raising an error.
                cbMaxBarcodeLength.SelectedIndex = Val(bytVal(0)) - 1 'this parameter starts at 1
            End If
            If Opticon.csp2.GetParam(30, bytVal, 100) = 0 Then
                ' Device value 4 gives index 3, i.e. "1000mS".
                cbGoodDecodeLEDOnTime.SelectedIndex = Val(bytVal(0)) - 1 'this parameter starts at 1
            End If
            If Opticon.csp2.GetParam(35, bytVal, 100) = 0 Then
                cbStoreRTC.SelectedIndex = Val(bytVal(0))
            End If
            If Opticon.csp2.GetParam(85, bytVal, 100) = 0 Then
                cbBeeperToggle.SelectedIndex = Val(bytVal(0))
            End If
        End If
        ' Called whether or not Init succeeded.
        Opticon.csp2.Restore()

        ' Re-enabling cmdFinish is what allows the form to close again.
        TabControl1.Enabled = True
        cmdSetDefaults.Enabled = True
        cmdFinish.Enabled = True
        cmdClone.Enabled = True

        ' The mask flag is cleared only after every combo has been assigned.
        mask = False
        ' Clears any error left from a skipped step so that it does not remain in the Err object
        ' after the method returns.
        Err.Clear()
    End Sub

End Class
