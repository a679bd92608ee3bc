' Drives frmMain as the program does: the default instance that My.MyApplication makes its main
' form, its controls' clicks, and its own timers' ticks, pumped on the test's thread under the
' stand-in desktop. The user's settings are kept in a folder of the tests' own.
Public Class FrmMainTests
    Implements IDisposable

    ''' <summary>
    ''' Every test writes its log and settings under this one temp folder, which the shared
    ''' constructor wipes and recreates once per run.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "IconLight.Tests")
    Private Shared ReadOnly LogFile As String = Path.Combine(Folder, "app.log")
    Private form As frmMain

    ''' <summary>
    ''' Runs once, before any instance constructor, so XDG_DATA_HOME already points into the fresh
    ''' folder when the first My.Settings.Save happens.
    ''' </summary>
    Shared Sub New()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
    End Sub

    ''' <summary>
    ''' Runs before each test, because xUnit makes a new instance per test. It empties the log and
    ''' saves known settings: enabled, this log file, an interval of 1.
    ''' </summary>
    Public Sub New()
        WriteLog("")
        My.Settings.IconLightStatus = True
        My.Settings.TargetFile = LogFile
        My.Settings.MonitoringInterval = 1
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Closing the form after each test disposes it, so the next My.Forms.frmMain call yields a new
    ''' default instance rather than the one this test changed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not form.IsDisposed Then form.Close()
    End Sub

    Private Function Start() As frmMain
        ' The default instance is the one the program makes its main form, so the test drives the
        ' same object the program shows.
        form = My.Forms.frmMain
        form.Show()
        Return form
    End Function

    Private Shared Sub WriteLog(text As String)
        ' The log is written in Shift_JIS, so the form must read the colour words in that encoding
        ' to count them.
        File.WriteAllText(LogFile, text, System.Text.Encoding.GetEncoding("Shift_JIS"))
    End Sub

    ' Pumps the messages, so that the form's timers tick, until the condition holds or 5 s pass.
    Private Shared Function Until(condition As Func(Of Boolean)) As Boolean
        Dim limit = Date.Now.AddSeconds(5)
        Do Until condition() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' The condition is checked once more after the loop, so a result that turns true at the
        ' deadline still counts.
        Return condition()
    End Function

    ' Runs the action, which shows a modal dialog, closes that dialog, or accepts it, and returns
    ' its title.
    Private Shared Function CloseDialog(action As Action, Optional accept As Boolean = False) As String
        Dim title As String = Nothing
        ' The timer ticks on this thread while action is blocked in the dialog's modal loop. That
        ' is why a Windows Forms Timer is used here and not a thread.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms
                                            If open.Modal Then
                                                title = open.Text
                                                ' Accepting clicks the dialog's AcceptButton, which
                                                ' for the file dialog confirms FileName. Otherwise
                                                ' Close cancels it. A title left Nothing means no
                                                ' modal form showed within the action.
                                                If accept Then open.AcceptButton.PerformClick() Else open.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return title
    End Function

    Private Shared Function Colour(icon As Object) As Color
        Using bitmap = CType(icon, Icon).ToBitmap()
            ' Only the pixel at (8, 8) is compared, so two icon objects of the same colour match
            ' even though they are different instances.
            Return bitmap.GetPixel(8, 8)
        End Using
    End Function

    ' Whether the window is on the screen, as the X server says: under Mono, Visible stays False
    ' when a minimized, hidden form is shown again and then restored.
    Private Shared Function OnScreen(f As Form) As Boolean
        Dim info As New ProcessStartInfo("xwininfo", "-id " & f.Handle.ToInt64()) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' xwininfo prints the map state of the window's X id. IsViewable appears only while the
        ' window is actually mapped.
        Return Process.Start(info).StandardOutput.ReadToEnd().Contains("IsViewable")
    End Function

    <Fact>
    Public Sub StartRestoresTheSavedSettings()
        My.Settings.IconLightStatus = False
        My.Settings.MonitoringInterval = 7
        My.Settings.Save()
        ' Saving and then reloading makes the form read these values back from disk, as a fresh
        ' start of the program would.
        My.Settings.Reload()
        Dim f = Start()
        Assert.Equal("アイコンライト", f.Text)
        Assert.True(f.rbtIconLightDisable.Checked)
        Assert.Equal(LogFile, f.txtTargetFile.Text)
        Assert.Equal(7D, f.nudMonitoringInterval.Value)
        Assert.Equal("秒", f.cbxTime.Text)
        Assert.Same(f.Icon, f.NotifyIcon1.Icon)
    End Sub

    <Fact>
    Public Sub SelectPutsTheChosenFileIntoTargetFile()
        Dim f = Start()
        f.txtTargetFile.Text = ""
        f.ofdSelectFile.FileName = LogFile
        ' Accepting returns the preset FileName into the text box. The second, cancelled run must
        ' leave the typed text alone.
        Assert.NotNull(CloseDialog(AddressOf f.Button1.PerformClick, accept:=True))
        Assert.Equal(LogFile, f.txtTargetFile.Text)
        f.txtTargetFile.Text = "typed.log"
        Assert.NotNull(CloseDialog(AddressOf f.Button1.PerformClick))
        Assert.Equal("typed.log", f.txtTargetFile.Text)
    End Sub

    ''' <summary>
    ''' The cases show the unit multipliers. Two seconds gives 2 × 1000 = 2000 ms, two minutes gives
    ''' 2 × 60000 = 120000 ms, and two hours gives 2 × 3600000 = 7200000 ms.
    ''' </summary>
    <Theory>
    <InlineData(0, 2000)>
    <InlineData(1, 120000)>
    <InlineData(2, 7200000)>
    Public Sub SaveStoresTheSettingsHidesTheWindowAndStartsBothTimers(unit As Integer, interval As Integer)
        Dim other = Path.Combine(Folder, "other.log")
        File.WriteAllText(other, "")
        Dim f = Start()
        f.txtTargetFile.Text = other
        f.nudMonitoringInterval.Value = 2
        f.cbxTime.SelectedIndex = unit
        f.btnSave.PerformClick()
        ' Hiding happens through the form's own messages, so the test pumps until Visible turns
        ' False instead of asserting at once.
        Assert.True(Until(Function() Not f.Visible))
        Assert.True(f.TimerMonitoringInterval.Enabled)
        Assert.Equal(interval, f.TimerMonitoringInterval.Interval)
        Assert.True(f.TimerIconLightBlink.Enabled)
        Assert.Equal(1000, f.TimerIconLightBlink.Interval)
        My.Settings.Reload()
        Assert.Equal(other, My.Settings.TargetFile)
        Assert.Equal(2D, My.Settings.MonitoringInterval)
    End Sub

    <Fact>
    Public Sub MonitoringRunsWhenTheIntervalWasSavedAsZero()
        WriteLog("赤")
        My.Settings.MonitoringInterval = 0
        My.Settings.Save()
        My.Settings.Reload()
        Dim f = Start()
        f.nudMonitoringInterval.DownButton()
        f.btnSave.PerformClick()
        ' A Windows Forms Timer rejects an Interval of 0, so a saved 0 has to come out as 1000 ms.
        ' The red count proves monitoring still ticks.
        Assert.Equal(1000, f.TimerMonitoringInterval.Interval)
        Assert.True(Until(Function() f.tsmiRed.Text = "赤: ( 1 )"))
    End Sub

    <Fact>
    Public Sub SaveWithAnEmptyTargetFileAsksForOneAndSavesNothing()
        Dim f = Start()
        f.txtTargetFile.Text = ""
        f.nudMonitoringInterval.Value = 5
        ' The dialog's title identifies the prompt. Afterwards the form stays up, the timer stays
        ' off, and the saved settings keep the constructor's values.
        Assert.Equal("確認", CloseDialog(AddressOf f.btnSave.PerformClick))
        Assert.True(f.Visible)
        Assert.False(f.TimerMonitoringInterval.Enabled)
        My.Settings.Reload()
        Assert.Equal(LogFile, My.Settings.TargetFile)
        Assert.Equal(1D, My.Settings.MonitoringInterval)
    End Sub

    <Fact>
    Public Sub SaveWithDisableStopsBothTimers()
        Dim f = Start()
        ' The first save starts both timers and hides the window. tsmiSettings shows it again, so
        ' the disable path is tested while the timers are running.
        f.btnSave.PerformClick()
        f.tsmiSettings.PerformClick()
        f.rbtIconLightDisable.PerformClick()
        f.btnSave.PerformClick()
        Assert.False(f.TimerMonitoringInterval.Enabled)
        Assert.False(f.TimerIconLightBlink.Enabled)
        My.Settings.Reload()
        Assert.False(My.Settings.IconLightStatus)
    End Sub

    <Fact>
    Public Sub DisableGreysOutTheSettingsGroup()
        Dim f = Start()
        f.rbtIconLightDisable.PerformClick()
        Assert.False(f.gbxSettings.Enabled)
        f.rbtIconLightEnable.PerformClick()
        Assert.True(f.gbxSettings.Enabled)
    End Sub

    <Fact>
    Public Sub MonitoringCountsEachColourWordAndReadsTheFileAgain()
        WriteLog("赤 黄 黄 紫 紫 紫 青 緑 黒 黒")
        Dim f = Start()
        f.btnSave.PerformClick()
        Assert.True(Until(Function() f.tsmiRed.Text = "赤: ( 1 )"))
        ' Each word is counted separately. For example, three 紫 give "紫: ( 3 )".
        Assert.Equal({"黄: ( 2 )", "紫: ( 3 )", "青: ( 1 )", "緑: ( 1 )", "黒: ( 2 )"},
                     {f.tsmiYellow.Text, f.tsmiPurple.Text, f.tsmiBlue.Text, f.tsmiGreen.Text, f.tsmiBlack.Text})
        ' Rewriting the file to two 緑 makes red fall to 0. This shows each tick recounts the whole
        ' file rather than adding to earlier counts.
        WriteLog("緑 緑")
        Assert.True(Until(Function() f.tsmiGreen.Text = "緑: ( 2 )"))
        Assert.Equal("赤: ( 0 )", f.tsmiRed.Text)
    End Sub

    <Theory>
    <InlineData("黄 黄 黄 赤", "red")>
    <InlineData("黒 緑 青 紫 黄", "yellow")>
    <InlineData("黒 緑 青 紫", "purple")>
    <InlineData("黒 緑 青", "blue")>
    <InlineData("黒 緑", "green")>
    <InlineData("黒", "black")>
    Public Sub IconLightBlinksTheFirstColourPresent(text As String, colourName As String)
        WriteLog(text)
        Dim f = Start()
        f.btnSave.PerformClick()
        Dim offColour = Colour(My.Resources.ResourceManager.GetObject("patlite_" & colourName & "_off_1616"))
        Dim onColour = Colour(My.Resources.ResourceManager.GetObject("patlite_" & colourName & "_on_1616"))
        ' Waiting for off, then on, then off proves the 1000 ms blink timer keeps swapping the two
        ' images, not just setting one.
        Assert.True(Until(Function() Colour(f.NotifyIcon1.Icon) = offColour))
        Assert.True(Until(Function() Colour(f.NotifyIcon1.Icon) = onColour))
        Assert.True(Until(Function() Colour(f.NotifyIcon1.Icon) = offColour))
    End Sub

    <Fact>
    Public Sub IconLightShowsTheFormsIconWhenNoColourWordIsLeft()
        WriteLog("赤")
        Dim f = Start()
        f.btnSave.PerformClick()
        ' Icon identity is compared by reference. The form's own icon comes back once no colour
        ' word is left, as with "INFO".
        Assert.True(Until(Function() f.NotifyIcon1.Icon IsNot f.Icon))
        WriteLog("INFO")
        Assert.True(Until(Function() f.NotifyIcon1.Icon Is f.Icon))
    End Sub

    <Fact>
    Public Sub LogClearEmptiesTheFileSoTheCountsAreZeroAndTheFormsIconShows()
        WriteLog("赤")
        Dim f = Start()
        f.btnSave.PerformClick()
        Assert.True(Until(Function() f.NotifyIcon1.Icon IsNot f.Icon))
        f.tsmiLogClear.PerformClick()
        ' The file is emptied at once by the click. The counts and icon follow on the next
        ' monitoring tick.
        Assert.Equal(0, New FileInfo(LogFile).Length)
        Assert.True(Until(Function() f.tsmiRed.Text = "赤: ( 0 )" AndAlso f.NotifyIcon1.Icon Is f.Icon))
    End Sub

    <Fact>
    Public Sub SettingsShowsTheWindowAgain()
        Dim f = Start()
        f.btnSave.PerformClick()
        Assert.True(Until(Function() Not f.Visible))
        ' Visible alone cannot show the window coming back under Mono, so the X server's view is
        ' checked both ways.
        Assert.True(Until(Function() Not OnScreen(f)))
        f.tsmiSettings.PerformClick()
        Assert.True(Until(Function() OnScreen(f) AndAlso f.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub LogCheckOpensTheTargetFileInNotepad()
        ' A notepad.exe of the test's own, first on PATH, copies the file that it is given.
        Dim bin = Directory.CreateDirectory(Path.Combine(Folder, "bin")).FullName
        ' The script copies its first argument to a ".opened" file, so that file's existence
        ' proves the target path was passed.
        File.WriteAllText(Path.Combine(bin, "notepad.exe"), "#!/bin/sh" & vbLf & "cp ""$1"" ""$1.opened""" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "notepad.exe")).WaitForExit()
        ' Prepending the folder makes a PATH lookup for notepad.exe find this script before any
        ' other.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        WriteLog("赤")
        Dim f = Start()
        f.tsmiLogCheck.PerformClick()
        Assert.True(Until(Function() File.Exists(LogFile & ".opened")))
    End Sub

    <Fact>
    Public Sub EndHidesTheTrayIconAndClosesTheForm()
        Dim f = Start()
        f.tsmiEnd.PerformClick()
        ' Both the tray icon being hidden and the form being disposed are checked right after the
        ' click, with no pumping.
        Assert.False(f.NotifyIcon1.Visible)
        Assert.True(f.IsDisposed)
    End Sub
End Class
