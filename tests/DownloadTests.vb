Imports OfficeOpenXml

Public Class DownloadTests

    ''' <summary>
    ''' Three scans in the device file's Barcode=&lt;data&gt;|&lt;stamp&gt; form; the third holds an
    ''' apostrophe, so the exports are checked to keep it unchanged.
    ''' </summary>
    Private Shared ReadOnly scans As String() = {"Barcode=5012345678900|2026-12-14 09:15:02", "Barcode=4006381333931|2026-12-14 09:15:40", "Barcode=ABC'1234|2026-12-14 09:16:11"}

    ' The history copies written since a moment.
    Private Shared Function History(ByVal since As Date) As String()
        ' Files are picked by last-write time, so a caller that takes the moment just before a
        ' download gets only the copies that download wrote.
        Return Directory.GetFiles(Path.Combine(topdir, "HISTORY")).Where(Function(f) IO.File.GetLastWriteTime(f) >= since).ToArray()
    End Function

    ''' <summary>
    ''' Loads the saved settings and points them at port 7, the port every test here plugs its
    ''' scanner into, with the two download options fixed per test.
    ''' </summary>
    Private Shared Sub Connect(ByVal storeDTS As Boolean, ByVal clearData As Boolean)
        ReadConfig()
        config.COMport = 7
        config.StoreDTS = storeDTS
        config.ClearData = clearData
    End Sub

    ' Clicks a toolbar toggle, then reads the config back as the next start does.
    Private Shared Sub Click(ByVal button As ToolStripButton)
        button.PerformClick()
        ' A fresh ConfigStructure makes the next assertions see only what the toggle saved, not
        ' values left in memory; the port is then forced back to 7 as in Connect.
        config = New ConfigStructure()
        ReadConfig()
        config.COMport = 7
    End Sub

    <Fact>
    Public Sub PluggedScannerIsFoundByItsPortAndDownloadedAndUnpluggingReturnsToWaiting()
        Ui.Run(Sub()
                   ReadConfig()
                   ' This device's caption carries a COM port but its Manufacturer differs, so
                   ' FindOPNDevice is expected to give -1.
                   IO.File.WriteAllLines(Path.Combine(Ui.Bus, "keyboard"), {"Manufacturer=OTHER", "Caption=Barcode Scanner (COM3)"})
                   Assert.Equal(-1, FindOPNDevice())
                   Dim main As frmMain = OPN_DL.My.Forms.frmMain
                   ' Both watchers start before the scanner is plugged, so its arrival alone
                   ' triggers the download, with no direct DoComms call.
                   Start_INSERT_USBHandler()
                   Start_REMOVE_USBHandler()
                   Try
                       Dim scanner As String = Ui.Plug(7)
                       Ui.WaitFor(Function() main.lblStatus.Text = "OPN has no records" AndAlso main.ParamsToolStripButton1.Available)
                       Assert.Equal(7, config.COMport)
                       ' Once the parameters dialog has loaded, the handler deletes the device
                       ' file, which the remove watcher takes as unplugging; after the click
                       ' returns, the form is expected back in its waiting state with the port at
                       ' -1.
                       Ui.Expect(AddressOf ParamsTests.Loaded, Sub(f) IO.File.Delete(scanner))
                       main.ParamsToolStripButton1.PerformClick()
                       Assert.Equal("Waiting for OPN...", main.lblStatus.Text)
                       Assert.False(main.ParamsToolStripButton1.Available)
                       Assert.Equal(-1, config.COMport)
                   Finally
                       Stop_INSERT_USBHandler()
                       Stop_REMOVE_USBHandler()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadWritesTheHistoryCopyAndTheChosenTextFile()
        Ui.Run(Sub()
                   Connect(True, False)
                   Dim scanner As String = Ui.Plug(7, scans)
                   Dim before As Date = Now
                   Dim chosen As String = Ui.Temp("export.txt")
                   ' The answer to the save dialog is registered before DoComms, because that
                   ' dialog is shown during the download.
                   Ui.Expect(Ui.Choose(chosen))
                   DoComms()
                   ' Worked line: Substring(8) drops the eight characters of Barcode=, the pipe
                   ' becomes a comma and the yyyy-MM-dd date becomes MM/dd/yyyy, so each record
                   ' reads barcode,date time under the header.
                   Dim expected As String = "Barcode, ScanDate" & vbCrLf & String.Join("", scans.Select(Function(s) s.Substring(8).Replace("|", ",").Replace(",2026-12-14 ", ",12/14/2026 ") & vbCrLf))
                   Assert.Equal(expected, IO.File.ReadAllText(chosen))
                   Assert.Equal(expected, IO.File.ReadAllText(History(before).Single()))
                   Assert.Equal("3 records saved", OPN_DL.My.Forms.frmMain.lblStatus.Text)
                   Assert.Equal(chosen, config.ExportPath.Trim())
                   ' A Clock line on the device shows that the download set the scanner's time,
                   ' since the stub writes Clock only from SetTime.
                   Assert.NotNull(Ui.Held(scanner, "Clock"))
                   ' ClearData is off here, so all three scans stay on the scanner.
                   Assert.Equal(3, IO.File.ReadAllLines(scanner).Count(Function(l) l.StartsWith("Barcode=")))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmptyScannerOrCancelledSaveWritesNoExport()
        Ui.Run(Sub()
                   Connect(True, True)
                   Dim scanner As String = Ui.Plug(7)
                   Dim before As Date = Now
                   DoComms()
                   Assert.Equal("OPN has no records", OPN_DL.My.Forms.frmMain.lblStatus.Text)
                   Assert.Empty(History(before))

                   IO.File.AppendAllLines(scanner, scans)
                   ' Cancelling the save still leaves one history copy, and the three scans stay
                   ' even though ClearData is on, so clearing is expected only after a completed
                   ' save.
                   Ui.Expect(Ui.Press("Cancel"))
                   DoComms()
                   Assert.Equal("Download aborted!", OPN_DL.My.Forms.frmMain.lblStatus.Text)
                   Assert.Single(History(before))
                   Assert.Equal(3, IO.File.ReadAllLines(scanner).Count(Function(l) l.StartsWith("Barcode=")))
               End Sub)
    End Sub

    <Fact>
    Public Sub XlsxNameGivesAWorkbookWithOneSheetForTheScanner()
        Ui.Run(Sub()
                   Connect(True, False)
                   Ui.Plug(7, scans)
                   Dim chosen As String = Ui.Temp("export.xlsx")
                   Ui.Expect(Ui.Choose(chosen))
                   DoComms()
                   Using book As New ExcelPackage(New FileInfo(chosen))
                       ' There is one worksheet, named OPN plus the device id; row 1 holds the
                       ' headers and rows 2 to 4 the three scans, so the used range ends at row 4.
                       Dim sheet As ExcelWorksheet = book.Workbook.Worksheets.Single()
                       Assert.Equal("OPN 104233", sheet.Name)
                       Assert.Equal({"Barcode", "Scan DateTime"}, {sheet.Cells(1, 1).Text, sheet.Cells(1, 2).Text})
                       Assert.Equal({"5012345678900", "4006381333931", "ABC'1234"}, {sheet.Cells(2, 1).Text, sheet.Cells(3, 1).Text, sheet.Cells(4, 1).Text})
                       Assert.Equal("12/14/2026 09:16:11", sheet.Cells(4, 2).Text)
                       Assert.Equal(4, sheet.Dimension.End.Row)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StoreDTSOffDropsTheScanDateFromBothOutputs()
        Ui.Run(Sub()
                   Connect(True, False)
                   ' Checked is set first so that the click turns the option off, whatever the
                   ' saved config held.
                   OPN_DL.My.Forms.frmMain.StoreDTSToolStripButton1.Checked = True
                   Click(OPN_DL.My.Forms.frmMain.StoreDTSToolStripButton1)
                   Assert.False(config.StoreDTS)
                   Assert.Equal("Store DTS is OFF", OPN_DL.My.Forms.frmMain.StoreDTSToolStripButton1.Text)
                   Ui.Plug(7, scans)
                   Dim text As String = Ui.Temp("export.txt"), book As String = Ui.Temp("export.xlsx")
                   Ui.Expect(Ui.Choose(text))
                   DoComms()
                   Assert.Equal("Barcode" & vbCrLf & "5012345678900" & vbCrLf & "4006381333931" & vbCrLf & "ABC'1234" & vbCrLf, IO.File.ReadAllText(text))
                   Ui.Expect(Ui.Choose(book))
                   ' ClearData is off, so this second download reads the same three scans, this
                   ' time into a workbook.
                   DoComms()
                   Using xl As New ExcelPackage(New FileInfo(book))
                       Dim sheet As ExcelWorksheet = xl.Workbook.Worksheets.Single()
                       Assert.Equal({"Barcode", "5012345678900", "ABC'1234"}, {sheet.Cells(1, 1).Text, sheet.Cells(2, 1).Text, sheet.Cells(4, 1).Text})
                       Assert.Equal(1, sheet.Dimension.End.Column)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearAfterDownloadEmptiesTheScannerOnceSaved()
        Ui.Run(Sub()
                   Connect(True, False)
                   ' Unchecked before the click so that the toggle turns clearing on.
                   OPN_DL.My.Forms.frmMain.ClearDataToolStripButton1.Checked = False
                   Click(OPN_DL.My.Forms.frmMain.ClearDataToolStripButton1)
                   Assert.True(config.ClearData)
                   Dim scanner As String = Ui.Plug(7, scans)
                   Ui.Expect(Ui.Choose(Ui.Temp("export.txt")))
                   DoComms()
                   Assert.True(IO.File.Exists(Ui.Temp("export.txt")))
                   ' Only the Barcode lines are gone; the DeviceId line is still on the device
                   ' after clearing.
                   Assert.Empty(IO.File.ReadAllLines(scanner).Where(Function(l) l.StartsWith("Barcode=")))
                   Assert.Equal("104233", Ui.Held(scanner, "DeviceId"))
               End Sub)
    End Sub

End Class
