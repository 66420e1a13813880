' Presents an About box that also serves as a start-up splash screen. The Load handler fills the
' title, version and build-date labels, which are reparented onto the background picture. The
' Shown handler then picks a mode from whether the Continue button is visible. In help mode a
' timer scrolls a ticker label from right to left across the picture. In splash mode a second
' timer raises a counter kept in the progress picture's Tag, and that picture's Paint handler
' draws the counter as a filled bar with a percentage.
Partial Public NotInheritable Class AboutBox1
    ''' <summary>
    ''' Built once when the form is constructed, from the application title, and shown by the
    ''' scrolling ticker.
    ''' </summary>
    Private TickerText As String = "Thank you for using the freeware version of " & My.Application.Info.Title & ".  If you require a tailored version, please contact us."

    Private Sub AboutBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        On Error Resume Next
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Set the title of the form.
            Dim ApplicationTitle As String
            ' An empty title falls back to the assembly name without its extension.
            If My.Application.Info.Title <> "" Then
                ApplicationTitle = My.Application.Info.Title
            Else
                ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
            Me.Text = String.Format("About {0}", ApplicationTitle)
            ' Initialize all of the text displayed on the About Box.
            Me.lblApplicationTitle.Parent = Me.PictureBox1
            Me.lblVersion.Parent = Me.PictureBox1
            Me.lblAddress.Parent = Me.PictureBox1
            Me.lblPhone.Parent = Me.PictureBox1
            Me.Linkemail.Parent = Me.PictureBox1
            Me.LinkWeb.Parent = Me.PictureBox1

            Me.lblTicker.Parent = Me.PictureBox1
            Me.pbPictureBox.Parent = Me.PictureBox1

            Dim sBuildDate As String
            Try
                ' The build date is the last-write time of the executable in the application
                ' folder, formatted day/month/year. Any failure to read it shows the "<IDE>"
                ' marker instead.
                sBuildDate = "Build : " & Format(FileDateTime(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".EXE"), "dd/MM/yyyy")
            Catch
                sBuildDate = "Build : <IDE>"
            End Try
            '
            Me.lblApplicationTitle.Text = ApplicationTitle
            Me.lblVersion.Text = String.Format("Version : {0}", My.Application.Info.Version.ToString) + Space(3) + sBuildDate
        Catch ex As Exception
            ' Errors are logged with the handler's name first and then shown to the user.
            WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name & ": " & ex.Message)
            MsgBox(ex.Message, vbCritical, System.Reflection.MethodBase.GetCurrentMethod().Name & " Error")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Try
            System.Diagnostics.Process.Start("www.vendor.example")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        On Error Resume Next
    End Sub


    Private Sub Linkemail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Linkemail.LinkClicked
        Try
            ' The subject line is built from the title. Close follows Start inside the Try, so if
            ' the launch throws, the form stays open.
            System.Diagnostics.Process.Start("mailto:sales@vendor.example?SUBJECT=" & My.Application.Info.Title & " link enquiry")
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub LinkWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkWeb.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example")
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Linkemail_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Linkemail.MouseEnter
        On Error Resume Next
        ' Hover turns the link blue, and MouseLeave sets it back to black.
        Me.Linkemail.LinkColor = Color.Blue
    End Sub

    Private Sub Linkemail_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Linkemail.MouseLeave
        On Error Resume Next
        Me.Linkemail.LinkColor = Color.Black
    End Sub

    Private Sub LinkWeb_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkWeb.MouseEnter
        On Error Resume Next
        Me.LinkWeb.LinkColor = Color.Blue
    End Sub

    Private Sub LinkWeb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkWeb.MouseLeave
        On Error Resume Next
        Me.LinkWeb.LinkColor = Color.Black
    End Sub

    Private Sub AboutBox1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' A visible Continue button marks the Help box, which gets the ticker; the splash at
            ' start gets the progress bar.
            If (Me.cmdContinue.Visible) Then
                '  setup ticker info
                With Me.lblTicker
                    .Text = Me.TickerText
                    .BackColor = Color.SkyBlue
                    .AutoSize = True
                    ' AutoSize is set before Left and Top, so Height reflects the text. The ticker
                    ' starts just past the right edge of PictureBox1, two label heights above the
                    ' address label.
                    .Left = Me.PictureBox1.Width
                    .Top = Me.lblAddress.Top - (.Height * 2)
                    .Visible = True
                End With
                ' start Ticker
                Me.TickerTimer.Interval = 20
                Me.TickerTimer.Start()
            Else
                Me.pbPictureBox.Visible = True
                Me.ProgressTimer.Enabled = True
            End If
            Me.PictureBox1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TickerTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TickerTimer.Tick
        Try
            Me.lblTicker.Left -= 1
            '  once the ticker has scrolled off the left edge, restart it from the right
            If Me.lblTicker.Left + Me.lblTicker.Width < 0 Then
                Me.lblTicker.Left = Me.PictureBox1.Width
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ProgressTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        Try
            Me.ProgressTimer.Enabled = False
            ' Disabling and re-enabling the timer restarts its countdown with the new interval.
            ' The interval is derived from Timer1: for instance, Timer1.Interval 3000 gives
            ' 3000/100 - 5 = 25 ms per step.
            Me.ProgressTimer.Interval = (Me.Timer1.Interval / 100) - 5
            Me.ProgressTimer.Enabled = True
            ' Tag holds the progress count. Val of an empty Tag is 0, so the first tick stores 1.
            ' Refresh repaints straight away, and DoEvents lets other queued messages run.
            Me.pbPictureBox.Tag = Val(Me.pbPictureBox.Tag) + 1
            Me.pbPictureBox.Refresh()
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pbPictureBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPictureBox.Paint
        ' draw the colour based on the progress "value"
        Dim per As Double
        Dim progressX As Integer
        Dim g As Graphics
        Dim backB As SolidBrush
        Try
            ' An empty Tag draws 0%. Other values are clamped to 0 through 100, and going past 100
            ' also disables Timer1.
            If IsNothing(Me.pbPictureBox.Tag) Then
                per = 0
            Else
                per = Double.Parse(Me.pbPictureBox.Tag)
                If per < 0 Then per = 0
                If per > 100 Then
                    per = 100
                    Me.Timer1.Enabled = False
                End If
            End If
        Catch
            ' A Tag that can't be parsed skips drawing for this paint.
            Exit Sub
        End Try
        ' Gives the width of the filled part. For example, a 200-pixel-wide box at 40 gives an
        ' 80-pixel filled bar, and the rest is painted in the box's back colour.
        progressX = Me.pbPictureBox.Width * per / 100
        g = e.Graphics
        ' create a solid brush in the image colour
        backB = New SolidBrush(Me.pbPictureBox.BackColor)

        ' draw the progress rectangle
        g.FillRectangle(Brushes.LightSkyBlue, 0, 0, progressX, Me.pbPictureBox.Height)
        ' draw the background rectangle
        g.FillRectangle(backB, progressX + 1, 0, Me.pbPictureBox.Width, Me.pbPictureBox.Height)
        ' draw the value
        Static sf As New StringFormat
        ' Static keeps one StringFormat for this form instance across paints. Centring both ways
        ' places the percentage in the middle of the box.
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        g.DrawString(per.ToString & "%", Me.pbPictureBox.Font, Brushes.Black, New System.Drawing.RectangleF(0, 0, Me.pbPictureBox.Width, Me.pbPictureBox.Height), sf)

        ' The brush is created on each paint, so it is released here.
        backB.Dispose()
    End Sub
End Class
