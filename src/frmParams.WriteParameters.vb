Partial Public Class frmParams
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While True, every SelectedIndexChanged handler returns at once. Setting SelectedIndex in
    ''' code fires the handler just as a user pick does, so this flag is what keeps programmatic
    ''' changes from being sent to the device.
    ''' </summary>
    Dim mask As Boolean

#Region "OPN > PC Commands"

    Private Sub cmdSetDefaults_Click(sender As Object, e As EventArgs) Handles cmdSetDefaults.Click
        On Error Resume Next

        ' The box offers only Yes and No, so any answer but No goes on to reset the device.
        If MsgBox("Setting defaults will overwrite ALL settings in the OPN device." & vbNewLine & vbNewLine & "ARE YOU SURE ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Set Defaults") = MsgBoxResult.No Then Exit Sub

        ' Lets pending window messages, such as the closing message box, be handled before the
        ' serial calls start.
        Application.DoEvents()
        ' Init and SetDefaults return 0 on success. Any other value is reported as a failure, and
        ' the form is still reloaded afterwards.
        If Opticon.csp2.Init(config.COMport) = 0 Then
            Application.DoEvents()
            ' Defaults are written before the volume override. Writing the override first would
            ' let SetDefaults overwrite it.
            If Opticon.csp2.SetDefaults() = 0 Then
                Dim data(100) As Byte
                ' When the user has chosen to override the volume, the saved level is sent
                ' straight after the reset, so the reset never leaves the device at its default
                ' volume.
                If config.OverrideOPNVolume = True Then
                    ' This reads the combo rather than config.OverrideDefaultValue. The two are
                    ' kept equal by cbDefaultOverrideSetting_SelectedIndexChanged.
                    data(0) = cbDefaultOverrideSetting.SelectedIndex
                    ' A failed volume write is reported, but the success message below still
                    ' appears, because the defaults themselves were set.
                    If SetParam(2, data) <> 0 Then MsgBox("Error setting 'Volume' parameter.", MsgBoxStyle.Critical, Me.Text)
                End If
                MsgBox("Defaults have been set successfully.", MsgBoxStyle.Information, "Set Defaults Result")
            Else
                MsgBox("An error has occurred whilst trying to set defaults.", MsgBoxStyle.Critical, "Set Defaults Result")
            End If
        Else
            MsgBox("An error has occurred whilst trying to set defaults.", MsgBoxStyle.Critical, "Set Defaults Result")
        End If

        ' Restore runs on every path, including after a failed Init, so the port is released even
        ' when nothing was sent.
        Opticon.csp2.Restore()
        Application.DoEvents()

        ' The form is emptied and then refilled from the device, so the combos show what the
        ' device now holds rather than the old choices.
        ClearForm(Me)
        ReadOPNParameters()

        ' Errors skipped by Resume Next while resetting and reloading are cleared here so none
        ' carries into the caller's Err.
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the port, wakes the device, writes one parameter and restores the port on every call.
    ''' Returns 0 on success, or the first nonzero result from Init or SetParam.
    ''' </summary>
    Private Function SetParam(ByVal nParam As Integer, ByVal szString() As Byte, Optional nMaxLength As Integer = 1) As Integer
        'Sets OPN parameter settings
        On Error Resume Next
        Dim nResult As Integer

        nResult = Opticon.csp2.Init(config.COMport)
        If nResult = 0 Then
            ' WakeUp comes between Init and SetParam. Its result is not checked; only the SetParam
            ' result decides success.
            Opticon.csp2.WakeUp()
            ' With the default nMaxLength of 1, only szString(0) is sent. The rest of the 101-byte
            ' buffer goes unused.
            nResult = Opticon.csp2.SetParam(nParam, szString, nMaxLength)
        End If

        ' Called even when Init failed, so every path through this function releases the port.
        Opticon.csp2.Restore()

        ' Any error skipped by Resume Next is cleared here so it does not carry into the caller's
        ' Err.
        Err.Clear()
        Return nResult
    End Function
    ''' <summary>
    ''' Walks the control tree depth first. It sets every ComboBox to no selection and blanks the
    ''' labels tagged "1".
    ''' </summary>
    Private Sub ClearForm(ByVal Container As Control)
        On Error Resume Next
        'Resets all controls in form
        ' The mask is put back as found, so a nested call does not lift it for the rest of this level.
        Dim wasMasked As Boolean = mask
        mask = True

        Dim ctrl As Control
        For Each ctrl In Container.Controls
            If TypeOf ctrl Is ComboBox Then
                With DirectCast(ctrl, ComboBox)
                    .SelectedIndex = -1
                End With
            ElseIf TypeOf ctrl Is Label Then
                ' Only labels whose Tag is "1" are blanked. Other labels keep their text.
                If ctrl.Tag = "1" Then
                    ctrl.Text = ""
                End If
            End If
            ' Containers are searched too, so controls inside panels and group boxes are reached.
            If ctrl.HasChildren Then
                ClearForm(ctrl)
            End If
        Next ctrl
        mask = wasMasked
    End Sub
#End Region

#Region "Comboboxes"

    Private Sub cbAutoClear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAutoClear.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' SelectedIndex is written into a Byte. A value of -1 does not fit, so under Resume Next
        ' the assignment is skipped and data(0) stays 0.
        data(0) = cbAutoClear.SelectedIndex
        If SetParam(15, data) <> 0 Then MsgBox("Error setting 'Auto Clear' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbBeeperToggle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbBeeperToggle.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbBeeperToggle.SelectedIndex
        If SetParam(85, data) <> 0 Then MsgBox("Error setting 'Beeper Toggle' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbCode128_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCode128.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbCode128.SelectedIndex
        If SetParam(8, data) <> 0 Then MsgBox("Error setting 'Code 128' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbCode39_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCode39.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbCode39.SelectedIndex
        If SetParam(31, data) <> 0 Then MsgBox("Error setting 'Code 39' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbCode39CD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCode39CD.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbCode39CD.SelectedIndex
        If SetParam(46, data) <> 0 Then MsgBox("Error setting 'Code 39 with Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbCode39FA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCode39FA.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbCode39FA.SelectedIndex
        If SetParam(54, data) <> 0 Then MsgBox("Error setting 'Code 39 Full ASCII' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbCode39TCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCode39TCD.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbCode39TCD.SelectedIndex
        If SetParam(45, data) <> 0 Then MsgBox("Error setting 'Code 39 Send Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    ''' <summary>
    ''' The override volume level is both saved to config and sent at once as parameter 2, the same
    ''' parameter cbVolume uses.
    ''' </summary>
    Private Sub cbDefaultOverrideSetting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDefaultOverrideSetting.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' The choice is saved to config before it is sent, so it survives even if the device write
        ' fails. It is sent whatever config.OverrideOPNVolume says; only the combo's Enabled state
        ' limits user changes.
        config.OverrideDefaultValue = cbDefaultOverrideSetting.SelectedIndex
        WriteConfig()
        data(0) = cbDefaultOverrideSetting.SelectedIndex
        If SetParam(2, data) <> 0 Then MsgBox("Error setting 'Volume' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbDeleteEnable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDeleteEnable.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbDeleteEnable.SelectedIndex
        If SetParam(33, data) <> 0 Then MsgBox("Error setting 'Delete Enable' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEAN128_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEAN128.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEAN128.SelectedIndex
        If SetParam(52, data) <> 0 Then MsgBox("Error setting 'EAN 128' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPC.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPC.SelectedIndex
        If SetParam(9, data) <> 0 Then MsgBox("Error setting 'EAN/UPC' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCACheckDigit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCACheckDigit.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCACheckDigit.SelectedIndex
        If SetParam(43, data) <> 0 Then MsgBox("Error setting 'UPC A Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCAddon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCAddon.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCAddon.SelectedIndex
        If SetParam(53, data) <> 0 Then MsgBox("Error setting 'EAN/UPC Addon' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCAddonRedundancy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCAddonRedundancy.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' The list starts at a device value of 2, so index 0 sends 2 and index 3 sends 5.
        data(0) = cbEANUPCAddonRedundancy.SelectedIndex + 2
        If SetParam(48, data) <> 0 Then MsgBox("Error setting 'EAN/UPC Addon Redundancy' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCApreamble_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCApreamble.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCApreamble.SelectedIndex
        If SetParam(36, data) <> 0 Then MsgBox("Error setting 'UPC A Preamble' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCConvert8_to_13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCConvert8_to_13.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCConvert8_to_13.SelectedIndex
        If SetParam(42, data) <> 0 Then MsgBox("Error setting 'Convert EAN8 to EAN13' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCConvert8_to_13type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCConvert8_to_13type.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCConvert8_to_13type.SelectedIndex
        If SetParam(55, data) <> 0 Then MsgBox("Error setting 'Convert EAN8 to EAN13 Type' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCConvertE_to_A_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCConvertE_to_A.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCConvertE_to_A.SelectedIndex
        If SetParam(41, data) <> 0 Then MsgBox("Error setting 'UPC E to A' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCECheckDigit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCECheckDigit.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCECheckDigit.SelectedIndex
        If SetParam(44, data) <> 0 Then MsgBox("Error setting 'UPC E Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCEpreamble_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCEpreamble.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCEpreamble.SelectedIndex
        If SetParam(37, data) <> 0 Then MsgBox("Error setting 'UPC E Preamble' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbEANUPCSecurityLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEANUPCSecurityLevel.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbEANUPCSecurityLevel.SelectedIndex
        If SetParam(47, data) <> 0 Then MsgBox("Error setting 'EAN/UPC Security Level' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbGoodDecodeLEDOnTime_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGoodDecodeLEDOnTime.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' The list starts at a device value of 1, so index 0 sends 1.
        data(0) = cbGoodDecodeLEDOnTime.SelectedIndex + 1
        If SetParam(30, data) <> 0 Then MsgBox("Error setting 'Good Decode LED On Time' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbHostCompleteBeep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbHostCompleteBeep.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbHostCompleteBeep.SelectedIndex
        If SetParam(11, data) <> 0 Then MsgBox("Error setting 'Host Complete Beep' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbHostConnectBeep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbHostConnectBeep.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbHostConnectBeep.SelectedIndex
        If SetParam(10, data) <> 0 Then MsgBox("Error setting 'Host Connect Beep' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5.SelectedIndex
        If SetParam(58, data) <> 0 Then MsgBox("Error setting 'Int2of5' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5CD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5CD.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5CD.SelectedIndex
        If SetParam(65, data) <> 0 Then MsgBox("Error setting 'Int2of5 Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5Convert_to_EAN13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5Convert_to_EAN13.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5Convert_to_EAN13.SelectedIndex
        If SetParam(63, data) <> 0 Then MsgBox("Error setting 'Int2of5 Convert to EAN13' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5Length1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5Length1.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5Length1.SelectedIndex
        If SetParam(59, data) <> 0 Then MsgBox("Error setting 'Int2of5 Length 1' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5Length2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5Length2.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5Length2.SelectedIndex
        If SetParam(60, data) <> 0 Then MsgBox("Error setting 'Int2of5 Length 2' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbI2of5TCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbI2of5TCD.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbI2of5TCD.SelectedIndex
        If SetParam(64, data) <> 0 Then MsgBox("Error setting 'Int2of5 Send Check Digit' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbIND2of5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbIND2of5.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbIND2of5.SelectedIndex
        If SetParam(57, data) <> 0 Then MsgBox("Error setting 'Ind2of5' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbIND2of5Length1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbIND2of5Length1.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbIND2of5Length1.SelectedIndex
        If SetParam(61, data) <> 0 Then MsgBox("Error setting 'Ind2of5 Length 1' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbIND2of5Length2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbIND2of5Length2.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbIND2of5Length2.SelectedIndex
        If SetParam(62, data) <> 0 Then MsgBox("Error setting 'Ind2of5 Length 2' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbLowBatteryIndication_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLowBatteryIndication.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbLowBatteryIndication.SelectedIndex
        If SetParam(7, data) <> 0 Then MsgBox("Error setting 'Low Battery Indication' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbMaxBarcodeLength_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMaxBarcodeLength.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' The list starts at a device value of 1, so index 0 sends 1.
        data(0) = cbMaxBarcodeLength.SelectedIndex + 1
        If SetParam(34, data) <> 0 Then MsgBox("Error setting 'Max Barcode Length' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbOverrideOPNVolume_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbOverrideOPNVolume.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' Index 0 turns the override off, and any other index turns it on. Config is saved before
        ' the value is read back below.
        config.OverrideOPNVolume = IIf(cbOverrideOPNVolume.SelectedIndex = 0, False, True)
        WriteConfig()
        ' Setting this index fires cbDefaultOverrideSetting_SelectedIndexChanged when the value
        ' differs, which saves config and sends parameter 2 itself. The send below runs after it,
        ' so its value is the one the device keeps.
        cbDefaultOverrideSetting.SelectedIndex = config.OverrideDefaultValue
        ' Disabling only stops the user from changing the override level. Code can still set the
        ' index, and doing so still fires the handler.
        cbDefaultOverrideSetting.Enabled = config.OverrideOPNVolume
        ' Parameter 2 gets the normal volume when the override is off and the saved override level
        ' when it is on. The device always ends up matching the current choice.
        If config.OverrideOPNVolume = False Then
            data(0) = cbVolume.SelectedIndex
        Else
            data(0) = cbDefaultOverrideSetting.SelectedIndex
        End If
        If SetParam(2, data) <> 0 Then MsgBox("Error setting 'Volume' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbRejectRedundantBarcode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRejectRedundantBarcode.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbRejectRedundantBarcode.SelectedIndex
        If SetParam(4, data) <> 0 Then MsgBox("Error setting 'Reject Redundant Barcode' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbRSSCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRSSCode.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' Indexes 0 to 2 are sent as is, and index 3 is sent as 4, so the value 3 is never sent.
        ' Any other index, including -1, leaves data(0) at 0.
        Select Case cbRSSCode.SelectedIndex
            Case 0, 1, 2
                data(0) = cbRSSCode.SelectedIndex
            Case 3
                data(0) = 4
        End Select

        If SetParam(20, data) <> 0 Then MsgBox("Error setting 'RSS Code' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbScannerOnTime_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbScannerOnTime.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        ' The list starts at a device value of 10. For example, index 0 sends 10 and index 5 sends
        ' 15.
        data(0) = cbScannerOnTime.SelectedIndex + 10
        If SetParam(17, data) <> 0 Then MsgBox("Error setting 'Scanner On Time' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbStoreRTC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbStoreRTC.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbStoreRTC.SelectedIndex
        If SetParam(35, data) <> 0 Then MsgBox("Error setting 'Store RTC' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub
    Private Sub cbVolume_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbVolume.SelectedIndexChanged
        On Error Resume Next

        If mask = True Then Exit Sub

        Dim data(100) As Byte
        data(0) = cbVolume.SelectedIndex
        ' Shares parameter 2 with the override level. When the override is on, a later reset or
        ' override change replaces this value.
        If SetParam(2, data) <> 0 Then MsgBox("Error setting 'Volume' parameter.", MsgBoxStyle.Critical, Me.Text)
    End Sub

#End Region

End Class
