' Main window that waits for an OPN device and downloads from it when one appears. Load shows a
' splash screen, reads the config, probes for a port and starts the USB insert and remove
' handlers. Those handlers raise the USB_OPN_Inserted and USB_OPN_Removed flags, which Timer1_Tick
' polls and clears to run DoComms or reset the UI. Closing is refused while config.COMport is
' positive, and the handlers are stopped on Dispose. The toolbar toggles write straight to config
' and save it.
Imports System.Reflection
Public Class frmMain

    Private Sub frmMain_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            Call Stop_INSERT_USBHandler()
            Call Stop_REMOVE_USBHandler()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' A positive port number means a device is still attached, so closing is cancelled
            ' until it is removed.
            If config.COMport > 0 Then
                MsgBox("Please disconnect the OPN device before" & vbNewLine &
                       "attempting to close the application!", vbOKOnly + vbExclamation, My.Application.Info.Title & " shutdown error")
                e.Cancel = True
            Else
                ' No device is attached, so CommsAbort is raised and the close goes ahead.
                CommsAbort = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using f As New AboutBox1
                With f
                    .Show()
                    .cmdContinue.Visible = False
                    .Timer1.Enabled = True
                    ' Pumps messages with DoEvents until the splash's own timer is disabled, so
                    ' the rest of Load waits for the splash.
                    While .Timer1.Enabled
                        Application.DoEvents()
                    End While
                    .Close()
                End With
            End Using
            Call ReadConfig()
            showmsg("Waiting for OPN-2001")
            StoreDTSToolStripButton1.Checked = config.StoreDTS
            ClearDataToolStripButton1.Checked = config.ClearData
            ShowParamsButton(False)
            StoreDTSToolStripButton1.Text = IIf(Not config.StoreDTS, "Store DTS is OFF", "Store DTS is ON")
            ClearDataToolStripButton1.Text = IIf(Not config.ClearData, "Clear After Download is OFF", "Clear After Download is ON")
            lblStatus.Text = "Waiting for OPN..."
            ' Only a positive port counts as found. A device already plugged in at startup is
            ' flagged as inserted, so the first tick downloads it.
            config.COMport = FindOPNDevice()
            If config.COMport > 0 Then USB_OPN_Inserted = True
            ' The handlers start only after the first probe has set config.COMport.
            Call Start_INSERT_USBHandler()
            Call Start_REMOVE_USBHandler()
        Catch ex As Exception
            WriteLog(MethodInfo.GetCurrentMethod().Name & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, MethodInfo.GetCurrentMethod().Name & " Error")
        End Try
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped so the tick cannot fire again while DoComms or the reset runs. It
        ' is re-enabled at the end.
        Timer1.Enabled = False
        ' Insertion is checked before removal. While CloneRunning is set, both flags stay raised
        ' and are handled on a later tick.
        If USB_OPN_Inserted = True AndAlso Not CloneRunning Then
            ' The flag is cleared before DoComms, so an insert event that arrives during the
            ' download is kept for the next tick.
            USB_OPN_Inserted = False
            Call DoComms()
            ShowParamsButton(True)
        ElseIf USB_OPN_Removed = True AndAlso Not CloneRunning Then
            ShowParamsButton(False)
            frmParams.Close()
            USB_OPN_Removed = False
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
            lblStatus.Text = "Waiting for OPN..."
        End If
        Timer1.Enabled = True
        Err.Clear()
    End Sub
    Private Sub StoreDTSToolStripButton1_Click(sender As Object, e As EventArgs) Handles StoreDTSToolStripButton1.Click
        Try
            ' The button's checked state is the source of truth, and the config file is rewritten
            ' on every click.
            config.StoreDTS = StoreDTSToolStripButton1.Checked
            Call WriteConfig()
            StoreDTSToolStripButton1.Text = IIf(Not config.StoreDTS, "Store DTS is OFF", "Store DTS is ON")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HelpToolStripButton_Click(sender As Object, e As EventArgs) Handles HelpToolStripButton.Click
        Try
            Using f As New AboutBox1
                With f
                    .cmdContinue.Visible = True
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearDataToolStripButton1_Click(sender As Object, e As EventArgs) Handles ClearDataToolStripButton1.Click
        Try
            config.ClearData = ClearDataToolStripButton1.Checked
            Call WriteConfig()
            ClearDataToolStripButton1.Text = IIf(Not config.ClearData, "Clear After Download is OFF", "Clear After Download is ON")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ParamsToolStripButton1_Click(sender As Object, e As EventArgs) Handles ParamsToolStripButton1.Click
        Try
            ' The default frmParams instance is shown modally and disposed when the dialog closes.
            Using f As frmParams = frmParams
                With f
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
