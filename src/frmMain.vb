Module mdlVaribles
    Public Hrs As Double
    Public Mins As Double
    Public Secs As Double
    Public Down As Boolean
    Public InstalDate As Date
    Public mTitle As String
    Public myWatch As New System.Diagnostics.Stopwatch
    Public myTime As Date
    Public mySetSecs As Double
    ''' <summary>
    ''' Shared by the count-up and countdown paths and carried over between ticks.
    ''' </summary>
    Public myremain As Double
    Public myCheck As Boolean
End Module

Public Class frmMain
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        diaInfo.Show()
    End Sub

    ''' <summary>
    ''' This also runs when Load disposes the form after the date check, so the settings are still
    ''' saved.
    ''' </summary>
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim strWriter As System.IO.StreamWriter
        Try
            strWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\settings.ini")
        Catch ex As Exception
            'Assume no write permission to Application path.  Switch to
            'the user's application data folder
            strWriter = New System.IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\settings.ini")
        End Try
        ' The reader in frmMain_Load depends on this exact line order. It ignores the key before
        ' "~". Enum GetHashCode gives the enum's integer value, which is read back by implicit
        ' conversion.
        With strWriter
            'Write Font name to line 1
            .WriteLine("Font~" & lblDisp.Font.Name)
            'Write Font size to line 2
            .WriteLine("Size~" & lblDisp.Font.Size.ToString)
            'Write Font style to line 3
            .WriteLine("Style~" & lblDisp.Font.Style.GetHashCode.ToString)
            'Write Unit to line 4
            .WriteLine("Unit~" & lblDisp.Font.Unit.GetHashCode.ToString)
            'Write Character set to line 5
            .WriteLine("gdiChrSet~" & lblDisp.Font.GdiCharSet.GetHashCode.ToString)
            'Write Foreground Color to line 6
            .WriteLine("ForeColor~" & lblDisp.ForeColor.Name)
            'Write Background Color to line 7
            .WriteLine("BackColor~" & lblDisp.BackColor.ToArgb.ToString)
            'Write Timer Title to line 8
            .WriteLine("Title~" & mdlVaribles.mTitle)
            'Write installation date to line 9
            .WriteLine("InstalDate~" & InstalDate)
            'Close stream writer
            .Close()
        End With
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Down = True

        Dim strReader As System.IO.StreamReader = Nothing
        ' Any failure while opening or parsing keeps the designer font and colours. InstalDate
        ' then keeps its default, the earliest Date, which is before Now.
        Try
            Dim Font As String
            Dim ForeColor As Color
            Dim BackColor As Color
            Dim Size As Single
            Dim Style As FontStyle
            Dim GraphicsUnit As GraphicsUnit
            Dim CharSet As Byte
            Dim Argb As Integer

            'Read settings from settings.ini if present. Otherwise, keep defaults
            Try
                strReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\settings.ini")
            Catch exOpen As Exception
                'Fall back to the user's application data folder
                strReader = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\settings.ini")
            End Try
            Dim strLine As String

            'Read font name fromm line 1
            strLine = strReader.ReadLine()
            ' Takes the text after the first "~". If a line has no "~", InStr returns 0 and the
            ' whole line is taken.
            Font = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read font size fromm line 2
            strLine = strReader.ReadLine()
            Size = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read font style fromm line 3
            strLine = strReader.ReadLine()
            Style = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read Unit fromm line 4
            strLine = strReader.ReadLine()
            GraphicsUnit = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read character set fromm line 5
            strLine = strReader.ReadLine()
            CharSet = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read forground color from line 6
            strLine = strReader.ReadLine()
            ForeColor = Color.FromName(Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1))
            ' A colour without a name is saved under its hexadecimal ARGB value.
            If Not ForeColor.IsKnownColor AndAlso Integer.TryParse(ForeColor.Name, Globalization.NumberStyles.HexNumber, Nothing, Argb) Then ForeColor = Color.FromArgb(Argb)

            'Read background color from line 7
            strLine = strReader.ReadLine()
            BackColor = System.Drawing.Color.FromArgb(Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1))

            'Read Title 8
            strLine = strReader.ReadLine()
            mdlVaribles.mTitle = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            'Read Installation Date 9
            strLine = strReader.ReadLine()
            mdlVaribles.InstalDate = Mid(strLine, InStr(strLine, "~", CompareMethod.Text) + 1)

            strReader.Close()

            'Set font props
            lblDisp.Font = New Font(Font, Size, Style, GraphicsUnit, CharSet)
            lblDisp.ForeColor = ForeColor
            lblDisp.BackColor = BackColor
            ' An empty title falls back to the form caption, so the next save writes a title.
            If mdlVaribles.mTitle = "" Then
                mdlVaribles.mTitle = Me.Text
            Else Me.Text = mdlVaribles.mTitle
            End If

        Catch ex As Exception
            'Assume default exists.
            'Close the file if it was opened
            If strReader IsNot Nothing Then strReader.Close()
        End Try
        ' Fits the form around the auto-sized label, with 80 extra pixels of height for the
        ' buttons.
        Me.Width = lblDisp.Width + 35
        Me.Height = lblDisp.Height + 80

        'Compare date on computer with date in settings file.
        'If installation date is less than or equal to computer date,
        'Display disclaimer
        If mdlVaribles.InstalDate <= Now Then diaUpdate.ShowDialog()

        'Expire
        If mdlVaribles.InstalDate <= Now Then Me.Dispose(True)

        Hrs = 0
        Mins = 0
        Secs = 0
        Down = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Down = False Then

            'Display count up timer
            If myWatch.Elapsed.Ticks / TimeSpan.TicksPerSecond >= mySetSecs Then
                Me.btnStart.Text = "Start"
                Me.Timer1.Enabled = False
                Me.btnInfo.Enabled = True
                'If the counter has reached 60, reset it to 0 and update the minutes display
                If Format(Secs, "00") = 60 Then
                    Secs = 0
                    Mins = Mins + 1
                End If

                'If the minutes counter has reached 60, reset it to 0 and update the hours display
                If Mins = 60 Then
                    Mins = 0
                    Hrs = Hrs + 1
                End If

                'Display the hours
                Me.lblDisp.Text = Format(Hrs, "00") & ":" & Format(Mins, "00") & ":" & Format(Secs, "00") & ".00"
                'Reset time 
                myWatch.Stop()
                myWatch.Reset()
                Exit Sub
            Else
                myremain = myWatch.Elapsed.Ticks / TimeSpan.TicksPerSecond ' convert ticks to seconds
                Hrs = myremain / 3600
                ' Anything under 0.01 h (36 s) is set straight to 0 hours, so short times skip the
                ' truncation.
                If Hrs > 0.01 Then
                    ' Fix drops the fraction. For example, 5400 s / 3600 = 1.5 becomes 1, leaving
                    ' 1800 s for the minutes.
                    Hrs = Fix(Hrs)
                Else : Hrs = 0
                End If
                myremain = myremain - (Hrs * 3600)

                Mins = myremain / 60
                ' Same truncation as for the hours. For example, 1830 s / 60 = 30.5 becomes 30,
                ' and Secs is the remaining 30 s.
                Mins = Fix(Mins)
                myremain = myremain - (Mins * 60)
                Secs = myremain
                Me.lblDisp.Text = Format(Hrs, "00") & ":" & Format(Mins, "00") & ":" & Format(Int(Secs * 100) / 100, "00.00")
            End If


        Else
            'Display count down timer
            If Down = True Then
                ' myremain still holds the previous tick's value, so the stop happens on the tick
                ' after the countdown reaches zero.
                If myremain <= 0 Then
                    Me.btnStart.Text = "Start"
                    Timer1.Enabled = False
                    btnInfo.Enabled = True
                    lblDisp.Text = "00:00:00.00"

                    Hrs = 0
                    Mins = 0
                    Secs = 0

                    'Reset time 
                    myWatch.Stop()
                    myWatch.Reset()
                    Exit Sub
                Else
                    ' The remaining time is the set time minus the elapsed seconds.
                    myremain = mySetSecs - (myWatch.Elapsed.Ticks / TimeSpan.TicksPerSecond) ' convert ticks to seconds
                    Hrs = myremain / 3600
                    Hrs = Fix(Hrs)
                    myremain = myremain - (Hrs * 3600)
                    Mins = myremain / 60
                    Mins = Fix(Mins)
                    myremain = myremain - (Mins * 60)
                    Secs = myremain

                    ' A non-positive seconds part leaves the last displayed value on the label.
                    If Secs <= 0 Then
                        Exit Sub
                    Else
                        Me.lblDisp.Text = Format(Hrs, "00") & ":" & Format(Mins, "00") & ":" & Format(Int(Secs * 100) / 100, "00.00")
                    End If

                End If
            End If
        End If

        ' Refitted on every tick because the auto-sized label can change width.
        Me.Width = lblDisp.Width + 35
        Me.Height = lblDisp.Height + 80

    End Sub

    ''' <summary>
    ''' Stopping does not reset myWatch, so Start resumes from the accumulated time.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If Timer1.Enabled = False Then
            Me.btnStart.Text = "Stop"
            Timer1.Enabled = True
            Timer1.Start()
            btnInfo.Enabled = False
            myWatch.Start()

        Else
            Me.btnStart.Text = "Start"
            Timer1.Stop()
            Me.Timer1.Enabled = False
            btnInfo.Enabled = True
            myWatch.Stop()
        End If
    End Sub
End Class
