' Shared state and helpers for an application that downloads barcode records from an OPN scanner
' over a COM port through the Opticon.csp2 library. The config structure is loaded from and saved
' to a fixed-length random-access file under topdir by ReadConfig and WriteConfig, and DoComms
' reads it to choose the port, whether to store scan timestamps, where to export and whether to
' clear the device. DoComms drives the whole transfer: it wakes the device, sets its clock, counts
' and fetches records, keeps a copy in HISTORY, asks where to save as text or XLSX, then
' optionally clears the device. Status and progress go to frmMain through showmsg, and the
' CommsAbort flag is polled between stages to stop early.
Imports System.IO
Module Common
    Public config As ConfigStructure
    ''' <summary>
    ''' Written and read as one record of length Len(config), so the two VBFixedString(2048) fields
    ''' keep that length fixed; strings read back are padded to 2048 characters, which is why
    ''' DoComms trims ExportPath before using it.
    ''' </summary>
    Structure ConfigStructure
        Dim COMport As Integer
        Dim StoreDTS As Boolean
        Dim ClearData As Boolean
        Dim OverrideOPNVolume As Boolean
        Dim OverrideDefaultValue As Integer
        <VBFixedString(2048)> Dim ExportPath As String
        <VBFixedString(2048)> Dim ParamsPath As String
    End Structure
    Public Const STATUS_OK As Long = 0
    Public Const COMMUNICATIONS_ERROR As Long = -1
    Public Const BAD_PARAM As Long = -2
    Public Const SETUP_ERROR As Long = -3
    Public Const INVALID_COMMAND_NUMBER As Long = -4
    Public Const COMMAND_LRC_ERROR As Long = -7
    Public Const RECEIVED_CHARACTER_ERROR As Long = -8
    Public Const GENERAL_ERROR As Long = -9
    Public Const FILE_NOT_FOUND As Long = 2
    Public Const ACCESS_DENIED As Long = 5

    ''' <summary>
    ''' Left(..., 2) keeps only the drive of the system folder, e.g. "C:\Windows\system32" gives
    ''' "C:", so the workspace becomes "C:\&lt;CompanyName&gt;\&lt;ProductName&gt;".
    ''' </summary>
    Public topdir As String = Left(Environment.GetFolderPath(Environment.SpecialFolder.System), 2) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName

    Public CloneRunning As Boolean = False
    ''' <summary>
    ''' Cleared at the start of DoComms and checked between its stages; setting it to True makes the
    ''' next check jump to the cleanup at endcom.
    ''' </summary>
    Public CommsAbort As Boolean = False

#Region "Common Routines"
    ' Convert the result of the DLL load result into an explaination
    Public Function OPNErrNum2Str(ByVal ErrNum As Integer) As String
        On Error Resume Next
        Select Case ErrNum
            Case STATUS_OK
                OPNErrNum2Str = "OK"
            Case COMMUNICATIONS_ERROR
                OPNErrNum2Str = "Communications Error"
            Case BAD_PARAM
                OPNErrNum2Str = "Bad Parameter"
            Case SETUP_ERROR
                OPNErrNum2Str = "Setup Error"
            Case INVALID_COMMAND_NUMBER
                OPNErrNum2Str = "Invalid Command Number"
            Case COMMAND_LRC_ERROR
                OPNErrNum2Str = "Command LRC Error"
            Case RECEIVED_CHARACTER_ERROR
                OPNErrNum2Str = "Received Character Error"
            Case GENERAL_ERROR
                OPNErrNum2Str = "General Error"
            Case FILE_NOT_FOUND
                OPNErrNum2Str = "File Not Found"
            Case ACCESS_DENIED
                OPNErrNum2Str = "Access Denied"
            Case Else
                OPNErrNum2Str = "Unknown Error"
        End Select
    End Function

    ''' <summary>
    ''' Creates topdir and its HISTORY subfolder only when missing, so repeated calls are harmless;
    ''' on failure it shows the error and returns False instead of throwing.
    ''' </summary>
    Public Function CreateFileWorkspace() As Boolean
        Try
            If Not My.Computer.FileSystem.DirectoryExists(topdir) Then MkDir(topdir)
            If Not My.Computer.FileSystem.DirectoryExists(topdir & "\" & "HISTORY") Then MkDir(topdir & "\" & "HISTORY")
            CreateFileWorkspace = True
        Catch ex As Exception
            MsgBox("An error has ocurred whilst creating the " & My.Application.Info.ProductName & " working directories." & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Please check your directory/file access permissions and try again.", MsgBoxStyle.Critical)
            CreateFileWorkspace = False
        End Try
    End Function

    ''' <summary>
    ''' Messages go to one file per hour, named from local time as LOG_ddMMyy-HH.txt, while each
    ''' line is stamped with UTC time, so the two can differ by the local offset. Errors are shown
    ''' in a message box rather than logged, so a failing log cannot recurse into WriteLog.
    ''' </summary>
    Public Sub WriteLog(ByVal message As String)
        Try
            If Not My.Computer.FileSystem.DirectoryExists(topdir & "\" & "LOGS") Then MkDir(topdir & "\" & "LOGS")
            Dim LogFilename = topdir & "\" & "LOGS" & "\LOG_" & Format(Now, "ddMMyy-HH") & ".txt"
            Using w As StreamWriter = New StreamWriter(LogFilename, True)
                w.WriteLine(Format(DateTime.UtcNow, "dd-MM-yy HH:mm:ss") & " - " & message)
                w.Flush()
                w.Close()
            End Using
            Dim diTop As DirectoryInfo = New DirectoryInfo(topdir & "\" & "LOGS")
            ' The purge runs after every write and only touches files matching LOG_*.txt; e.g. a
            ' log created 121 days ago gives Days = 121 and is deleted, one created 120 days ago
            ' is kept.
            For Each fi As FileInfo In diTop.GetFiles
                With fi
                    If .Extension.ToUpper = ".TXT" AndAlso .Name.ToUpper.StartsWith("LOG_") Then
                        ' Purge files older than 120 days
                        If (Now() - fi.CreationTime).Days > 120 Then fi.Delete()
                    End If
                End With
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, System.Reflection.MethodInfo.GetCurrentMethod.Name & " Error")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True after loading record 1 of the .cfg file, or after writing defaults when no file
    ''' exists; if WriteConfig fails on first run the function returns False with the defaults still
    ''' in config.
    ''' </summary>
    Public Function ReadConfig() As Boolean
        Try
            CreateFileWorkspace()
            Dim fn As String = topdir & "\" & My.Application.Info.AssemblyName & ".cfg"
            ' FreeFile must be taken before FileOpen so the number is not already in use by
            ' another open file.
            Dim ff As Integer = FreeFile()
            ' Dir returns an empty string when the file does not exist, which selects the
            ' first-run branch that fills config with defaults.
            If Dir(fn, vbNormal) = "" Then
                With config
                    .COMport = 0
                    .ClearData = False
                    .StoreDTS = True
                    .OverrideOPNVolume = False
                    .OverrideDefaultValue = 2
                    .ExportPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\EXPORT.TXT"
                    .ParamsPath = topdir & "\Parameters.opn"
                End With
                If WriteConfig() Then
                    MsgBox("No Config file was found." & vbCrLf & vbCrLf & "Defaults have been set.", vbOKOnly + vbInformation, "Configuration Information")
                    ReadConfig = True
                End If
            Else
                ' The record length Len(config) must match the length used by WriteConfig,
                ' otherwise FileGet would read a misaligned record.
                FileOpen(ff, fn, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(config))
                FileGet(ff, config, 1)
                FileClose(ff)
                ReadConfig = True
            End If
        Catch ex As Exception
            WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, System.Reflection.MethodInfo.GetCurrentMethod.Name & " Error")
        Finally
            ' Closes the config file even when FileGet failed, so it is not left open.
            FileClose()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites record 1 of the .cfg file with the whole config structure; callers in DoComms
    ''' ignore the result, while ReadConfig uses it to decide whether to report success.
    ''' </summary>
    Public Function WriteConfig() As Boolean
        Try
            CreateFileWorkspace()
            Dim fn As String = topdir & "\" & My.Application.Info.AssemblyName & ".cfg"
            ' Same file name and record length as ReadConfig, so a structure saved here loads back
            ' unchanged.
            Dim ff As Integer = FreeFile()
            Dim saved As Boolean = True
            Try
                FileOpen(ff, fn, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(config))
            Catch ex As Exception
                MsgBox("Unable to Open/Create the configuration file." & vbCrLf & vbCrLf & ex.Message, vbCritical + vbOKOnly, "Configuration SAVE Error")
                saved = False
            End Try
            Try
                ' Each inner step shows its own message and swallows the error. WriteConfig then
                ' returns False after a failed open, put or close.
                FilePut(ff, config, 1)
            Catch ex As Exception
                MsgBox("Unable to write configuration to system configuration file." & vbCrLf & vbCrLf & ex.Message, vbCritical + vbOKOnly, "Configuration SAVE Error")
                saved = False
            End Try
            Try
                FileClose(ff)
            Catch ex As Exception
                MsgBox("Unable to close the configuration file." & vbCrLf & vbCrLf & ex.Message, vbCritical + vbOKOnly, "Configuration SAVE Error")
                saved = False
            End Try
            Return saved
        Catch ex As Exception
            WriteLog(System.Reflection.MethodInfo.GetCurrentMethod.Name & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, System.Reflection.MethodInfo.GetCurrentMethod.Name & " Error")
            Return False
        Finally
            FileClose()
        End Try
    End Function

    ' Top level perform comms with the OPN
    Public Sub DoComms()
        ' With On Error Resume Next, a failing statement is skipped instead of ending the routine,
        ' so file writes below are followed by explicit Err.Number checks.
        On Error Resume Next
        Dim c As Integer
        Dim outfile As String = ""
        Dim osd As String = "" ' Our output string data
        Dim tf As String = "" ' Transfer file name
        Dim bcdp As New Opticon.csp2.BarCodeDataPacket
        Dim recno As Integer
        Dim Retry As Integer = 0
        CreateFileWorkspace()

        CommsAbort = False
        ' Timestamp taken once at the start, e.g. 14:05:09 on 3 March 2024 gives "03032024140509",
        ' and used later to name the HISTORY file.
        tf = Format(Now, "ddMMyyyyHHmmss")

        If config.COMport < 0 Then GoTo endcom ' Should't hit this!
        showmsg("Connecting to OPN...")
        With frmMain
            c = Opticon.csp2.Init(config.COMport)
            ' If Init fails the routine leaves straight away without any status message.
            If c <> STATUS_OK Then
                Exit Sub
            End If
            If CommsAbort Then GoTo endcom
            Opticon.csp2.WakeUp() ' 1
            Opticon.csp2.WakeUp() ' 2
            Opticon.csp2.WakeUp() ' 3
            ' The same three WakeUp calls followed by Interrogate are repeated before ClearData
            ' further down.
            Opticon.csp2.Interrogate()

            ' Setup Real Time Clock
            showmsg("Setting RTC to " & Now.ToString)
            Retry = 0
            ' Any nonzero result is treated as failure; the loop allows the first call plus three
            ' retries, so the fourth failure (Retry = 4) gives up.
            c = Opticon.csp2.SetTime(Now)
            While c <> 0
                Retry = Retry + 1
                If Retry > 3 Then
                    showmsg("Unable to synchronise clock!")
                    GoTo endcom
                End If
                c = Opticon.csp2.SetTime(Now)
            End While

            ' Get record count
            Retry = 0
            ' ReadData returns the record count, with negative values treated as failure and
            ' retried like SetTime; zero means an empty device and is reported further down.
            recno = Opticon.csp2.ReadData()
            While recno < 0
                Retry = Retry + 1
                If Retry > 3 Then
                    showmsg("Unable to read data from OPN!")
                    GoTo endcom
                End If
                recno = Opticon.csp2.ReadData()
            End While

            ' Do download
            If CommsAbort Then GoTo endcom
            If recno > 0 Then
                showmsg("Downloading, please wait...")
                .ProgressBar1.Maximum = recno
                .ProgressBar1.Value = 0
                .ProgressBar1.Visible = True
                ' Fields are joined with Chr(31) while building, then replaced by commas for text
                ' output; the first line is a header, e.g. "Barcode" & Chr(31) & " ScanDate" when
                ' StoreDTS is True.
                osd = "Barcode"
                If config.StoreDTS Then
                    osd = osd & Chr(31) & " ScanDate"
                End If
                osd = osd & vbCrLf
                ' Packets are indexed from 0 to recno - 1; a GetPacket result of zero or less
                ' stops the whole transfer at endcom with nothing saved, not even the HISTORY
                ' copy.
                For c = 0 To (recno - 1)
                    bcdp = New Opticon.csp2.BarCodeDataPacket
                    If Opticon.csp2.GetPacket(bcdp, c) > 0 Then
                        osd = osd & bcdp.strBarData.ToString
                        If config.StoreDTS Then
                            osd = osd & Chr(31) & bcdp.dtTimestamp.ToString
                        End If
                        osd = osd & vbCrLf
                        .ProgressBar1.Increment(1)
                        .ProgressBar1.Refresh()
                        ' DoEvents lets the form repaint the progress bar and process input during
                        ' this synchronous loop, which is the only way CommsAbort can change
                        ' before the check after the loop.
                        Application.DoEvents()
                    Else
                        GoTo endcom
                    End If
                Next
                If CommsAbort Then GoTo endcom

                showmsg(recno & " record" & IIf(recno <> 1, "s", "") & " downloaded")

                If Not My.Computer.FileSystem.DirectoryExists(topdir & "\" & "HISTORY") Then MkDir(topdir & "\" & "HISTORY")

                ' The HISTORY folder is used to keep a copy of the downloaded data.

                Err.Clear()

                outfile = "OPN_" & tf & ".txt"

                Err.Clear()

                ' The HISTORY copy is written before the save dialog, so the data survives a
                ' cancelled dialog or a failed export, as the later error messages tell the user.
                My.Computer.FileSystem.WriteAllText(topdir & "\HISTORY\" & outfile, osd.Replace(Chr(31), ","), False, System.Text.Encoding.Default)
                If Err.Number Then
                    MsgBox("Cannot store downloaded data to local disk!" & vbCrLf & vbCrLf & "Ensure local disk has enough storage space and that this application" & vbCrLf & vbCrLf & "has the correct access permissions to the drive." & vbCrLf & vbCrLf & Err.Description, vbOKOnly + vbCritical, "Download error")
                Else
                    With frmMain.SaveFileDialog1
                        .InitialDirectory = Path.GetDirectoryName(config.ExportPath.Trim)
                        .FileName = Path.GetFileName(config.ExportPath.Trim)
                        .Filter = "Text files (*.txt)|*.txt|Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        ' Picks the dialog filter from the saved path's extension: ".txt" in any
                        ' case selects index 1 (text), anything else selects index 2 (Excel).
                        .FilterIndex = IIf(UCase(Path.GetExtension(config.ExportPath.Trim)) = ".TXT", 1, 2)
                        .OverwritePrompt = True
                        If .ShowDialog() = DialogResult.OK Then
                            ' The choice of format follows the chosen file name, not the filter
                            ' index, so any name not ending in .xlsx is written as comma-separated
                            ' text.
                            If Not .FileName.EndsWith(".XLSX", StringComparison.OrdinalIgnoreCase) Then
                                Err.Clear()
                                My.Computer.FileSystem.WriteAllText(.FileName, osd.Replace(Chr(31), ","), False, System.Text.Encoding.Default)
                                If Err.Number Then
                                    MsgBox("Cannot save data to your selected destination!" & vbCrLf & vbCrLf & "Ensure disk has enough storage space and that this application" & vbCrLf & vbCrLf & "has the correct access permissions to the destination." & vbCrLf & vbCrLf & "A copy of the downloaded data has been saved to" & vbCrLf & topdir & "\HISTORY\" & outfile & vbCrLf & vbCrLf & Err.Description, vbOKOnly + vbCritical, "Save error")
                                    GoTo endcom
                                Else
                                    ' Saving the chosen file back into config makes the next
                                    ' download's dialog open at the same folder and name.
                                    config.ExportPath = frmMain.SaveFileDialog1.FileName
                                    WriteConfig()
                                    showmsg(recno & " record" & IIf(recno <> 1, "s", "") & " saved")
                                End If
                            Else
                                ' Create and save XLSX
                                Dim wbname As String = "OPN Data"
                                Opticon.csp2.GetDeviceId(wbname)
                                ' Val keeps only the leading number of the string in wbname, so a
                                ' value with no leading digits, such as the initial "OPN Data",
                                ' gives "OPN 0".
                                wbname = "OPN " & Val(wbname).ToString
                                ' Unlike the text branch, osd is passed with its Chr(31)
                                ' separators still in place.
                                If Not XLS.Create_XLSX_File(wbname, .FileName, osd) Then
                                    MsgBox("Cannot save data to your selected destination!" & vbCrLf & vbCrLf & "Ensure disk has enough storage space and that this application" & vbCrLf & vbCrLf & "has the correct access permissions to the destination." & vbCrLf & vbCrLf & "A copy of the downloaded data has been saved to" & vbCrLf & topdir & "\HISTORY\" & outfile & vbCrLf & vbCrLf & Err.Description, vbOKOnly + vbCritical, "Save error")
                                    GoTo endcom
                                Else
                                    config.ExportPath = frmMain.SaveFileDialog1.FileName
                                    WriteConfig()
                                    showmsg(recno & " record" & IIf(recno <> 1, "s", "") & " saved")
                                End If
                            End If

                        Else
                            showmsg("Download aborted!")
                            GoTo endcom
                        End If
                    End With

                    ' Should we clear data?
                    If config.ClearData Then
                        Opticon.csp2.WakeUp() ' 1
                        Opticon.csp2.WakeUp() ' 2
                        Opticon.csp2.WakeUp() ' 3
                        Opticon.csp2.Interrogate()
                        c = Opticon.csp2.ClearData
                        If c = STATUS_OK Then
                        Else
                            showmsg("Unable to clear OPN data")
                        End If
                    End If
                End If
            Else
                showmsg("OPN has no records")
                GoTo endcom
            End If
        End With
' Every GoTo endcom path ends here, so Restore is called after aborts, read failures, cancels and
' successful downloads alike.
endcom:
        Opticon.csp2.Restore()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True while fewer than seconds * 1000 milliseconds have passed since startTicks, a
    ''' value taken from My.Computer.Clock.TickCount.
    ''' </summary>
    Private Function IsTimeUp(ByVal startTicks As Integer, ByVal seconds As Integer) As Boolean
        ' Subtracting Int32.MinValue shifts the signed tick range onto 0 to UInteger.MaxValue in
        ' the same order, e.g. -5 becomes 2147483643, so the wrap of TickCount from Int32.MaxValue
        ' to Int32.MinValue becomes a wrap from UInteger.MaxValue to 0.
        Dim startTicks2 As UInteger = CType(startTicks - CLng(System.Int32.MinValue), UInteger)
        Dim nowTicks As UInteger = CType(My.Computer.Clock.TickCount() - CLng(System.Int32.MinValue), UInteger)

        Dim elapsedTicks As UInteger
        If startTicks2 <= nowTicks Then ' no wrap
            elapsedTicks = nowTicks - startTicks2
        Else ' wrap
            ' After a wrap the start value is larger than the current one, so the elapsed time is
            ' taken as the distance around the top of the unsigned range.
            elapsedTicks = UInteger.MaxValue - (startTicks2 - nowTicks)
        End If

        Return CInt(elapsedTicks) < (seconds * 1000)
    End Function

    ''' <summary>
    ''' Repaints the status label at once and pumps messages so text appears during long blocking
    ''' work; any exception, such as when frmMain cannot be reached, is ignored.
    ''' </summary>
    Public Sub showmsg(ByVal msg As String)
        Try
            With frmMain
                .lblStatus.Text = msg
                .lblStatus.Invalidate()
                .Refresh()
                Application.DoEvents()
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the parameters toolbar button together with its separator so the toolbar
    ''' never keeps a separator with no button beside it.
    ''' </summary>
    Public Sub ShowParamsButton(ByVal state As Boolean)
        Try
            With frmMain
                .ParamsToolStripButton1.Visible = state
                .ToolStripSeparator3.Visible = state
            End With
        Catch ex As Exception
        End Try
    End Sub
    ' Is this a 64-bit machine?
    Public Function Is64bit() As Boolean
        On Error Resume Next
        ' IntPtr.Size reports the pointer size of the running process, so a 32-bit process on a
        ' 64-bit Windows returns False.
        If IntPtr.Size = 8 Then
            Is64bit = True
        Else
            Is64bit = False
        End If
    End Function
#End Region
End Module
