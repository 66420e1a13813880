''' <summary>
''' Drives the main form through its start-up, help and shutdown paths on the single UI thread that
''' Ui.Run provides, queuing each modal window's answer with Ui.Expect before the action that raises
''' it. Start shows frmMain and checks its first status text. Quit zeroes config.COMport before
''' closing, because a nonzero port makes the form refuse to close. The tests share the global
''' config and topdir, so the config test restores topdir and rereads the file in its Finally,
''' leaving later tests with the defaults.
''' </summary>
Public Class StartTests

    Private Shared Sub Start()
        OPN_DL.My.Forms.frmMain.Show()
        Assert.Equal("Waiting for OPN...", OPN_DL.My.Forms.frmMain.lblStatus.Text)
    End Sub

    Private Shared Sub Quit()
        config.COMport = 0
        OPN_DL.My.Forms.frmMain.Close()
    End Sub

    <Fact>
    Public Sub FirstStartCreatesTheConfigWithDefaultsAndLaterStartsReadItBack()
        Ui.Run(Sub()
                   Dim cfg As String = Path.Combine(topdir, "OPN_DL.cfg")
                   IO.File.Delete(cfg)
                   Dim shown As New List(Of String)
                   Ui.Expect(Ui.Press("OK", shown))
                   Start()
                   Quit()
                   Assert.Equal("Configuration Information", shown.Single())
                   ' The size of the file written on first start is pinned, so any change to the
                   ' written layout fails here.
                   Assert.Equal(4110, New FileInfo(cfg).Length)

                   ' A fresh structure makes the asserted values come from the file and not from
                   ' what Start left in memory.
                   config = New ConfigStructure()
                   Assert.True(ReadConfig())
                   Assert.Equal({0, 2}, {config.COMport, config.OverrideDefaultValue})
                   Assert.Equal({True, False, False}, {config.StoreDTS, config.ClearData, config.OverrideOPNVolume})
                   Assert.EndsWith("\EXPORT.TXT", config.ExportPath.Trim())
                   Assert.Equal(topdir & "\Parameters.opn", config.ParamsPath.Trim())

                   ' A config that cannot be read is reported, even where no log can be written.
                   Dim home As String = topdir
                   ' A plain file named LOGS sits in the new folder, and the test expects log
                   ' writing to fail there, as the WriteLog Error box shows.
                   topdir = Ui.Temp("nolog")
                   Try
                       Directory.CreateDirectory(topdir)
                       IO.File.WriteAllText(Path.Combine(topdir, "LOGS"), "")
                       IO.File.WriteAllText(Path.Combine(topdir, "OPN_DL.cfg"), "short")
                       shown.Clear()
                       ' Two boxes are expected, in order: the failed log write first, then the
                       ' failed read.
                       Ui.Expect(Ui.Press("OK", shown), Ui.Press("OK", shown))
                       Assert.False(ReadConfig())
                       Assert.Equal({"WriteLog Error", "ReadConfig Error"}, shown)
                   Finally
                       topdir = home
                       ' Rereads the real config so the shared config again holds the defaults for
                       ' the tests that follow.
                       ReadConfig()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTheAboutBoxWithContinueAndAScrollingTicker()
        Ui.Run(Sub()
                   Dim about As AboutBox1 = Nothing
                   ' Records the ticker's position, then waits until it has moved more than 5
                   ' pixels left, which shows it scrolls before Continue is pressed.
                   Ui.Expect(Sub(f)
                                 about = DirectCast(f, AboutBox1)
                                 Dim left As Integer = about.lblTicker.Left
                                 Ui.WaitFor(Function() about.lblTicker.Left < left - 5)
                                 Assert.True(about.cmdContinue.Visible)
                                 about.cmdContinue.PerformClick()
                             End Sub)
                   OPN_DL.My.Forms.frmMain.HelpToolStripButton.PerformClick()
                   ' The click on Help returns only after the modal box closes, so Continue must
                   ' have disposed it.
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingIsRefusedWhileAScannerIsConnected()
        Ui.Run(Sub()
                   ReadConfig()
                   Start()
                   ' Set after Start so the port stands as connected only for the Close that
                   ' follows.
                   config.COMport = 7
                   Dim shown As New List(Of String)
                   Ui.Expect(Ui.Press("OK", shown))
                   OPN_DL.My.Forms.frmMain.Close()
                   Assert.Equal("OPN_DL shutdown error", shown.Single())
                   Assert.True(OPN_DL.My.Forms.frmMain.Visible)
                   ' Quit clears the port, so this close succeeds and the form is not left open
                   ' for later tests.
                   Quit()
               End Sub)
    End Sub

End Class
