<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents _P_Top As System.Windows.Forms.Panel
    Friend WithEvents _B_Rew As System.Windows.Forms.Button
    Friend WithEvents _B_Play As System.Windows.Forms.Button
    Friend WithEvents _B_FF As System.Windows.Forms.Button
    Friend WithEvents _B_Stop As System.Windows.Forms.Button
    Friend WithEvents _B_Opt As System.Windows.Forms.Button
    Friend WithEvents _HSB_BaseVol As System.Windows.Forms.HScrollBar
    Friend WithEvents _ChkB_Mute As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Dis_Mod As System.Windows.Forms.CheckBox
    Friend WithEvents _LB_PL_Cur As System.Windows.Forms.ListBox
    Friend WithEvents _NI As System.Windows.Forms.NotifyIcon
    Friend WithEvents _Tim_Clock As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._P_Top = New System.Windows.Forms.Panel()
        Me._B_Rew = New System.Windows.Forms.Button()
        Me._B_Play = New System.Windows.Forms.Button()
        Me._B_FF = New System.Windows.Forms.Button()
        Me._B_Stop = New System.Windows.Forms.Button()
        Me._B_Opt = New System.Windows.Forms.Button()
        Me._HSB_BaseVol = New System.Windows.Forms.HScrollBar()
        Me._ChkB_Mute = New System.Windows.Forms.CheckBox()
        Me._ChkB_Dis_Mod = New System.Windows.Forms.CheckBox()
        Me._LB_PL_Cur = New System.Windows.Forms.ListBox()
        Me._NI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me._Tim_Clock = New System.Windows.Forms.Timer(Me.components)
        Me._P_Top.SuspendLayout()
        Me.SuspendLayout()
        '
        '_P_Top
        '
        Me._P_Top.Controls.Add(Me._B_Rew)
        Me._P_Top.Controls.Add(Me._B_Play)
        Me._P_Top.Controls.Add(Me._B_FF)
        Me._P_Top.Controls.Add(Me._B_Stop)
        Me._P_Top.Controls.Add(Me._B_Opt)
        Me._P_Top.Controls.Add(Me._HSB_BaseVol)
        Me._P_Top.Controls.Add(Me._ChkB_Mute)
        Me._P_Top.Controls.Add(Me._ChkB_Dis_Mod)
        Me._P_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me._P_Top.Location = New System.Drawing.Point(0, 0)
        Me._P_Top.Name = "_P_Top"
        Me._P_Top.Size = New System.Drawing.Size(320, 52)
        Me._P_Top.TabIndex = 0
        '
        '_B_Rew
        '
        Me._B_Rew.Enabled = False
        Me._B_Rew.Location = New System.Drawing.Point(4, 3)
        Me._B_Rew.Name = "_B_Rew"
        Me._B_Rew.Size = New System.Drawing.Size(40, 23)
        Me._B_Rew.TabIndex = 1
        Me._B_Rew.Text = "戻す"
        Me._B_Rew.UseVisualStyleBackColor = True
        '
        '_B_Play
        '
        Me._B_Play.Location = New System.Drawing.Point(46, 3)
        Me._B_Play.Name = "_B_Play"
        Me._B_Play.Size = New System.Drawing.Size(40, 23)
        Me._B_Play.TabIndex = 2
        Me._B_Play.Text = "開始"
        Me._B_Play.UseVisualStyleBackColor = True
        '
        '_B_FF
        '
        Me._B_FF.Enabled = False
        Me._B_FF.Location = New System.Drawing.Point(88, 3)
        Me._B_FF.Name = "_B_FF"
        Me._B_FF.Size = New System.Drawing.Size(40, 23)
        Me._B_FF.TabIndex = 3
        Me._B_FF.Text = "次"
        Me._B_FF.UseVisualStyleBackColor = True
        '
        '_B_Stop
        '
        Me._B_Stop.Enabled = False
        Me._B_Stop.Location = New System.Drawing.Point(130, 3)
        Me._B_Stop.Name = "_B_Stop"
        Me._B_Stop.Size = New System.Drawing.Size(40, 23)
        Me._B_Stop.TabIndex = 4
        Me._B_Stop.Text = "停止"
        Me._B_Stop.UseVisualStyleBackColor = True
        '
        '_B_Opt
        '
        Me._B_Opt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Opt.Location = New System.Drawing.Point(268, 3)
        Me._B_Opt.Name = "_B_Opt"
        Me._B_Opt.Size = New System.Drawing.Size(48, 23)
        Me._B_Opt.TabIndex = 5
        Me._B_Opt.Text = "設定"
        Me._B_Opt.UseVisualStyleBackColor = True
        '
        '_HSB_BaseVol
        '
        Me._HSB_BaseVol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._HSB_BaseVol.Location = New System.Drawing.Point(4, 32)
        Me._HSB_BaseVol.Maximum = 109
        Me._HSB_BaseVol.Minimum = 1
        Me._HSB_BaseVol.Name = "_HSB_BaseVol"
        Me._HSB_BaseVol.Size = New System.Drawing.Size(190, 14)
        Me._HSB_BaseVol.TabIndex = 6
        Me._HSB_BaseVol.Value = 50
        '
        '_ChkB_Mute
        '
        Me._ChkB_Mute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ChkB_Mute.AutoSize = True
        Me._ChkB_Mute.Location = New System.Drawing.Point(198, 31)
        Me._ChkB_Mute.Name = "_ChkB_Mute"
        Me._ChkB_Mute.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_Mute.TabIndex = 7
        Me._ChkB_Mute.Text = "ミュート"
        Me._ChkB_Mute.UseVisualStyleBackColor = True
        '
        '_ChkB_Dis_Mod
        '
        Me._ChkB_Dis_Mod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ChkB_Dis_Mod.AutoCheck = False
        Me._ChkB_Dis_Mod.AutoSize = True
        Me._ChkB_Dis_Mod.Location = New System.Drawing.Point(268, 31)
        Me._ChkB_Dis_Mod.Name = "_ChkB_Dis_Mod"
        Me._ChkB_Dis_Mod.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_Dis_Mod.TabIndex = 8
        Me._ChkB_Dis_Mod.TabStop = False
        Me._ChkB_Dis_Mod.Text = "50"
        Me._ChkB_Dis_Mod.UseVisualStyleBackColor = True
        '
        '_LB_PL_Cur
        '
        Me._LB_PL_Cur.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LB_PL_Cur.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._LB_PL_Cur.HorizontalScrollbar = True
        Me._LB_PL_Cur.IntegralHeight = False
        Me._LB_PL_Cur.ItemHeight = 14
        Me._LB_PL_Cur.Location = New System.Drawing.Point(0, 52)
        Me._LB_PL_Cur.Name = "_LB_PL_Cur"
        Me._LB_PL_Cur.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me._LB_PL_Cur.Size = New System.Drawing.Size(320, 188)
        Me._LB_PL_Cur.TabIndex = 9
        '
        '_NI
        '
        Me._NI.Text = "ZalbeVo"
        '
        '_Tim_Clock
        '
        Me._Tim_Clock.Enabled = True
        Me._Tim_Clock.Interval = 1000
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Controls.Add(Me._LB_PL_Cur)
        Me.Controls.Add(Me._P_Top)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZalbeVo"
        Me._P_Top.ResumeLayout(False)
        Me._P_Top.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
