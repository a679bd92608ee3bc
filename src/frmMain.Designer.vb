<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TimerMonitoringInterval = New System.Windows.Forms.Timer(Me.components)
        Me.tsmiEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPurple = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiLogClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLogCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TimerIconLightBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tsmiSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ofdSelectFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cbxTime = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.nudMonitoringInterval = New System.Windows.Forms.NumericUpDown()
        Me.txtTargetFile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbxSettings = New System.Windows.Forms.GroupBox()
        Me.rbtIconLightDisable = New System.Windows.Forms.RadioButton()
        Me.rbtIconLightEnable = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmsMenu.SuspendLayout()
        CType(Me.nudMonitoringInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerMonitoringInterval
        '
        '
        'tsmiEnd
        '
        Me.tsmiEnd.Name = "tsmiEnd"
        Me.tsmiEnd.Size = New System.Drawing.Size(125, 22)
        Me.tsmiEnd.Text = "終了"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiBlack
        '
        Me.tsmiBlack.Name = "tsmiBlack"
        Me.tsmiBlack.Size = New System.Drawing.Size(125, 22)
        Me.tsmiBlack.Text = "黒"
        '
        'tsmiPurple
        '
        Me.tsmiPurple.Name = "tsmiPurple"
        Me.tsmiPurple.Size = New System.Drawing.Size(125, 22)
        Me.tsmiPurple.Text = "紫"
        '
        'tsmiBlue
        '
        Me.tsmiBlue.Name = "tsmiBlue"
        Me.tsmiBlue.Size = New System.Drawing.Size(125, 22)
        Me.tsmiBlue.Text = "青"
        '
        'tsmiGreen
        '
        Me.tsmiGreen.Name = "tsmiGreen"
        Me.tsmiGreen.Size = New System.Drawing.Size(125, 22)
        Me.tsmiGreen.Text = "緑"
        '
        'tsmiYellow
        '
        Me.tsmiYellow.Name = "tsmiYellow"
        Me.tsmiYellow.Size = New System.Drawing.Size(125, 22)
        Me.tsmiYellow.Text = "黄"
        '
        'tsmiRed
        '
        Me.tsmiRed.Name = "tsmiRed"
        Me.tsmiRed.Size = New System.Drawing.Size(125, 22)
        Me.tsmiRed.Text = "赤"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(122, 6)
        '
        'tsmiLogClear
        '
        Me.tsmiLogClear.Name = "tsmiLogClear"
        Me.tsmiLogClear.Size = New System.Drawing.Size(125, 22)
        Me.tsmiLogClear.Text = "ログクリア"
        '
        'tsmiLogCheck
        '
        Me.tsmiLogCheck.Name = "tsmiLogCheck"
        Me.tsmiLogCheck.Size = New System.Drawing.Size(125, 22)
        Me.tsmiLogCheck.Text = "ログチェック"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'TimerIconLightBlink
        '
        Me.TimerIconLightBlink.Interval = 1000
        '
        'tsmiSettings
        '
        Me.tsmiSettings.Name = "tsmiSettings"
        Me.tsmiSettings.Size = New System.Drawing.Size(125, 22)
        Me.tsmiSettings.Text = "設定"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.cmsMenu
        Me.NotifyIcon1.Text = "アイコンライト"
        Me.NotifyIcon1.Visible = True
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSettings, Me.ToolStripSeparator1, Me.tsmiLogCheck, Me.tsmiLogClear, Me.ToolStripSeparator2, Me.tsmiRed, Me.tsmiYellow, Me.tsmiPurple, Me.tsmiBlue, Me.tsmiGreen, Me.tsmiBlack, Me.ToolStripSeparator3, Me.tsmiEnd})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(126, 242)
        '
        'ofdSelectFile
        '
        Me.ofdSelectFile.FileName = "OpenFileDialog1"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(443, 176)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 25)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cbxTime
        '
        Me.cbxTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTime.FormattingEnabled = True
        Me.cbxTime.Items.AddRange(New Object() {"秒", "分", "時間"})
        Me.cbxTime.Location = New System.Drawing.Point(140, 76)
        Me.cbxTime.Name = "cbxTime"
        Me.cbxTime.Size = New System.Drawing.Size(60, 20)
        Me.cbxTime.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(416, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 25)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "選択"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'nudMonitoringInterval
        '
        Me.nudMonitoringInterval.Location = New System.Drawing.Point(88, 76)
        Me.nudMonitoringInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMonitoringInterval.Name = "nudMonitoringInterval"
        Me.nudMonitoringInterval.Size = New System.Drawing.Size(49, 19)
        Me.nudMonitoringInterval.TabIndex = 3
        '
        'txtTargetFile
        '
        Me.txtTargetFile.Location = New System.Drawing.Point(88, 29)
        Me.txtTargetFile.Name = "txtTargetFile"
        Me.txtTargetFile.Size = New System.Drawing.Size(322, 19)
        Me.txtTargetFile.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "監視間隔"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "対象ファイル"
        '
        'gbxSettings
        '
        Me.gbxSettings.Controls.Add(Me.cbxTime)
        Me.gbxSettings.Controls.Add(Me.Button1)
        Me.gbxSettings.Controls.Add(Me.nudMonitoringInterval)
        Me.gbxSettings.Controls.Add(Me.txtTargetFile)
        Me.gbxSettings.Controls.Add(Me.Label3)
        Me.gbxSettings.Controls.Add(Me.Label2)
        Me.gbxSettings.Location = New System.Drawing.Point(21, 56)
        Me.gbxSettings.Name = "gbxSettings"
        Me.gbxSettings.Size = New System.Drawing.Size(506, 114)
        Me.gbxSettings.TabIndex = 8
        Me.gbxSettings.TabStop = False
        Me.gbxSettings.Text = "設定"
        '
        'rbtIconLightDisable
        '
        Me.rbtIconLightDisable.AutoSize = True
        Me.rbtIconLightDisable.Location = New System.Drawing.Point(213, 18)
        Me.rbtIconLightDisable.Name = "rbtIconLightDisable"
        Me.rbtIconLightDisable.Size = New System.Drawing.Size(47, 16)
        Me.rbtIconLightDisable.TabIndex = 7
        Me.rbtIconLightDisable.Text = "無効"
        Me.rbtIconLightDisable.UseVisualStyleBackColor = True
        '
        'rbtIconLightEnable
        '
        Me.rbtIconLightEnable.AutoSize = True
        Me.rbtIconLightEnable.Checked = True
        Me.rbtIconLightEnable.Location = New System.Drawing.Point(160, 18)
        Me.rbtIconLightEnable.Name = "rbtIconLightEnable"
        Me.rbtIconLightEnable.Size = New System.Drawing.Size(47, 16)
        Me.rbtIconLightEnable.TabIndex = 6
        Me.rbtIconLightEnable.TabStop = True
        Me.rbtIconLightEnable.Text = "有効"
        Me.rbtIconLightEnable.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "アイコンライトの状態"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 217)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gbxSettings)
        Me.Controls.Add(Me.rbtIconLightDisable)
        Me.Controls.Add(Me.rbtIconLightEnable)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "アイコンライト"
        Me.cmsMenu.ResumeLayout(False)
        CType(Me.nudMonitoringInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSettings.ResumeLayout(False)
        Me.gbxSettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerMonitoringInterval As System.Windows.Forms.Timer
    Friend WithEvents tsmiEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiBlack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPurple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiYellow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiLogClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLogCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TimerIconLightBlink As System.Windows.Forms.Timer
    Friend WithEvents tsmiSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ofdSelectFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cbxTime As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents nudMonitoringInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTargetFile As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbxSettings As System.Windows.Forms.GroupBox
    Friend WithEvents rbtIconLightDisable As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIconLightEnable As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
