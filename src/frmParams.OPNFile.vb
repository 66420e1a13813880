' Saves the form's parameter combo boxes to a text .opn file and loads such a file back into the
' connected reader. Each line holds a hex key, a label and a hex value separated by commas and
' ends with CRLF. CreateOPNfile builds the text for the Save button, and the Load button reads a
' file and passes it to ProcessOPNfile. ProcessOPNfile parses each line with Hex2Double, sends it
' through SetParam, stops at the first error, then clears the form and rereads the parameters from
' the device. A final line keyed ff carries the volume-override setting, which is kept in config.
Option Compare Binary
Option Explicit On
Option Infer Off

Partial Public Class frmParams
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds filebuf from empty. Each value is the combo's SelectedIndex, plus a fixed offset on
    ''' a few lines, formatted by ToHex; a Scanner On-Time index of 5, for example, gives 15 and is
    ''' written "0F". Labels must contain no comma, since the loader takes the value from the third
    ''' comma-separated field, and line order is the order in which values are sent on load.
    ''' </summary>
    Public Sub CreateOPNfile(ByRef filebuf As String)

        On Error Resume Next

        filebuf = ""

        filebuf = filebuf & ("0f,Auto_Clear,") & ToHex(cbAutoClear.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("55,Beeper Toggle,") & ToHex(cbBeeperToggle.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("08,Code128,") & ToHex(cbCode128.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("1f,Code 39,") & ToHex(cbCode39.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2e,Code 39 Check Digit,") & ToHex(cbCode39CD.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("36,Code 39 Full ASCII,") & ToHex(cbCode39FA.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2d,Xmit Code 39 Check Digit,") & ToHex(cbCode39TCD.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("21,Delete Enable,") & ToHex(cbDeleteEnable.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("34,EAN 128,") & ToHex(cbEAN128.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("09,EAN/UPC,") & ToHex(cbEANUPC.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2b,Send UPC A Check Digit,") & ToHex(cbEANUPCACheckDigit.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("35,UPC Supps,") & ToHex(cbEANUPCAddon.SelectedIndex) & vbCrLf
        ' With the offset, index 0 is written as "02"; the loader sends the written value
        ' unchanged.
        filebuf = filebuf & ("30,UPC/EAN Supplemental Redundancy,") & ToHex(cbEANUPCAddonRedundancy.SelectedIndex + 2) & vbCrLf
        filebuf = filebuf & ("24,UPCA_ Preamble,") & ToHex(cbEANUPCApreamble.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2a,Convert EAN8 to EAN13,") & ToHex(cbEANUPCConvert8_to_13.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("37,Convert EAN8 to EAN13 Type,") & ToHex(cbEANUPCConvert8_to_13type.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("29,Convert UPC E to A,") & ToHex(cbEANUPCConvertE_to_A.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2c,Send UPC E Check Digit,") & ToHex(cbEANUPCECheckDigit.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("25,UPCE_ Preamble,") & ToHex(cbEANUPCEpreamble.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2f,EAN/UPC Security Level,") & ToHex(cbEANUPCSecurityLevel.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("1e,Good Decode LED On Time,") & ToHex(cbGoodDecodeLEDOnTime.SelectedIndex + 1) & vbCrLf
        filebuf = filebuf & ("0b,Host Complete Beep,") & ToHex(cbHostCompleteBeep.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("0a,Host Connect Beep,") & ToHex(cbHostConnectBeep.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3a,I 2of5,") & ToHex(cbI2of5.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("41,I 2of5 Check Digit,") & ToHex(cbI2of5CD.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3f,Convert ITF14 to EAN 13,") & ToHex(cbI2of5Convert_to_EAN13.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3b,I 2of5 Length 1,") & ToHex(cbI2of5Length1.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3c,I 2of5 Length 2,") & ToHex(cbI2of5Length2.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("40,Xmit I 2of5 Check Digit,") & ToHex(cbI2of5TCD.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("39,D 2of5,") & ToHex(cbIND2of5.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3d,D 2of5  Length 1,") & ToHex(cbIND2of5Length1.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("3e,D 2of5  Length 2,") & ToHex(cbIND2of5Length2.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("07,Low-Battery Indication,") & ToHex(cbLowBatteryIndication.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("22,Max Barcode Len,") & ToHex(cbMaxBarcodeLength.SelectedIndex + 1) & vbCrLf
        filebuf = filebuf & ("04,Reject Redundant Barcode,") & ToHex(cbRejectRedundantBarcode.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("14,RSS Code,") & ToHex(cbRSSCode.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("11,Scanner On-Time,") & ToHex(cbScannerOnTime.SelectedIndex + 10) & vbCrLf
        filebuf = filebuf & ("23,Store_RTC,") & ToHex(cbStoreRTC.SelectedIndex) & vbCrLf
        filebuf = filebuf & ("2,Volume,") & ToHex(cbVolume.SelectedIndex) & vbCrLf

        ' Override index 0 writes "ff", which the loader reads as 255 and treats as no override;
        ' any other index writes the default-setting index. IIf evaluates both branches before
        ' choosing one.
        filebuf += "ff,Override Volume," + IIf(cbOverrideOPNVolume.SelectedIndex = 0, "ff", ToHex(cbDefaultOverrideSetting.SelectedIndex)) & vbCrLf

        Err.Clear()

    End Sub

    ''' <summary>
    ''' Pads a single hex digit to two: 10 gives "0A" and 255 gives "FF". Values above 255 come out
    ''' longer, and Hex returns upper case.
    ''' </summary>
    Private Function ToHex(ByVal value As Integer) As String

        On Error Resume Next

        Dim s As String
        s = Hex(value)

        If Len(s) = 1 Then
            ToHex = "0" & s
        Else
            ToHex = s
        End If

    End Function

    Private Sub ProcessOPNfile(ByVal filebuf As String)

        On Error Resume Next

        Dim i As Long
        Dim lines() As String
        Dim fields() As String

        Dim param_number As Integer
        Dim param_value(100) As Byte

        Dim p As Integer
        Dim errstr As String = ""


        ' Each saved line ends with CRLF, so the split leaves an empty last element, which the
        ' UBound - 1 bound skips. A final line without CRLF is skipped the same way.
        lines = Split(filebuf, vbCrLf)

        ' Controls stay disabled while parameters are sent so the form cannot be edited mid-load;
        ' DoEvents lets the disabled state repaint first.
        TabControl1.Enabled = False
        cmdSetDefaults.Enabled = False
        cmdFinish.Enabled = False
        cmdClone.Enabled = False
        Application.DoEvents()

        For i = LBound(lines) To UBound(lines) - 1

            fields = Split(lines(i), ",")
            ' The Double from Hex2Double narrows into a Byte; only element 0 is filled and sent,
            ' with length 1.
            param_number = Hex2Double(fields(0))
            param_value(0) = Hex2Double(fields(2))

            If param_number = 255 Then
                ' Values below 6 turn the override on: the value is saved to config and also sent
                ' to key 2, the Volume key. Because this line comes last in files written by
                ' CreateOPNfile, it replaces the file's volume. "ff" turns the override off and
                ' sends nothing.
                If param_value(0) < 6 Then
                    config.OverrideOPNVolume = True
                    config.OverrideDefaultValue = param_value(0)
                    WriteConfig()
                    param_number = 2
                    p = SetParam(param_number, param_value, 1)


                Else
                    config.OverrideOPNVolume = False
                    config.OverrideDefaultValue = param_value(0)
                    WriteConfig()
                    p = 0
                End If
            Else
                ' Every other line is a device parameter. The override line is no parameter and
                ' is never sent as key 255.
                p = SetParam(param_number, param_value, 1)
            End If

            ' A non-zero SetParam result stops the loop and the remaining lines are not sent, yet
            ' the form is still refreshed and re-enabled below.
            If p <> 0 Then
                errstr = OPNErrNum2Str(p)

                MsgBox("An error occurred whilst loading parameter '" + fields(0) + ":" + fields(1) + "' into the OPN." + vbCrLf + vbCrLf + "Parameter loading aborted" + vbCrLf + vbCrLf + "OPN Error : " + errstr, vbCritical)
                Exit For
            End If

        Next i

        Application.DoEvents()

        ' Rereading from the device makes the form show what was actually stored, including after
        ' an aborted load.
        ClearForm(Me)
        ReadOPNParameters()

        TabControl1.Enabled = True
        cmdSetDefaults.Enabled = True
        cmdFinish.Enabled = True
        cmdClone.Enabled = True

        Err.Clear()

    End Sub

    ''' <summary>
    ''' Sums each hex digit times 16 to the power of its position from the right, so "2f" gives 15 ×
    ''' 1 + 2 × 16 = 47. A non-hex character fails CInt and, under On Error Resume Next, counts as
    ''' 0; an empty string gives 0.
    ''' </summary>
    Public Function Hex2Double(ByVal strHex As String) As Double
        On Error Resume Next

        Dim i As Integer
        Dim X As Double
        Dim j As Integer

        For i = Len(strHex) To 1 Step -1
            X = X + CInt("&H" & Mid$(strHex, i, 1)) * 16 ^ j
            j = j + 1
        Next i
        Return X
    End Function

    Private Sub ToolStripButton_Load_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Load.Click
        On Error Resume Next

        Dim filebuf As String = ""

        With frmMain.OpenFileDialog1
            .InitialDirectory = config.ParamsPath.Trim
            .FileName = ""
            .Filter = "OPN Files (*.opn)|*.opn"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' On Error Resume Next swallows any exception from ReadAllText, so failure is
                ' detected through Err.Number instead.
                filebuf = My.Computer.FileSystem.ReadAllText(.FileName)
                If Err.Number <> 0 Then
                    MsgBox("Cannot load the OPN parameters file from your selected source!" + vbCrLf + vbCrLf +
                        "Ensure that this application has the correct access permissions to the source." + vbCrLf + vbCrLf +
                       Err.Description, MsgBoxStyle.Critical, "Load Parameters Error")

                Else
                    ProcessOPNfile(filebuf)

                End If
            End If
        End With
    End Sub

    Private Sub ToolStripButton_Save_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Save.Click
        On Error Resume Next

        Dim filebuf As String = ""

        With frmMain.SaveFileDialog1
            .InitialDirectory = config.ParamsPath.Trim
            .FileName = config.ParamsPath.Trim
            .Filter = "OPN Files (*.opn)|*.opn"
            .OverwritePrompt = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                CreateOPNfile(filebuf)

                My.Computer.FileSystem.WriteAllText(.FileName, filebuf, False)
                If Err.Number <> 0 Then
                    MsgBox("Cannot save the OPN parameters file to your selected destination!" + vbCrLf + vbCrLf +
                        "Ensure disk has enough storage space and that this application" + vbCrLf + vbCrLf +
                        "has the correct access permissions to the destination." + vbCrLf + vbCrLf +
                            Err.Description, MsgBoxStyle.Critical, "Save Parameters Error")
                Else
                    ' The full file path is remembered and becomes the starting location and
                    ' default name for both dialogs next time.
                    config.ParamsPath = frmMain.SaveFileDialog1.FileName
                    WriteConfig()
                End If

            End If
        End With


    End Sub

    Private Sub cmdClone_Click(sender As System.Object, e As System.EventArgs) Handles cmdClone.Click
        On Error Resume Next

        ' CloneRunning is true only while the modal clone dialog is open, since ShowDialog blocks
        ' until it closes.
        CloneRunning = True
        frmClone.ShowDialog()
        CloneRunning = False

        ' Reinstate real-time USB detection
        If config.COMport <= 0 Then
            USB_OPN_Removed = True  ' to force UI to go to disconnected mode
        End If


    End Sub

End Class
