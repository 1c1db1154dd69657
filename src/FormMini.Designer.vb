Partial Class FormMini
    Inherits System.Windows.Forms.Form

#Region "フォームを破棄したとき"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Windows フォーム デザイナーで必要です。"
    Friend WithEvents _BGW_Timer As System.ComponentModel.BackgroundWorker
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    ' コード エディターを使って変更しないでください。

    Friend WithEvents _L_DurTime As System.Windows.Forms.Label
    Friend WithEvents _L_Pause As System.Windows.Forms.Label
    Friend WithEvents _Timer As System.Timers.Timer

    Friend WithEvents _TT As System.Windows.Forms.ToolTip
    Friend WithEvents _CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _MI_End As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_VolBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Mute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_VolUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_VolDn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_OpeBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Rew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Play As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Fwd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Pause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_Del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_Restore As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMini))
        Me._BGW_Timer = New System.ComponentModel.BackgroundWorker()
        Me._L_DurTime = New System.Windows.Forms.Label()
        Me._CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_End = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep02 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_VolBase = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Mute = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep04 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_VolUp = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_VolDn = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_OpeBase = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Rew = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Play = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Fwd = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_Pause = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep05 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me._Sep01 = New System.Windows.Forms.ToolStripSeparator()
        Me._MI_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me._L_Pause = New System.Windows.Forms.Label()
        Me._Timer = New System.Timers.Timer()
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._CMS.SuspendLayout()
        CType(Me._Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_BGW_Timer
        '
        Me._BGW_Timer.WorkerReportsProgress = True
        Me._BGW_Timer.WorkerSupportsCancellation = True
        '
        '_L_DurTime
        '
        Me._L_DurTime.AllowDrop = True
        Me._L_DurTime.AutoSize = True
        Me._L_DurTime.BackColor = System.Drawing.Color.Transparent
        Me._L_DurTime.ContextMenuStrip = Me._CMS
        Me._L_DurTime.Dock = System.Windows.Forms.DockStyle.Right
        Me._L_DurTime.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_DurTime.ForeColor = System.Drawing.Color.Blue
        Me._L_DurTime.Location = New System.Drawing.Point(128, 0)
        Me._L_DurTime.Margin = New System.Windows.Forms.Padding(0)
        Me._L_DurTime.Name = "_L_DurTime"
        Me._L_DurTime.Padding = New System.Windows.Forms.Padding(0, 1, 5, 0)
        Me._L_DurTime.Size = New System.Drawing.Size(112, 14)
        Me._L_DurTime.TabIndex = 0
        Me._L_DurTime.Text = "(00:00 / 00:00)"
        Me._L_DurTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_CMS
        '
        Me._CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_End, Me._Sep02, Me._MI_VolBase, Me._MI_OpeBase, Me._Sep01, Me._MI_Restore})
        Me._CMS.Name = "_CMS"
        Me._CMS.ShowImageMargin = False
        Me._CMS.Size = New System.Drawing.Size(96, 104)
        '
        '_MI_End
        '
        Me._MI_End.Name = "_MI_End"
        Me._MI_End.Size = New System.Drawing.Size(95, 22)
        Me._MI_End.Text = "終了"
        '
        '_Sep02
        '
        Me._Sep02.Name = "_Sep02"
        Me._Sep02.Size = New System.Drawing.Size(92, 6)
        '
        '_MI_VolBase
        '
        Me._MI_VolBase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Mute, Me._Sep04, Me._MI_VolUp, Me._MI_VolDn})
        Me._MI_VolBase.Name = "_MI_VolBase"
        Me._MI_VolBase.Size = New System.Drawing.Size(95, 22)
        Me._MI_VolBase.Text = "ボリューム"
        '
        '_MI_Mute
        '
        Me._MI_Mute.Name = "_MI_Mute"
        Me._MI_Mute.ShowShortcutKeys = False
        Me._MI_Mute.Size = New System.Drawing.Size(137, 22)
        Me._MI_Mute.Text = "ミュート"
        '
        '_Sep04
        '
        Me._Sep04.Name = "_Sep04"
        Me._Sep04.Size = New System.Drawing.Size(134, 6)
        '
        '_MI_VolUp
        '
        Me._MI_VolUp.Name = "_MI_VolUp"
        Me._MI_VolUp.Size = New System.Drawing.Size(137, 22)
        Me._MI_VolUp.Text = "ボリューム上げ"
        '
        '_MI_VolDn
        '
        Me._MI_VolDn.Name = "_MI_VolDn"
        Me._MI_VolDn.Size = New System.Drawing.Size(137, 22)
        Me._MI_VolDn.Text = "ボリューム下げ"
        '
        '_MI_OpeBase
        '
        Me._MI_OpeBase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Rew, Me._MI_Play, Me._MI_Fwd, Me._MI_Stop, Me._MI_Pause, Me._Sep05, Me._MI_Del})
        Me._MI_OpeBase.Name = "_MI_OpeBase"
        Me._MI_OpeBase.Size = New System.Drawing.Size(95, 22)
        Me._MI_OpeBase.Text = "演奏関係"
        '
        '_MI_Rew
        '
        Me._MI_Rew.Name = "_MI_Rew"
        Me._MI_Rew.Size = New System.Drawing.Size(142, 22)
        Me._MI_Rew.Text = "戻す"
        '
        '_MI_Play
        '
        Me._MI_Play.Name = "_MI_Play"
        Me._MI_Play.Size = New System.Drawing.Size(142, 22)
        Me._MI_Play.Text = "開始/再開"
        '
        '_MI_Fwd
        '
        Me._MI_Fwd.Name = "_MI_Fwd"
        Me._MI_Fwd.Size = New System.Drawing.Size(142, 22)
        Me._MI_Fwd.Text = "次"
        '
        '_MI_Stop
        '
        Me._MI_Stop.Name = "_MI_Stop"
        Me._MI_Stop.Size = New System.Drawing.Size(142, 22)
        Me._MI_Stop.Text = "停止"
        '
        '_MI_Pause
        '
        Me._MI_Pause.Name = "_MI_Pause"
        Me._MI_Pause.Size = New System.Drawing.Size(142, 22)
        Me._MI_Pause.Text = "ポーズ"
        '
        '_Sep05
        '
        Me._Sep05.Name = "_Sep05"
        Me._Sep05.Size = New System.Drawing.Size(139, 6)
        '
        '_MI_Del
        '
        Me._MI_Del.Name = "_MI_Del"
        Me._MI_Del.Size = New System.Drawing.Size(142, 22)
        Me._MI_Del.Text = "この曲を無効に"
        '
        '_Sep01
        '
        Me._Sep01.Name = "_Sep01"
        Me._Sep01.Size = New System.Drawing.Size(92, 6)
        '
        '_MI_Restore
        '
        Me._MI_Restore.Name = "_MI_Restore"
        Me._MI_Restore.Size = New System.Drawing.Size(95, 22)
        Me._MI_Restore.Text = "メイン画面"
        '
        '_L_Pause
        '
        Me._L_Pause.AllowDrop = True
        Me._L_Pause.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._L_Pause.ContextMenuStrip = Me._CMS
        Me._L_Pause.Font = New System.Drawing.Font("メイリオ", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Pause.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._L_Pause.Location = New System.Drawing.Point(84, 0)
        Me._L_Pause.Name = "_L_Pause"
        Me._L_Pause.Size = New System.Drawing.Size(46, 17)
        Me._L_Pause.TabIndex = 1
        Me._L_Pause.Text = "Pause"
        Me._L_Pause.Visible = False
        '
        '_Timer
        '
        Me._Timer.Enabled = True
        Me._Timer.Interval = 64.0R
        Me._Timer.SynchronizingObject = Me
        '
        '_TT
        '
        Me._TT.AutoPopDelay = 5000
        Me._TT.InitialDelay = 0
        Me._TT.IsBalloon = True
        Me._TT.ReshowDelay = 0
        Me._TT.ShowAlways = True
        Me._TT.UseAnimation = False
        Me._TT.UseFading = False
        '
        'FormMini
        '
        Me.AllowDrop = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 17)
        Me.ContextMenuStrip = Me._CMS
        Me.ControlBox = False
        Me.Controls.Add(Me._L_Pause)
        Me.Controls.Add(Me._L_DurTime)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormMini"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me._CMS.ResumeLayout(False)
        CType(Me._Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
