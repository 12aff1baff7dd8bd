Imports System.IO
Imports System.Reflection

''' <summary>
''' One test for each thing the timer does, through its default forms. Windows Forms state is
''' shared, so these run one at a time (xunit.runner.json).
''' </summary>
Public Class TimerTests
    Implements IDisposable

    ' The count-up and count-down tests run where the decimal separator is a comma; each test ends
    ' in the culture it began with.
    Private ReadOnly culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' xunit builds a new instance for each test and disposes it afterwards, so the culture
    ''' captured when this instance was built is put back even when an assertion fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    Private Sub UseCommaForDecimals()
        ' German formatting uses a comma as the decimal separator, so the "00.00" format in
        ' Timer1_Tick produces text such as "59,99". The literal ".00" and "00:00:00.00" texts
        ' that Tick writes when a run ends stay with a dot.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
    End Sub

    Private ReadOnly Property Main As frmMain
        Get
            ' The My.Forms accessor gives a new frmMain once the previous default instance is
            ' disposed, which Start relies on.
            Return Global.WindowsApplication1.My.MyProject.Forms.frmMain
        End Get
    End Property

    Private ReadOnly Property Info As diaInfo
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms.diaInfo
        End Get
    End Property

    Private ReadOnly Property BesideExe As String
        Get
            Return IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "settings.ini")
        End Get
    End Property

    ' Mono does not click a button whose form is not shown, so frmMain's Click is raised directly.
    Private Sub RaiseClick(ByVal target As Control)
        ' OnClick is protected, so it is called by reflection; it raises Click whether or not the
        ' form is visible.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ' Runs action once the modal dialog that the caller opens next is up.
    Private Sub WhenModalOpens(ByVal action As Action(Of Form))
        ' A Forms timer ticks on the UI thread through the message loop, so it fires while the
        ' caller's ShowDialog is pumping messages.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' Stopping first makes the action run once only.
                               t.Stop()
                               ' The modal dialog is taken to be the most recently opened form.
                               action(Application.OpenForms(Application.OpenForms.Count - 1))
                           End Sub
        t.Start()
    End Sub

    Private Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        ' Each control comes before its own children, giving a depth-first, pre-order walk; a
        ' panel holding a button yields the panel, then the button.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Descendants(c).Prepend(c))
    End Function

    ''' <summary>
    ''' Processing messages lets Timer1 and the dialogs run while waiting. With a condition that is
    ''' always False, this is simply a wait of about the given time.
    ''' </summary>
    Private Function Pump(ByVal until As Func(Of Boolean), ByVal milliseconds As Integer) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do Until until() OrElse watch.ElapsedMilliseconds > milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(2)
        Loop
        ' The condition is checked once more, so a timeout returns False.
        Return until()
    End Function

    ' Sets the direction and a start time of a few seconds through the Information dialog.
    Private Sub SetStartTime(ByVal countDown As Boolean, ByVal seconds As Integer)
        Down = countDown
        RaiseClick(Main.btnInfo)
        Info.numHrs.Value = 0 : Info.numMins.Value = 0 : Info.numSecs.Value = seconds
        ' OK turns the three values into mySetSecs, as InformationSetsTheStartTime checks.
        Info.OK_Button.PerformClick()
    End Sub

    Private Function Shown() As TimeSpan
        ' Reads the "hh:mm:ss" display back as a span, so tests can compare times in seconds.
        Return TimeSpan.Parse(Main.lblDisp.Text)
    End Function

    ' Starts a new main form, as the program does, with the given settings.ini (none for Nothing)
    ' beside the exe or at path, closes the disclaimer with its OK button and returns the caption it
    ' had then and the file saved on close.
    Private Function Start(ByVal settings As String, ByRef caption As String, Optional ByVal path As String = Nothing) As String()
        ' Disposing runs frmMain_Disposed, which writes settings.ini. This must happen before the
        ' file is deleted or written below, or the old form's save would overwrite the test's
        ' file.
        Main.Dispose()
        If path Is Nothing Then path = BesideExe
        ' With no file at either location, Load keeps the designer defaults and InstalDate stays
        ' at the earliest Date, so the disclaimer still appears.
        If settings Is Nothing Then File.Delete(path) Else File.WriteAllText(path, settings)
        Dim disclaimer As Form = Nothing, shownCaption As String = Nothing
        ' The form is held in a local because reading Main after Load disposes it would create
        ' another instance.
        Dim form = Main
        WhenModalOpens(Sub(dialog)
                           disclaimer = dialog
                           shownCaption = form.Text
                           CType(dialog, diaUpdate).OK_Button.PerformClick()
                       End Sub)
        ' Show raises Load, which blocks in the disclaimer's ShowDialog until the timer clicks OK,
        ' then disposes the form and so saves the file before Show returns.
        form.Show()
        Assert.IsType(Of diaUpdate)(disclaimer)
        Assert.True(form.IsDisposed)
        caption = shownCaption
        Return File.ReadAllLines(path)
    End Function

    <Fact>
    Public Sub StartWithoutSettingsShowsDisclaimerExpiresAndSaves()
        ' A literal passed ByRef goes through a temporary, so the caption is discarded. The
        ' expected Size and Style come from the designer font, and Style 1 is FontStyle.Bold.
        Dim lines = Start(Nothing, "")
        Assert.Equal(9, lines.Length)
        Assert.Equal({"Size~75.75", "Style~1"}, lines.Skip(1).Take(2))
        ' ForeColor is saved by name but BackColor as its ARGB integer, matching how Load reads
        ' each back.
        Assert.Equal({"ForeColor~Red", "BackColor~" & Color.Black.ToArgb()}, lines.Skip(5).Take(2))
    End Sub

    <Fact>
    Public Sub SettingsAreAppliedAtStartAndWrittenBack()
        Dim caption As String = Nothing
        ' The 2001 date is before Now, so this form also expires. CStr uses the current culture,
        ' as Load's conversion back to Date does.
        Dim settings = {"Font~DejaVu Serif", "Size~20", "Style~3", "Unit~3", "gdiChrSet~0", "ForeColor~Blue",
                        "BackColor~" & Color.Yellow.ToArgb(), "Title~Tea Timer", "InstalDate~" & CStr(#1/1/2001#)}
        ' The round trip checks that every line is saved back exactly as it was read.
        Assert.Equal(settings, Start(String.Join(vbCrLf, settings), caption))
        Assert.Equal("Tea Timer", caption)

        settings(7) = "Title~"
        Dim lines = Start(String.Join(vbCrLf, settings), caption)
        ' An empty title makes Load use the form caption, which the Disposed handler then saves.
        Assert.Equal("Title~" & caption, lines(7))
        Assert.NotEqual("", caption)

        ' Where settings.ini beside the exe can't be written (a folder takes its name), the settings
        ' are read from and saved in the user's application data folder.
        Dim userFile = IO.Path.Combine(FileIO.SpecialDirectories.CurrentUserApplicationData, "settings.ini")
        ' A folder with the file's name makes opening the file as a stream fail, which sends both
        ' Load and the Disposed handler to the application data folder.
        File.Delete(BesideExe) : Directory.CreateDirectory(BesideExe)
        Try
            settings(7) = "Title~Tea Timer"
            Assert.Equal(settings, Start(String.Join(vbCrLf, settings), caption, userFile))
            Assert.Equal("Tea Timer", caption)
        Finally
            Directory.Delete(BesideExe) : File.Delete(userFile)
        End Try
    End Sub

    <Fact>
    Public Sub InformationSetsTheStartTime()
        Down = True : Hrs = 0 : Mins = 5 : Secs = 7
        RaiseClick(Main.btnInfo)
        Assert.Equal({"Counting Down", "0", "5", "7"}, {Info.lblDown.Text, CStr(Info.numHrs.Value), CStr(Info.numMins.Value), CStr(Info.numSecs.Value)})

        Info.btnClear.PerformClick()
        Assert.Equal({0D, 0D, 0D}, {Info.numHrs.Value, Info.numMins.Value, Info.numSecs.Value})

        Dim before = Main.lblDisp.Text
        Info.numHrs.Value = 1
        Info.Cancel_Button.PerformClick()
        Assert.False(Info.Visible)
        Assert.Equal(0, Hrs)
        Assert.Equal(before, Main.lblDisp.Text)

        ' Seconds are shown rounded, so 1 min 59.6 s shows as 0:2:0.
        Mins = 1 : Secs = 59.6
        RaiseClick(Main.btnInfo)
        Assert.Equal({0D, 2D, 0D}, {Info.numHrs.Value, Info.numMins.Value, Info.numSecs.Value})
        Info.numHrs.Value = 1 : Info.numMins.Value = 2 : Info.numSecs.Value = 3
        Info.OK_Button.PerformClick()
        ' 1 h, 2 min and 3 s give 3600 + 120 + 3 = 3723 seconds.
        Assert.Equal(3723, mySetSecs)
        Assert.Equal("01:02:03.00", Main.lblDisp.Text)

        Down = False
        RaiseClick(Main.btnInfo)
        Assert.Equal("Count Down", Info.btnDown.Text)
        Info.OK_Button.PerformClick()
        Assert.Equal("00:00:00.00", Main.lblDisp.Text)
    End Sub

    <Fact>
    Public Sub CountUpAndCountDownSwitchTheDirection()
        Down = True
        RaiseClick(Main.btnInfo)
        Info.btnDown.PerformClick()
        Assert.Equal({"False", "Count Down", "Counting Up"}, {CStr(Down), Info.btnDown.Text, Info.lblDown.Text})
        Info.btnDown.PerformClick()
        Assert.Equal({"True", "Count Up", "Counting Down"}, {CStr(Down), Info.btnDown.Text, Info.lblDown.Text})
        Info.Cancel_Button.PerformClick()
    End Sub

    <Fact>
    Public Sub FontColourAndTitleGoToTheMainForm()
        RaiseClick(Main.btnInfo)
        WhenModalOpens(Sub(dialog)
                           ' The lists are picked by which one holds the wanted text, not by their
                           ' order.
                           Dim lists = dialog.Controls.OfType(Of ListBox)().ToArray()
                           For Each pick In {"20", "Bold Italic", "DejaVu Serif"}
                               Dim list = lists.First(Function(l) l.FindStringExact(pick) >= 0)
                               list.SelectedIndex = list.FindStringExact(pick)
                           Next
                           ' The last combo box in the walk is taken as the colour list.
                           Dim colours = Descendants(dialog).OfType(Of ComboBox)().Last()
                           colours.SelectedIndex = colours.FindStringExact("Blue")
                           dialog.AcceptButton.PerformClick()
                       End Sub)
        Info.btnFont.PerformClick()
        Dim font = Main.lblDisp.Font
        Assert.Equal({"DejaVu Serif", "20", "Bold, Italic", "Blue"}, {font.Name, CStr(font.Size), font.Style.ToString(), Main.lblDisp.ForeColor.Name})
        ' Same width formula as in Load and Timer1_Tick.
        Assert.Equal(Main.lblDisp.Width + 35, Main.Width)

        WhenModalOpens(Sub(dialog)
                           Dim control = Descendants(dialog).First(Function(c) c.GetType().Name = "SmallColorControl" AndAlso
                               CType(c.GetType().GetProperty("InternalColor").GetValue(c), Color).ToArgb() = Color.Yellow.ToArgb())
                           RaiseClick(control)
                           dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                       End Sub)
        Info.btnBackColor.PerformClick()
        Assert.Equal(Color.Yellow.ToArgb(), Main.lblDisp.BackColor.ToArgb())

        WhenModalOpens(Sub(dialog)
                           dialog.Controls.OfType(Of TextBox)().Single().Text = "Tea Timer"
                           dialog.AcceptButton.PerformClick()
                       End Sub)
        Info.btnTitle.PerformClick()
        Assert.Equal({"Tea Timer", "Tea Timer"}, {Main.Text, mTitle})
        Info.Cancel_Button.PerformClick()
    End Sub

    <Fact>
    Public Sub CountDownPausesResumesAndStopsAtZero()
        UseCommaForDecimals()
        SetStartTime(True, 3)

        RaiseClick(Main.btnStart)
        Assert.Equal({"Stop", "False"}, {Main.btnStart.Text, CStr(Main.btnInfo.Enabled)})
        ' After 0.5 s of a 3 s countdown, the range allows for the timer's tick spacing.
        Pump(Function() False, 500)
        RaiseClick(Main.btnStart)
        Dim paused = Shown()
        Assert.InRange(paused.TotalSeconds, 2.0, 2.8)
        Assert.Equal({"Start", "True"}, {Main.btnStart.Text, CStr(Main.btnInfo.Enabled)})

        Pump(Function() False, 1000)
        ' Stopping halts myWatch, so the display does not move while paused.
        Assert.Equal(paused, Shown())
        RaiseClick(Main.btnStart)
        Pump(Function() False, 300)
        ' The watch was not reset, so after 0.3 s more the display is about 0.3 s lower.
        Assert.InRange(paused.TotalSeconds - Shown().TotalSeconds, 0.1, 0.6)

        Assert.True(Pump(Function() Main.btnStart.Text = "Start", 5000))
        Assert.Equal({"00:00:00.00", "True"}, {Main.lblDisp.Text, CStr(Main.btnInfo.Enabled)})

        ' Hundredths are cut, not rounded, so 119.997 s left never shows as 1 min 60 s; the watch
        ' stands still here.
        SetStartTime(True, 0)
        ' With the watch at zero, 119.997 / 3600 truncates to 0 h, 119.997 / 60 truncates to 1
        ' min, and 59.997 s becomes Int(5999.7) / 100 = 59.99.
        mySetSecs = 119.997
        Main.Timer1.Enabled = True
        Pump(Function() Main.lblDisp.Text <> "00:00:00,00", 1000)
        Main.Timer1.Enabled = False
        Assert.Equal("00:01:59,99", Main.lblDisp.Text)
    End Sub

    <Fact>
    Public Sub CountUpStopsAtTheSetTime()
        UseCommaForDecimals()
        SetStartTime(False, 1)
        Assert.Equal("00:00:00.00", Main.lblDisp.Text)

        RaiseClick(Main.btnStart)
        Pump(Function() False, 400)
        ' About 0.4 s into a 1 s count-up, allowing for tick timing.
        Assert.InRange(Shown().TotalSeconds, 0.2, 0.9)
        Assert.True(Pump(Function() Main.btnStart.Text = "Start", 3000))
        ' When the set time is reached, the count-up branch writes the seconds followed by a
        ' literal ".00", so the dot appears even in German formatting.
        Assert.Equal("00:00:01.00", Main.lblDisp.Text)
    End Sub
End Class
