' Programs each OPN inserted while cloning is running with one parameter set, polling USB insert
' and remove flags from a timer. Timer1_Tick clears whichever flag it acts on and calls
' ProgramOPN. ProgramOPN gets CRLF-separated records from frmParams.CreateOPNfile, parses their
' hex fields with Hex2Double and writes each through SetParam. The progress bar shows write
' progress and also blocks closing while a write is under way.
Imports Opticon

Public Class frmClone
    Dim firsttime As Boolean = True

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopped for the whole handler so the DoEvents calls inside ProgramOPN cannot start a
        ' second tick and a second programming run.
        Timer1.Enabled = False

        If (USB2COMM.USB_OPN_Inserted) And CloneRunning Then
            USB2COMM.USB_OPN_Inserted = False
            lblStatus.Text = "Programming OPN..."
            ProgramOPN()
        ElseIf (USB2COMM.USB_OPN_Removed) And CloneRunning Then
            USB2COMM.USB_OPN_Removed = False
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
            ' Load already shows the first-OPN prompt, so the first removal keeps that text and
            ' only later removals ask for the next OPN.
            If firsttime = True Then
                lblStatus.Text = "Waiting for first OPN..."
                firsttime = False
            Else
                lblStatus.Text = "Waiting for next OPN..."
            End If
        End If

        Timer1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub ProgramOPN()
        On Error Resume Next

        Dim i As Long
        Dim paramstring As String = ""
        Dim parameterrecords() As String
        Dim parameterrecordfields() As String
        Dim param As Integer
        Dim data(100) As Byte
        Dim errstr As String = ""

        Call frmParams.CreateOPNfile(paramstring)

        parameterrecords = Split(paramstring, vbCrLf)
        ' The loop leaves out the last split element, so with UBound 2 two records are written and
        ' Maximum is 2: the bar is full only once the last record is written.
        ProgressBar1.Maximum = UBound(parameterrecords)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        Application.DoEvents()

        For i = LBound(parameterrecords) To UBound(parameterrecords) - 1
            parameterrecordfields = Split(parameterrecords(i), ",")
            ' Field 0 is the parameter number and field 2 its value, both hex; field 1 appears
            ' only in the error message.
            param = Hex2Double(parameterrecordfields(0))
            data(0) = Hex2Double(parameterrecordfields(2))
            Dim result As Integer

            ' Parameter 255 is redirected: record FF,x,03 writes value 3 to parameter 2, while
            ' FF,x,07 is skipped and counted as a success.
            If param = 255 Then
                If data(0) < 6 Then
                    param = 2
                    result = SetParam(param, data, 1)
                Else
                    result = 0
                End If
            Else
                result = SetParam(param, data, 1)
            End If

            If result <> 0 Then
                errstr = OPNErrNum2Str(result)
                MsgBox("An error occurred whilst loading parameter '" & parameterrecordfields(0) & ":" & parameterrecordfields(1) & "' into the OPN." & vbCrLf _
                        & vbCrLf & "Parameter loading aborted" & vbCrLf & vbCrLf & _
                        "OPN Error : " & errstr, MsgBoxStyle.Critical, Nothing)
                Exit For
            End If
            ProgressBar1.Increment(1)
            Application.DoEvents()
        Next

        ' errstr is set only when a write failed and programming was aborted.
        lblStatus.Text = IIf(errstr = "", "Complete. Please remove OPN.", "Programming aborted. Please remove OPN.")
        Application.DoEvents()

        Err.Clear()
    End Sub

    Private Function SetParam(ByVal nParam As Integer, ByVal szString() As Byte, ByVal nMaxLength As Integer) As Integer
        On Error Resume Next
        Dim reply As Integer

        ' The port is opened and restored around every single write; an Init failure code is
        ' returned as the write result.
        reply = csp2.Init(config.COMport)
        If reply = 0 Then
            reply = csp2.SetParam(nParam, szString, nMaxLength)
        End If
        csp2.Restore()
        Err.Clear()
        Return reply
    End Function

    Private Function Hex2Double(ByVal strHex As String) As Double
        On Error Resume Next
        Dim i As Integer
        Dim value As Double
        Dim charpos As Integer

        ' Digits are weighted from the right, so "1A" gives 10*1 + 1*16 = 26. An invalid digit
        ' adds 0 but still shifts later digits, and an empty string gives 0.
        For i = Len(strHex) To 1 Step -1
            value = value + CInt("&H" & Mid(strHex, i, 1)) * 16 ^ charpos
            charpos = charpos + 1
        Next i
        Return value
    End Function

    Private Sub frmClone_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next

        ' A finished run leaves the bar full and allows closing. After an aborted run the bar
        ' stays short of Maximum, so closing is refused until removal hides the bar.
        If (ProgressBar1.Visible = True And (ProgressBar1.Value <> ProgressBar1.Maximum)) Then
            e.Cancel = True
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub cmdFinish_Click(sender As Object, e As EventArgs) Handles cmdFinish.Click
        On Error Resume Next

        Me.Close()
    End Sub

    Private Sub frmClone_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next

        ProgressBar1.Value = 0
        ProgressBar1.Visible = False
        lblStatus.Text = "Waiting for first OPN..."
        firsttime = True
        Timer1.Enabled = True
    End Sub
End Class
