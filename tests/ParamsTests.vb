''' <summary>
''' Drives the scanner parameters dialog through the main toolbar against a simulated scanner on
''' port 7 whose Param&lt;N&gt; lines the tests preset and read back with Ui.Held. InDialog waits
''' until Loaded holds, runs the test's step inside the dialog, then clicks Finish. The toolbar
''' click returns only after the dialog has closed, as the IsDisposed check shows, so each Ui.Expect
''' answer is registered before the click that opens the form or box it answers. Config changes are
''' confirmed by reading the config back into a fresh ConfigStructure.
''' </summary>
Public Class ParamsTests

    ' The dialog has read the scanner.
    Public Shared Function Loaded(ByVal f As Form) As Boolean
        ' Steps act on the form only after both hold: lblDeviceID has a Tag and cmdFinish is
        ' enabled.
        Return DirectCast(f, frmParams).lblDeviceID.Tag IsNot Nothing AndAlso DirectCast(f, frmParams).cmdFinish.Enabled
    End Function

    ' Opens the parameters dialog as the toolbar does, runs a step in it, then finishes it.
    Private Shared Sub InDialog(ByVal scanner As String, ByVal [step] As Action(Of frmParams))
        Dim shown As frmParams = Nothing
        Ui.Expect(AddressOf Loaded,
                  Sub(f)
                      shown = DirectCast(f, frmParams)
                      [step](shown)
                      shown.cmdFinish.PerformClick()
                  End Sub)
        ' The button is made available directly, since no download has run to show it.
        ShowParamsButton(True)
        OPN_DL.My.Forms.frmMain.ParamsToolStripButton1.PerformClick()
        Assert.True(shown.IsDisposed)
    End Sub

    ''' <summary>
    ''' Override off with value 2 is the baseline the override tests compare against; the memory
    ''' strings are the device's preset lines.
    ''' </summary>
    Private Shared Function Connect(ByVal ParamArray memory() As String) As String
        ReadConfig()
        config.COMport = 7
        config.OverrideOPNVolume = False
        config.OverrideDefaultValue = 2
        Return Ui.Plug(7, memory)
    End Function

    <Fact>
    Public Sub DialogShowsTheDeviceAndEverySettingAndCannotCloseWhileReading()
        Ui.Run(Sub()
                   Dim scanner As String = Connect("Param31=1", "Param17=25", "Param20=4", "Param48=5", "Param34=12")
                   InDialog(scanner, Sub(f)
                                         ' The stub's DLL version 1, 0, 0, 0 is expected to be
                                         ' shown as 1.0.0.0.
                                         Assert.Equal({"1.0.0.0", "104233", "C", "RBBV0251", "OK"}, {f.lblDLLVersion.Text, f.lblDeviceID.Text, f.lblProtocolVersion.Text, f.lblFirmwareVersion.Text, f.lblBatteryStatus.Text})
                                         ' Worked offsets: Param31=1 gives index 1; Param17=25
                                         ' gives index 15 (value minus 10, shown as 2500mS);
                                         ' Param20=4 gives index 3; Param48=5 gives index 3;
                                         ' Param34=12 gives index 11; the absent Param30 takes the
                                         ' stub default 1, which is index 0.
                                         Assert.Equal({1, 15, 3, 3, 11, 0}, {f.cbCode39.SelectedIndex, f.cbScannerOnTime.SelectedIndex, f.cbRSSCode.SelectedIndex, f.cbEANUPCAddonRedundancy.SelectedIndex, f.cbMaxBarcodeLength.SelectedIndex, f.cbGoodDecodeLEDOnTime.SelectedIndex})
                                         Assert.Equal("2500mS", f.cbScannerOnTime.Text)
                                         Assert.False(f.cbDefaultOverrideSetting.Enabled)
                                         ' With Finish disabled, the close request is refused, so
                                         ' the form is still visible after the message pump runs;
                                         ' Finish is enabled again so InDialog can close the form.
                                         f.cmdFinish.Enabled = False
                                         f.Close()
                                         Application.DoEvents()
                                         Assert.True(f.Visible)
                                         f.cmdFinish.Enabled = True
                                     End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachChangeIsWrittenAtOnceWithItsOffsetAndTheOverrideIsKept()
        Ui.Run(Sub()
                   Dim scanner As String = Connect()
                   InDialog(scanner, Sub(f)
                                         f.cbCode128.SelectedIndex = 1
                                         f.cbScannerOnTime.SelectedIndex = 5
                                         f.cbRSSCode.SelectedIndex = 3
                                         f.cbMaxBarcodeLength.SelectedIndex = 9
                                         ' Each selection reaches the device before Finish: index
                                         ' 1 writes 1, index 5 writes 15, index 3 writes 4 and
                                         ' index 9 writes 10, the same offsets the first test
                                         ' reads.
                                         Assert.Equal({"1", "15", "4", "10"}, {Ui.Held(scanner, "Param8"), Ui.Held(scanner, "Param17"), Ui.Held(scanner, "Param20"), Ui.Held(scanner, "Param34")})
                                         ' Switching the override on enables its setting and at
                                         ' once writes the configured value 2 as Param2; a new
                                         ' selection replaces that value.
                                         f.cbOverrideOPNVolume.SelectedIndex = 1
                                         Assert.True(f.cbDefaultOverrideSetting.Enabled)
                                         Assert.Equal("2", Ui.Held(scanner, "Param2"))
                                         f.cbDefaultOverrideSetting.SelectedIndex = 4
                                         Assert.Equal("4", Ui.Held(scanner, "Param2"))
                                     End Sub)
                   config = New ConfigStructure()
                   ReadConfig()
                   Assert.True(config.OverrideOPNVolume)
                   Assert.Equal(4, config.OverrideDefaultValue)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetDefaultsResetsTheScannerResendsTheOverrideAndReloads()
        Ui.Run(Sub()
                   Dim scanner As String = Connect("Param31=1", "Param17=25")
                   config.OverrideOPNVolume = True
                   config.OverrideDefaultValue = 3
                   Dim shown As New List(Of String)
                   InDialog(scanner, Sub(f)
                                         ' Answering No to the confirmation leaves Param31 at its
                                         ' preset 1.
                                         Ui.Expect(Ui.Press("No"))
                                         f.cmdSetDefaults.PerformClick()
                                         Assert.Equal("1", Ui.Held(scanner, "Param31"))
                                         Ui.Expect(Ui.Press("Yes"), Ui.Press("OK", shown))
                                         f.cmdSetDefaults.PerformClick()
                                         ' The reloaded combos show the stub defaults: Param31 at
                                         ' 0 gives index 0, and Param17 at 30 gives index 20.
                                         Assert.Equal({0, 20}, {f.cbCode39.SelectedIndex, f.cbScannerOnTime.SelectedIndex})
                                     End Sub)
                   Assert.Equal({"Set Defaults Result"}, shown)
                   ' Param2 holds 3, the configured override value, which is sent again after the
                   ' defaults.
                   Assert.Equal({"0", "30", "3"}, {Ui.Held(scanner, "Param31"), Ui.Held(scanner, "Param17"), Ui.Held(scanner, "Param2")})
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesEverySettingToAnOpnFileAndRemembersItsPath()
        Ui.Run(Sub()
                   Dim chosen As String = Ui.Temp("params.opn")
                   InDialog(Connect("Param36=1", "Param37=2", "Param17=30"), Sub(f)
                                                                                 Ui.Expect(Ui.Choose(chosen))
                                                                                 f.ToolStripButton_Save.PerformClick()
                                                                             End Sub)
                   ' Each line holds parameter number, name and value, both numbers in hex:
                   ' Param36=1 becomes 24,...,01 and Param17=30 becomes 11,...,1E.
                   Dim lines As String() = IO.File.ReadAllText(chosen).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                   Assert.Equal(40, lines.Length)
                   Assert.Contains("24,UPCA_ Preamble,01", lines)
                   Assert.Contains("25,UPCE_ Preamble,02", lines)
                   Assert.Contains("11,Scanner On-Time,1E", lines)
                   Assert.Contains("ff,Override Volume,ff", lines)
                   Assert.Equal(chosen, config.ParamsPath.Trim())
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadSendsTheFileAndStopsAtTheFirstFailedParameter()
        Ui.Run(Sub()
                   Dim file As String = Ui.Temp("load.opn"), off As String = Ui.Temp("off.opn")
                   ' Worked file: 1f is Param31, 11 is Param17 with 0F (15), and ff is the
                   ' override with value 4; 1ff is 511, above the 255 the stub's SetParam accepts,
                   ' so the Code128 line after it is never sent.
                   IO.File.WriteAllText(file, "1f,Code 39,01" & vbCrLf & "11,Scanner On-Time,0F" & vbCrLf & "ff,Override Volume,04" & vbCrLf & "1ff,Unknown,01" & vbCrLf & "08,Code128,01" & vbCrLf)
                   IO.File.WriteAllText(off, "ff,Override Volume,ff" & vbCrLf)
                   Dim scanner As String = Connect()
                   Dim shown As New List(Of String)
                   InDialog(scanner, Sub(f)
                                         Ui.Expect(Ui.Choose(off))
                                         ' An override value of ff turns the override off and
                                         ' writes no Param255 line.
                                         f.ToolStripButton_Load.PerformClick()
                                         Assert.False(config.OverrideOPNVolume)
                                         Assert.Null(Ui.Held(scanner, "Param255"))
                                         Ui.Expect(Ui.Choose(file), Ui.Press("OK", shown))
                                         f.ToolStripButton_Load.PerformClick()
                                         Assert.Equal({1, 5}, {f.cbCode39.SelectedIndex, f.cbScannerOnTime.SelectedIndex})
                                     End Sub)
                   Assert.Single(shown)
                   ' The lines before the failure reached the device, including the override value
                   ' 4 as Param2; Param8 is absent because loading stopped first.
                   Assert.Equal({"1", "15", "4", Nothing}, {Ui.Held(scanner, "Param31"), Ui.Held(scanner, "Param17"), Ui.Held(scanner, "Param2"), Ui.Held(scanner, "Param8")})
                   Assert.True(config.OverrideOPNVolume)
                   Assert.Equal(4, config.OverrideDefaultValue)
               End Sub)
    End Sub

    <Fact>
    Public Sub CloneWritesTheShownSettingsToEachScannerPluggedIn()
        Ui.Run(Sub()
                   Dim first As String = Connect("Param31=1", "Param36=2")
                   Start_INSERT_USBHandler()
                   Start_REMOVE_USBHandler()
                   Try
                       Dim second As String = Nothing
                       InDialog(first, Sub(f)
                                           f.cbScannerOnTime.SelectedIndex = 5
                                           ' Runs once the clone form appears: the first scanner
                                           ' is unplugged, and after the remove handler has reset
                                           ' the port and flag, a second scanner is plugged on
                                           ' port 8 and the step waits for the clone to finish it.
                                           Ui.Expect(Sub(clone)
                                                         Assert.True(CloneRunning)
                                                         IO.File.Delete(first)
                                                         Ui.WaitFor(Function() config.COMport = -1 AndAlso Not USB_OPN_Removed)
                                                         second = Ui.Plug(8)
                                                         Ui.WaitFor(Function() DirectCast(clone, frmClone).lblStatus.Text = "Complete. Please remove OPN.")
                                                         DirectCast(clone, frmClone).cmdFinish.PerformClick()
                                                     End Sub)
                                           f.cmdClone.PerformClick()
                                           Assert.False(CloneRunning)
                                       End Sub)
                       ' The second scanner gets the first one's Param31 and Param36, the shown
                       ' on-time index 5 as 15, and 50, the maximum length the dialog read as the
                       ' stub default.
                       Assert.Equal({"1", "2", "15", "50"}, {Ui.Held(second, "Param31"), Ui.Held(second, "Param36"), Ui.Held(second, "Param17"), Ui.Held(second, "Param34")})
                   Finally
                       Stop_INSERT_USBHandler()
                       Stop_REMOVE_USBHandler()
                       ' Both flags are reset so that later tests start with no pending insert or
                       ' removal.
                       USB_OPN_Inserted = False : USB_OPN_Removed = False
                   End Try
               End Sub)
    End Sub

End Class
