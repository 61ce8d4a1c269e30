Imports System.Reflection
Imports olctl

''' <summary>
''' Drives olctl as the program joins it: frmMain shown so that its Load runs, its controls' and
''' timers' events raised, olctl.exe started as a process, fldigi real.
''' </summary>
Public Class OlctlTests
    Implements IClassFixture(Of FldigiServer), IDisposable

    ''' <summary>
    ''' One fldigi serves every test of this class: xUnit builds a new OlctlTests for each test but
    ''' passes the same fixture, so a test that stops fldigi must start it again.
    ''' </summary>
    Private ReadOnly Fldigi As FldigiServer
    ''' <summary>
    ''' Every form a test opened; Dispose closes them after that test.
    ''' </summary>
    Private ReadOnly Shown As New List(Of frmMain)
    Private Shared ReadOnly WheelUp As New MouseEventArgs(MouseButtons.None, 0, 5, 5, 120)
    Private Shared ReadOnly WheelDown As New MouseEventArgs(MouseButtons.None, 0, 5, 5, -120)
    Private Shared ReadOnly RightClick As New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)

    Public Sub New(ByVal fldigi As FldigiServer)
        Me.Fldigi = fldigi
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As frmMain In Shown
            form.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' A main window as the program opens it; without olctl.ini it starts on 40 m, 8-250:
    ''' dial 7071500 Hz, offset 1500 Hz.
    ''' </summary>
    Private Function ShowMainForm() As frmMain
        Dim form As New frmMain
        form.Show()
        Shown.Add(form)
        Return form
    End Function

    ''' <summary>
    ''' Raises an event the way the control or timer itself does, through its protected On... method.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs)
        ' The On... methods are protected, so they are found with NonPublic and invoked by
        ' reflection, which runs the form's handlers as real input would.
        target.GetType.GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Private Shared Function Displays(ByVal form As frmMain) As String()
        Return {form.lblFreq.Text, form.lblOffset.Text, form.lblCentre.Text}
    End Function

    Private Shared Function StartOlctl(ByVal folder As String) As Process
        ' The path is quoted so a folder with spaces stays one argument, and mono is started
        ' directly, without the shell.
        Return Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "olctl.exe") & """") With {.UseShellExecute = False})
    End Function

    ''' <summary>
    ''' Kills a copy of olctl that is still running, so that none outlives its test.
    ''' </summary>
    Private Shared Sub EndProcess(ByVal olctl As Process)
        If olctl Is Nothing OrElse olctl.HasExited Then Return
        olctl.Kill()
        olctl.WaitForExit()
    End Sub

    ''' <summary>
    ''' The id of a visible window whose name fits the pattern, waiting up to 20 s; "" when none shows.
    ''' </summary>
    Private Shared Function WaitForWindow(ByVal namePattern As String) As String
        ' 100 tries 200 ms apart make the 20 s; xdotool prints one window id per line, and the
        ' first is taken.
        For i As Integer = 1 To 100
            ' The name is matched as a regular expression, hence the ^ and $ anchors that callers
            ' use.
            Dim found As String = Xdotool("search --onlyvisible --name """ & namePattern & """")
            If found <> "" Then Return found.Split(ChrW(10))(0)
            Threading.Thread.Sleep(200)
        Next
        Return ""
    End Function

    Private Shared Function Xdotool(ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' All output is read before WaitForExit, so a full output pipe cannot keep xdotool
            ' from exiting.
            Dim output As String = p.StandardOutput.ReadToEnd.Trim
            p.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindowAndASecondCopyEndsItself()
        ' Both copies run the same exe, so they share its product name and so the lock file in the
        ' temp folder.
        Dim first As Process = StartOlctl(AppDomain.CurrentDomain.BaseDirectory)
        Dim second As Process = Nothing
        Try
            Assert.NotEqual("", WaitForWindow("^Olivia Frequency Controller"))
            second = StartOlctl(AppDomain.CurrentDomain.BaseDirectory)
            ' A window named exactly olctl is the second copy's notice, whose countdown must end
            ' that copy within 15 s while the first copy keeps running.
            Assert.NotEqual("", WaitForWindow("^olctl$"))
            Assert.True(second.WaitForExit(15000))
            Assert.False(first.HasExited)
        Finally
            EndProcess(first)
            EndProcess(second)
        End Try
    End Sub

    <Fact>
    Public Sub BandPlanFillsTheBandComboAndTheTable()
        Dim form As frmMain = ShowMainForm()
        ' Ten bands, 160 m to 10 m. BandTable(1) is 80 m, with a dial frequency, offset and mode
        ' for each entry; its offsets are held as Single.
        Assert.Equal({"160", "80", "60", "40", "30", "20", "17", "15", "12", "10"}, form.cboBand.Items.Cast(Of String))
        Assert.Equal({3581000.0, 3575000.0, 3618500.0}, form.BandTable(1).Freq)
        Assert.Equal({1500.0F, 1500.0F, 1500.0F}, form.BandTable(1).Offset)
        Assert.Equal({"8-250", "16-500", "32-1K"}, form.BandTable(1).Mode)
    End Sub

    <Fact>
    Public Sub WithoutTheBandPlanTheFatalMessageEndsTheProgram()
        ' Only the dlls and olctl.exe are copied, so no band plan lies beside the exe; True
        ' overwrites the copies left by an earlier run.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, "olctl-tests-no-bandplan")
        IO.Directory.CreateDirectory(folder)
        For Each file As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll").Concat({IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "olctl.exe")})
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)), True)
        Next
        Dim olctl As Process = StartOlctl(folder)
        Try
            Dim box As String = WaitForWindow("^olctl$")
            Assert.NotEqual("", box)
            ' The box is focused first because xdotool key types into whichever window has focus;
            ' dismissing the box must end the process within 10 s.
            Xdotool("windowfocus --sync " & box)
            Xdotool("key Return")
            Assert.True(olctl.WaitForExit(10000))
        Finally
            EndProcess(olctl)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSavedOnCloseComeBackAtTheNextStartAndDefaultsWithoutThem()
        ' This form only gives the settings path. With the file deleted, the next form opens on
        ' the defaults: 100,100, band index 3 (40 m), mode 0 and offset 1500.
        Dim configFile As String = ShowMainForm().ConfigFile
        IO.File.Delete(configFile)
        Try
            Dim form As frmMain = ShowMainForm()
            Assert.Equal({100, 100, 3, 0, 1500}, {form.Left, form.Top, form.cboBand.SelectedIndex, form.cboMode.SelectedIndex, form.FreqControl.OffsetFrequency})

            ' Index 5 is 20 m and mode 1 is its 16-500; the button gives 1500 + 50 = 1550.
            form.cboBand.SelectedIndex = 5
            form.cboMode.SelectedIndex = 1
            form.btnOffsetUp50.PerformClick()
            form.Left = 222
            form.Top = 111
            ' SaveSettings is private, so it is called by reflection, with the path the next form
            ' loads from.
            form.GetType.GetMethod("SaveSettings", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {configFile})

            Dim again As frmMain = ShowMainForm()
            Assert.Equal({222, 111, 5, 1, 1550}, {again.Left, again.Top, again.cboBand.SelectedIndex, again.cboMode.SelectedIndex, again.FreqControl.OffsetFrequency})
        Finally
            ' Deleted again so that later forms open on the defaults ShowMainForm describes.
            IO.File.Delete(configFile)
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingBandAndModeSetsDialOffsetAndModeInFldigi()
        Dim form As frmMain = ShowMainForm()
        form.cboBand.SelectedIndex = 5
        Assert.Equal({"8-250", "16-500", "8-500"}, form.cboMode.Items.Cast(Of String))
        ' The first 20 m entry: dial 14072500 Hz and offset 1500 Hz give an RF out of 14074000 Hz,
        ' shown in kHz.
        Assert.Equal({"14072.500", "1500", "14074.000"}, Displays(form))

        form.cboMode.SelectedIndex = 2
        ' 8-500 brings its own dial and offset, 14106000 + 2000 = 14108000 Hz; fldigi gets the
        ' mode as OLIVIA-8/500 and keeps the carrier at 2000.
        Assert.Equal({"14106.000", "2000", "14108.000"}, Displays(form))
        Assert.Contains("<double>14106000.0", Fldigi.Rpc("main.get_frequency"))
        Assert.Contains("<value>OLIVIA-8/500</value>", Fldigi.Rpc("modem.get_name"))
        Assert.Contains("<i4>2000</i4>", Fldigi.Rpc("modem.get_carrier"))
    End Sub

    <Fact>
    Public Sub DialButtonWheelAndRightClickMoveFldigisDial()
        Dim form As frmMain = ShowMainForm()
        form.btnUp500.PerformClick()
        ' Ctrl goes down as Windows Forms reports it, ControlKey with the Control modifier, and
        ' comes up without the modifier, so only the first notch is taken with Ctrl held.
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Raise(form.lblFreq, "OnMouseWheel", WheelUp)
        Raise(form, "OnKeyUp", New KeyEventArgs(Keys.ControlKey))
        Raise(form.lblFreq, "OnMouseWheel", WheelUp)
        ' 7071500 + 500 from the button + 11 from the two notches = 7072011 Hz; RF out adds the
        ' 1500 offset.
        Assert.Equal({"7072.011", "1500", "7073.511"}, Displays(form))
        Assert.Contains("<double>7072011.0", Fldigi.Rpc("main.get_frequency"))

        Raise(form.lblFreq, "OnMouseClick", RightClick)
        ' Right-click puts the dial back on the band entry's 7071500.
        Assert.Equal("7071.500", form.lblFreq.Text)
    End Sub

    <Fact>
    Public Sub OffsetButtonWheelAndRightClickMoveFldigisCarrier()
        Dim form As frmMain = ShowMainForm()
        form.btnOffsetUp50.PerformClick()
        ' With Shift held, one notch down moves the offset by 100 Hz: 1500 + 50 - 100 = 1450, so
        ' RF out is 7071500 + 1450 = 7072950.
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.ShiftKey Or Keys.Shift))
        Raise(form.lblOffset, "OnMouseWheel", WheelDown)
        Assert.Equal({"7071.500", "1450", "7072.950"}, Displays(form))
        Assert.Contains("<i4>1450</i4>", Fldigi.Rpc("modem.get_carrier"))

        Raise(form.lblOffset, "OnMouseClick", RightClick)
        Assert.Equal("1500", form.lblOffset.Text)
    End Sub

    <Fact>
    Public Sub RFOutWheelMovesTheDialAndRightClickRestoresDialAndOffset()
        Dim form As frmMain = ShowMainForm()
        form.btnOffsetUp50.PerformClick()
        Raise(form.lblCentre, "OnMouseWheel", WheelUp)
        ' A notch on RF out moves the dial by 1 Hz and keeps the 1550 offset: 7071501 + 1550 =
        ' 7073051.
        Assert.Equal({"7071.501", "1550", "7073.051"}, Displays(form))
        Assert.Contains("<double>7071501.0", Fldigi.Rpc("main.get_frequency"))

        Raise(form.lblCentre, "OnMouseClick", RightClick)
        ' Right-click on RF out restores both dial and offset, giving 7071500 + 1500 = 7073000.
        Assert.Equal({"7071.500", "1500", "7073.000"}, Displays(form))
    End Sub

    <Fact>
    Public Sub LinkFollowsFldigiAndTheLampGoesOffWhenFldigiIsGone()
        Dim form As frmMain = ShowMainForm()
        Raise(form.Timer2, "OnTick", EventArgs.Empty)
        Assert.Equal(Color.LimeGreen, form.lblConnectStatus.BackColor)

        Fldigi.Rpc("main.set_frequency", "<param><value><double>7090000</double></value></param>")
        Fldigi.Rpc("modem.set_carrier", "<param><value><i4>1234</i4></value></param>")
        ' Changes made in fldigi itself come back on a Timer1 tick: 7090000 + 1234 = 7091234 Hz.
        Raise(form.Timer1, "OnTick", EventArgs.Empty)
        Assert.Equal({"7090.000", "1234", "7091.234"}, Displays(form))

        Fldigi.Stop()
        Try
            ' With fldigi gone, the labels still move to 7090000 + 1000 = 7091000, and the next
            ' Timer2 tick turns the lamp to the form's own colour.
            form.btnUp1K.PerformClick()
            Raise(form.Timer2, "OnTick", EventArgs.Empty)
            Assert.Equal(form.BackColor, form.lblConnectStatus.BackColor)
            Assert.Equal("7091.000", form.lblFreq.Text)
        Finally
            ' Restarted even when an assertion fails, since the tests that follow use the same
            ' fldigi.
            Fldigi.Start()
        End Try
    End Sub

    <Fact>
    Public Sub HelpLinkOpensTheHelpWindow()
        Raise(ShowMainForm().lblHelp, "OnClick", EventArgs.Empty)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmHelp AndAlso f.Visible)
    End Sub

    <Fact>
    Public Sub WebAddressShowsAsPlainTextOnLinux()
        Dim form As frmMain = ShowMainForm()
        Assert.True(form.lblMyURL.Visible)
        Assert.False(form.lblMyURL.Font.Underline)
    End Sub

End Class
