' Dialog that sets up the timer shown on frmMain. OK copies the hour, minute and second controls
' into the shared values Hrs, Mins and Secs, stores their total in mySetSecs and resets myWatch.
' It then writes the label's starting text according to the direction flag Down. The font, colour
' and title buttons change frmMain at once. Load fills the controls back from the shared values,
' so the dialog reopens with the last settings.
Option Explicit On
Imports System.Windows.Forms

Public Class diaInfo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Hrs = numHrs.Value
        Mins = numMins.Value
        Secs = numSecs.Value

        myWatch.Reset()
        ' Total length in seconds, e.g. 1 h 2 min 3 s gives 3600 + 120 + 3 = 3723.
        mySetSecs = Hrs * 3600 + Mins * 60 + Secs
        ' Counting down starts the display at the set time; counting up starts it at zero.
        If Down = True Then
            frmMain.lblDisp.Text = Format(Hrs, "00") & ":" & _
                Format(Mins, "00") & ":" & Format(Secs, "00.00")
        Else
            frmMain.lblDisp.Text = "00:00:00.00"
        End If
        myremain = 1
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Leaves the shared values and the watch unchanged, but font, colour and title changes already
    ''' made stay applied.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click

        FontDialog1.Font = frmMain.lblDisp.Font
        FontDialog1.Color = frmMain.lblDisp.ForeColor

        ' The result is not checked; because the dialog was preloaded with the label's current
        ' font and colour, a cancel writes those same values back.
        FontDialog1.ShowDialog()

        frmMain.lblDisp.Font = FontDialog1.Font
        frmMain.lblDisp.ForeColor = FontDialog1.Color
        frmMain.Width = frmMain.lblDisp.Width + 35
        frmMain.Height = frmMain.lblDisp.Height + 80

    End Sub

    Private Sub btnBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click

        ColorDialog1.Color = frmMain.lblDisp.BackColor

        ColorDialog1.ShowDialog()

        frmMain.lblDisp.BackColor = ColorDialog1.Color

    End Sub

    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click

        Dim strTitle As String = InputBox("Enter Timer Title")
        ' Cancel, or an empty box, keeps the current title.
        If strTitle <> "" Then
            frmMain.Text = strTitle
            mTitle = frmMain.Text
        End If

    End Sub
    
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        ' The button always offers the opposite direction to the one the label reports.
        Select Case Down
            Case False
                Down = True
                btnDown.Text = "Count Up"
                lblDown.Text = "Counting Down"
            Case True
                Down = False
                btnDown.Text = "Count Down"
                lblDown.Text = "Counting Up"
        End Select

    End Sub

    Private Sub diaInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Down = True Then
            lblDown.Text = "Counting Down"
            btnDown.Text = "Count Up"
        Else
            lblDown.Text = "Counting UP"
            btnDown.Text = "Count Down"
        End If
        ' Values must lie within each control's range (hours 0 to 99, minutes and seconds 0 to 59)
        ' or the assignment throws. Seconds are rounded to whole ones, so 59.5 s or more carries
        ' into the minutes, and 60 minutes into the hours.
        Dim WholeSecs As Long = Mins * 60 + CLng(Format(Secs, "00"))
        ' E.g. Mins 59 and Secs 59.6: the seconds round to 60, so WholeSecs is 3600, giving 0 s, 0
        ' min and one hour added.
        numSecs.Value = WholeSecs Mod 60
        numMins.Value = WholeSecs \ 60 Mod 60
        numHrs.Value = Hrs + WholeSecs \ 3600


    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Only the controls are zeroed; the shared values change only when OK is pressed.
        numHrs.Value = 0
        numMins.Value = 0
        numSecs.Value = 0
    End Sub
End Class
