''' <summary>
''' Watches a text file and turns the colour characters it contains into a blinking tray icon.
''' Saving the settings stores them in My.Settings and starts two timers. The monitoring timer
''' re-reads the file into txtMonitoringCheck and refreshes per-colour counts on the tray menu
''' items. The blink timer reads that cached text to pick a colour and alternate its off and on
''' icons, using frames and a frame index kept between ticks. Minimising hides the form, and the
''' tray menu brings it back, opens or empties the file, or closes the application.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Two frames, off then on, for the colour chosen on the latest blink tick; rebuilt on every
    ''' call to ChangeAnimatedTasktrayIcon.
    ''' </summary>
    Private tasktrayIcons() As Icon
    ''' <summary>
    ''' Index of the next frame to show; reset to 0 on load and on save so blinking restarts with
    ''' the off frame.
    ''' </summary>
    Private currentTasktrayIconIndex As Integer
    ''' <summary>
    ''' Latest file contents read by the monitoring tick; it stays Nothing until the first read,
    ''' which makes the blink tick show the form's own icon.
    ''' </summary>
    Private txtMonitoringCheck As String

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbxTime.SelectedIndex = 0
        If My.Settings.IconLightStatus = True Then
            rbtIconLightEnable.Checked = True
        Else
            rbtIconLightDisable.Checked = True
        End If
        txtTargetFile.Text = My.Settings.TargetFile
        ' Raises a stored interval below the control's minimum, such as a saved 0, because
        ' assigning a value outside the NumericUpDown range throws.
        nudMonitoringInterval.Value = Math.Max(My.Settings.MonitoringInterval, nudMonitoringInterval.Minimum)

        NotifyIcon1.Icon = Me.Icon
        currentTasktrayIconIndex = 0

        ' The handlers are attached here, but neither timer runs until btnSave_Click enables it.
        AddHandler TimerMonitoringInterval.Tick, AddressOf TimerMonitoringInterval_Tick
        AddHandler TimerIconLightBlink.Tick, AddressOf TimerIconLightBlink_Tick
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            ' Hiding on minimise leaves only the tray icon visible; tsmiSettings_Click reverses
            ' this.
            Me.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ofdSelectFile.ShowDialog() = DialogResult.OK Then
            txtTargetFile.Text = ofdSelectFile.FileName
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If rbtIconLightEnable.Checked = True Then
            My.Settings.IconLightStatus = True
        Else
            My.Settings.IconLightStatus = False
        End If

        ' The file is required only when monitoring is enabled; returning here skips saving,
        ' although IconLightStatus has already been changed in memory.
        If rbtIconLightEnable.Checked = True And txtTargetFile.Text = "" Then
            MsgBox("対象ファイルを指定して下さい。", vbExclamation, "確認")
            Exit Sub
        Else
            My.Settings.TargetFile = txtTargetFile.Text
        End If

        My.Settings.MonitoringInterval = nudMonitoringInterval.Value
        My.Settings.Save()
        ' Minimising raises frmMain_Resize, which hides the form.
        Me.WindowState = FormWindowState.Minimized
        currentTasktrayIconIndex = 0

        Dim interval As Long
        If rbtIconLightEnable.Checked = True Then
            TimerMonitoringInterval.Enabled = True

            ' The number is scaled by the unit in cbxTime, e.g. 5 with 分 gives 5 * 1000 * 60 =
            ' 300000 ms; the unit is not saved and resets to the first entry on load.
            If cbxTime.Text = "秒" Then
                interval = nudMonitoringInterval.Value * 1000
            End If
            If cbxTime.Text = "分" Then
                interval = nudMonitoringInterval.Value * 1000 * 60
            End If
            If cbxTime.Text = "時間" Then
                interval = nudMonitoringInterval.Value * 1000 * 60 * 60
            End If
            TimerMonitoringInterval.Interval = interval

            'アイコンライト
            TimerIconLightBlink.Enabled = True
            ' One frame per second, so a full off-on blink takes two seconds and a new file read
            ' shows on the next tick.
            TimerIconLightBlink.Interval = 1000

        Else
            TimerMonitoringInterval.Enabled = False

            'アイコンライト
            TimerIconLightBlink.Enabled = False
        End If
    End Sub

    Private Sub TimerMonitoringInterval_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        'チェック対象ファイルが存在しないとき、終了。
        If System.IO.File.Exists(txtTargetFile.Text) = False Then
            TimerMonitoringInterval.Enabled = False
            MsgBox("対象ファイルが見つかりません。設定を確認して下さい。", MsgBoxStyle.Critical, "警告")
            My.Settings.IconLightStatus = False
            My.Settings.Save()
            End
        End If
        ' The whole file is re-read as Shift_JIS on every tick, shared with the process that writes
        ' it. The text is kept for the blink timer, which only reads this cached copy.
        Using reader As New System.IO.StreamReader(New System.IO.FileStream(txtTargetFile.Text, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite), System.Text.Encoding.GetEncoding("Shift_JIS"))
            txtMonitoringCheck = reader.ReadToEnd()
        End Using

        ' Each item shows how often its character occurs in the file, e.g. text containing 赤 twice
        ' gives "赤: ( 2 )".
        tsmiRed.Text = "赤: ( " & textcount(txtMonitoringCheck, "赤") & " )"
        tsmiYellow.Text = "黄: ( " & textcount(txtMonitoringCheck, "黄") & " )"
        tsmiPurple.Text = "紫: ( " & textcount(txtMonitoringCheck, "紫") & " )"
        tsmiBlue.Text = "青: ( " & textcount(txtMonitoringCheck, "青") & " )"
        tsmiGreen.Text = "緑: ( " & textcount(txtMonitoringCheck, "緑") & " )"
        tsmiBlack.Text = "黒: ( " & textcount(txtMonitoringCheck, "黒") & " )"
    End Sub

    ''' <summary>
    ''' Builds a regex from pattern and counts its matches; callers pass single characters, so the
    ''' result is the number of occurrences.
    ''' </summary>
    Private Function textcount(ByVal textcontents As String, ByVal pattern As String)
        Dim regex_obj As New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        Return regex_obj.Matches(textcontents).Count
    End Function

    Private Sub TimerIconLightBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The order of the checks sets the priority red, yellow, purple, blue, green, black, so
        ' text with both 緑 and 赤 blinks red; with no colour character the form's icon is shown.
        If txtMonitoringCheck = Nothing Then
            NotifyIcon1.Icon = Me.Icon
        Else
            If txtMonitoringCheck.IndexOf("赤") <> -1 Then
                ChangeAnimatedTasktrayIcon("赤")
            ElseIf txtMonitoringCheck.IndexOf("黄") <> -1 Then
                ChangeAnimatedTasktrayIcon("黄")
            ElseIf txtMonitoringCheck.IndexOf("紫") <> -1 Then
                ChangeAnimatedTasktrayIcon("紫")
            ElseIf txtMonitoringCheck.IndexOf("青") <> -1 Then
                ChangeAnimatedTasktrayIcon("青")
            ElseIf txtMonitoringCheck.IndexOf("緑") <> -1 Then
                ChangeAnimatedTasktrayIcon("緑")
            ElseIf txtMonitoringCheck.IndexOf("黒") <> -1 Then
                ChangeAnimatedTasktrayIcon("黒")
            Else
                NotifyIcon1.Icon = Me.Icon
            End If
        End If

    End Sub

    Private Sub ChangeAnimatedTasktrayIcon(ByVal key As String)
        Select Case key
            Case "赤"
                tasktrayIcons = New Icon() {My.Resources.patlite_red_off_1616, My.Resources.patlite_red_on_1616}
            Case "黄"
                tasktrayIcons = New Icon() {My.Resources.patlite_yellow_off_1616, My.Resources.patlite_yellow_on_1616}
            Case "紫"
                tasktrayIcons = New Icon() {My.Resources.patlite_purple_off_1616, My.Resources.patlite_purple_on_1616}
            Case "青"
                tasktrayIcons = New Icon() {My.Resources.patlite_blue_off_1616, My.Resources.patlite_blue_on_1616}
            Case "緑"
                tasktrayIcons = New Icon() {My.Resources.patlite_green_off_1616, My.Resources.patlite_green_on_1616}
            Case "黒"
                tasktrayIcons = New Icon() {My.Resources.patlite_black_off_1616, My.Resources.patlite_black_on_1616}
        End Select

        ' The index is shared across colours, so a colour change mid-blink continues from the
        ' current frame rather than restarting at off.
        NotifyIcon1.Icon = tasktrayIcons(currentTasktrayIconIndex)

        ' Wraps after the last frame, so two frames give the sequence 0, 1, 0, 1.
        currentTasktrayIconIndex += 1
        If currentTasktrayIconIndex >= tasktrayIcons.Length Then
            currentTasktrayIconIndex = 0
        End If
    End Sub

    Private Sub rbtIconLightDisable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtIconLightDisable.CheckedChanged
        If rbtIconLightDisable.Checked = True Then
            ' Only this handler is wired, but it also fires when Enable is chosen, because Disable
            ' becomes unchecked, re-enabling the group.
            gbxSettings.Enabled = False
        Else
            gbxSettings.Enabled = True
        End If
    End Sub

    Private Sub tsmiSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSettings.Click
        Me.Visible = True
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            Me.Activate()
        End If
    End Sub

    Private Sub tsmiLogCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLogCheck.Click
        ' As in the monitoring tick, a missing file ends the application rather than just
        ' cancelling the action.
        If System.IO.File.Exists(txtTargetFile.Text) = False Then
            MsgBox("対象ファイルが見つかりません。設定を確認して下さい。", MsgBoxStyle.Critical, "警告")
            End
        End If
        System.Diagnostics.Process.Start("notepad.exe", txtTargetFile.Text)
    End Sub

    Private Sub tsmiLogClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiLogClear.Click
        If System.IO.File.Exists(txtTargetFile.Text) = False Then
            MsgBox("対象ファイルが見つかりません。設定を確認して下さい。", MsgBoxStyle.Critical, "警告")
            End
        End If
        ' After emptying, the next monitoring tick reads empty text, so all counts drop to 0 and
        ' the icon returns to the form's icon.
        System.IO.File.WriteAllText(txtTargetFile.Text, "")
    End Sub

    Private Sub tsmiEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEnd.Click
        ' Hiding the tray icon before closing keeps it from lingering in the notification area
        ' after exit.
        NotifyIcon1.Visible = False
        Me.Close()
    End Sub


End Class
