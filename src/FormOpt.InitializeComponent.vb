Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Data.SQLite

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOpt))
		Me._B_Add_PL_Make = New System.Windows.Forms.Button
		Me._B_Cnl = New System.Windows.Forms.Button
		Me._B_FBD = New System.Windows.Forms.Button
		Me._B_OK = New System.Windows.Forms.Button
		Me._B_Rmv_PL_Make = New System.Windows.Forms.Button
		Me._B_Sel_All_Title = New System.Windows.Forms.Button
		Me._B_Sort_PL_Make = New System.Windows.Forms.Button
		Me._B_Test = New System.Windows.Forms.Button
		Me._B_Upd_Item_Zone = New System.Windows.Forms.Button
		Me._B_Upd_PL_Make = New System.Windows.Forms.Button
		Me._CbBx_PL_Dft = New System.Windows.Forms.ComboBox
		Me._CbBx_PL_Make = New System.Windows.Forms.ComboBox
		Me._CbBx_PL_Zone = New System.Windows.Forms.ComboBox
		Me._CbBx_Zone_Item = New System.Windows.Forms.ComboBox
		Me._ChkB_24H = New System.Windows.Forms.CheckBox
		Me._ChkB_Chg_Alm = New System.Windows.Forms.CheckBox
		Me._ChkB_Chg_MP3 = New System.Windows.Forms.CheckBox
		Me._ChkB_Chg_Tick = New System.Windows.Forms.CheckBox
		Me._ChkB_Fri = New System.Windows.Forms.CheckBox
		Me._ChkB_Hov = New System.Windows.Forms.CheckBox
		Me._ChkB_InfWin = New System.Windows.Forms.CheckBox
		Me._ChkB_List = New System.Windows.Forms.CheckBox
		Me._ChkB_Mon = New System.Windows.Forms.CheckBox
		Me._ChkB_Mute_Alm = New System.Windows.Forms.CheckBox
		Me._ChkB_Mute_MP3 = New System.Windows.Forms.CheckBox
		Me._ChkB_PL_Chg = New System.Windows.Forms.CheckBox
		Me._ChkB_Rand = New System.Windows.Forms.CheckBox
		Me._ChkB_Rpt_All = New System.Windows.Forms.CheckBox
		Me._ChkB_Rpt_Sel = New System.Windows.Forms.CheckBox
		Me._ChkB_RqVoice = New System.Windows.Forms.CheckBox
		Me._ChkB_Sat = New System.Windows.Forms.CheckBox
		Me._ChkB_ShutDown = New System.Windows.Forms.CheckBox
		Me._ChkB_Sun = New System.Windows.Forms.CheckBox
		Me._ChkB_Term = New System.Windows.Forms.CheckBox
		Me._ChkB_Thr = New System.Windows.Forms.CheckBox
		Me._ChkB_Title = New System.Windows.Forms.CheckBox
		Me._ChkB_Top = New System.Windows.Forms.CheckBox
		Me._ChkB_Tray_Start = New System.Windows.Forms.CheckBox
		Me._ChkB_Tue = New System.Windows.Forms.CheckBox
		Me._ChkB_Wed = New System.Windows.Forms.CheckBox
		Me._ChkB_Yobi = New System.Windows.Forms.CheckBox
		Me._ChkB_Yotei = New System.Windows.Forms.CheckBox
		Me._FBDlg = New System.Windows.Forms.FolderBrowserDialog
		Me._FLB_Title = New OzFileLB.OzFileLB
		Me._GB_Alm = New System.Windows.Forms.GroupBox
		Me._SB_Alm_Base = New System.Windows.Forms.HScrollBar
		Me._UD_Base_Int_M = New OzUD.OzUD
		Me._L_2_05 = New System.Windows.Forms.Label
		Me._L_2_06 = New System.Windows.Forms.Label
		Me._L_2_15 = New System.Windows.Forms.Label
		Me._L_Vol_Tim = New System.Windows.Forms.Label
		Me._GB_Gen = New System.Windows.Forms.GroupBox
		Me._GB_InfWin_Size = New System.Windows.Forms.GroupBox
		Me._RB_InfWin_L = New System.Windows.Forms.RadioButton
		Me._RB_InfWin_S = New System.Windows.Forms.RadioButton
		Me._GB_Rpt = New System.Windows.Forms.GroupBox
		Me._GB_Zone = New System.Windows.Forms.GroupBox
		Me._SB_Alm = New System.Windows.Forms.HScrollBar
		Me._SB_MP3 = New System.Windows.Forms.HScrollBar
		Me._UD_ET_Zn = New OzUD.OzUD
		Me._UD_Int_M = New OzUD.OzUD
		Me._UD_ST_Zn = New OzUD.OzUD
		Me._L_2_01 = New System.Windows.Forms.Label
		Me._L_2_07 = New System.Windows.Forms.Label
		Me._L_2_08 = New System.Windows.Forms.Label
		Me._L_2_09 = New System.Windows.Forms.Label
		Me._L_2_10 = New System.Windows.Forms.Label
		Me._L_2_11 = New System.Windows.Forms.Label
		Me._L_2_12 = New System.Windows.Forms.Label
		Me._L_2_13 = New System.Windows.Forms.Label
		Me._L_2_14 = New System.Windows.Forms.Label
		Me._L_2_16 = New System.Windows.Forms.Label
		Me._L_2_19 = New System.Windows.Forms.Label
		Me._L_Vol_Alm_Zone = New System.Windows.Forms.Label
		Me._L_Vol_MP3_Zone = New System.Windows.Forms.Label
		Me._LB_PL_Make = New System.Windows.Forms.ListBox
		Me._L_2_17 = New System.Windows.Forms.Label
		Me._L_2_18 = New System.Windows.Forms.Label
		Me._L_2_20 = New System.Windows.Forms.Label
		Me._L_2_21 = New System.Windows.Forms.Label
		Me._L_ShutDown = New System.Windows.Forms.Label
		Me._SC1 = New System.Windows.Forms.SplitContainer
		Me._TC_Setting = New System.Windows.Forms.TabControl
		Me._TP_File = New System.Windows.Forms.TabPage
		Me._SC2 = New System.Windows.Forms.SplitContainer
		Me._TV = New OzDirTV.OzDirTreeView
		Me._SC3 = New System.Windows.Forms.SplitContainer
		Me._SC4 = New System.Windows.Forms.SplitContainer
		Me._TP_Other = New System.Windows.Forms.TabPage
		Me._ChkB_Flac = New System.Windows.Forms.CheckBox
		Me._TB_Scd_Place = New System.Windows.Forms.TextBox
		Me._UD_Offset = New OzUD.OzUD
		Me._TP_Opt = New System.Windows.Forms.TabPage
		Me._SFDlg = New System.Windows.Forms.SaveFileDialog
		Me._TT = New System.Windows.Forms.ToolTip(Me.components)
		Me._ChkB_Ogg = New System.Windows.Forms.CheckBox
		Me._GB_Alm.SuspendLayout()
		Me._GB_Gen.SuspendLayout()
		Me._GB_InfWin_Size.SuspendLayout()
		Me._GB_Rpt.SuspendLayout()
		Me._GB_Zone.SuspendLayout()
		Me._SC1.Panel1.SuspendLayout()
		Me._SC1.Panel2.SuspendLayout()
		Me._SC1.SuspendLayout()
		Me._TC_Setting.SuspendLayout()
		Me._TP_File.SuspendLayout()
		Me._SC2.Panel1.SuspendLayout()
		Me._SC2.Panel2.SuspendLayout()
		Me._SC2.SuspendLayout()
		Me._SC3.Panel1.SuspendLayout()
		Me._SC3.Panel2.SuspendLayout()
		Me._SC3.SuspendLayout()
		Me._SC4.Panel1.SuspendLayout()
		Me._SC4.Panel2.SuspendLayout()
		Me._SC4.SuspendLayout()
		Me._TP_Other.SuspendLayout()
		Me._TP_Opt.SuspendLayout()
		Me.SuspendLayout()
		'
		'_B_Add_PL_Make
		'
		Me._B_Add_PL_Make.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Add_PL_Make.BackColor = System.Drawing.Color.LightYellow
		Me._B_Add_PL_Make.ForeColor = System.Drawing.Color.Red
		Me._B_Add_PL_Make.Location = New System.Drawing.Point(171, 4)
		Me._B_Add_PL_Make.Name = "_B_Add_PL_Make"
		Me._B_Add_PL_Make.Size = New System.Drawing.Size(24, 21)
		Me._B_Add_PL_Make.TabIndex = 5
		Me._B_Add_PL_Make.Text = "▼"
		Me._TT.SetToolTip(Me._B_Add_PL_Make, "リストに追加")
		Me._B_Add_PL_Make.UseVisualStyleBackColor = False
		'
		'_B_Cnl
		'
		Me._B_Cnl.AccessibleRole = System.Windows.Forms.AccessibleRole.None
		Me._B_Cnl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Cnl.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me._B_Cnl.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Cnl.ForeColor = System.Drawing.Color.Black
		Me._B_Cnl.Location = New System.Drawing.Point(384, 3)
		Me._B_Cnl.Name = "_B_Cnl"
		Me._B_Cnl.Size = New System.Drawing.Size(60, 24)
		Me._B_Cnl.TabIndex = 31
		Me._B_Cnl.TabStop = False
		Me._B_Cnl.Text = "Cancel"
		Me._B_Cnl.UseVisualStyleBackColor = True
		'
		'_B_FBD
		'
		Me._B_FBD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_FBD.Enabled = False
		Me._B_FBD.Location = New System.Drawing.Point(301, 79)
		Me._B_FBD.Name = "_B_FBD"
		Me._B_FBD.Size = New System.Drawing.Size(31, 21)
		Me._B_FBD.TabIndex = 4
		Me._B_FBD.TabStop = False
		Me._B_FBD.Text = "<<"
		Me._TT.SetToolTip(Me._B_FBD, "フォルダ選択")
		Me._B_FBD.UseVisualStyleBackColor = True
		'
		'_B_OK
		'
		Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_OK.ForeColor = System.Drawing.Color.Red
		Me._B_OK.Location = New System.Drawing.Point(298, 3)
		Me._B_OK.Name = "_B_OK"
		Me._B_OK.Size = New System.Drawing.Size(80, 24)
		Me._B_OK.TabIndex = 30
		Me._B_OK.Text = "OK"
		Me._B_OK.UseVisualStyleBackColor = True
		'
		'_B_Rmv_PL_Make
		'
		Me._B_Rmv_PL_Make.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Rmv_PL_Make.BackColor = System.Drawing.Color.LightCyan
		Me._B_Rmv_PL_Make.Location = New System.Drawing.Point(195, 4)
		Me._B_Rmv_PL_Make.Name = "_B_Rmv_PL_Make"
		Me._B_Rmv_PL_Make.Size = New System.Drawing.Size(24, 21)
		Me._B_Rmv_PL_Make.TabIndex = 6
		Me._B_Rmv_PL_Make.Text = "▲"
		Me._TT.SetToolTip(Me._B_Rmv_PL_Make, "リストから削除")
		Me._B_Rmv_PL_Make.UseVisualStyleBackColor = False
		'
		'_B_Sel_All_Title
		'
		Me._B_Sel_All_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Sel_All_Title.BackColor = System.Drawing.Color.LightYellow
		Me._B_Sel_All_Title.Location = New System.Drawing.Point(115, 4)
		Me._B_Sel_All_Title.Name = "_B_Sel_All_Title"
		Me._B_Sel_All_Title.Size = New System.Drawing.Size(56, 21)
		Me._B_Sel_All_Title.TabIndex = 4
		Me._B_Sel_All_Title.Text = "全選択"
		Me._B_Sel_All_Title.UseVisualStyleBackColor = False
		'
		'_B_Sort_PL_Make
		'
		Me._B_Sort_PL_Make.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Sort_PL_Make.BackColor = System.Drawing.Color.LightCyan
		Me._B_Sort_PL_Make.Location = New System.Drawing.Point(219, 4)
		Me._B_Sort_PL_Make.Name = "_B_Sort_PL_Make"
		Me._B_Sort_PL_Make.Size = New System.Drawing.Size(43, 21)
		Me._B_Sort_PL_Make.TabIndex = 7
		Me._B_Sort_PL_Make.Text = "ソート"
		Me._B_Sort_PL_Make.UseVisualStyleBackColor = False
		'
		'_B_Test
		'
		Me._B_Test.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Test.Enabled = False
		Me._B_Test.Location = New System.Drawing.Point(105, 106)
		Me._B_Test.Name = "_B_Test"
		Me._B_Test.Size = New System.Drawing.Size(47, 21)
		Me._B_Test.TabIndex = 10
		Me._B_Test.TabStop = False
		Me._B_Test.Text = "テスト"
		Me._TT.SetToolTip(Me._B_Test, "時報ﾃｽﾄ")
		Me._B_Test.UseVisualStyleBackColor = True
		'
		'_B_Upd_Item_Zone
		'
		Me._B_Upd_Item_Zone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Upd_Item_Zone.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Upd_Item_Zone.Location = New System.Drawing.Point(203, 194)
		Me._B_Upd_Item_Zone.Name = "_B_Upd_Item_Zone"
		Me._B_Upd_Item_Zone.Size = New System.Drawing.Size(50, 34)
		Me._B_Upd_Item_Zone.TabIndex = 30
		Me._B_Upd_Item_Zone.Text = "更新"
		Me._TT.SetToolTip(Me._B_Upd_Item_Zone, "このゾーン設定の更新")
		Me._B_Upd_Item_Zone.UseVisualStyleBackColor = True
		'
		'_B_Upd_PL_Make
		'
		Me._B_Upd_PL_Make.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._B_Upd_PL_Make.BackColor = System.Drawing.Color.LightCyan
		Me._B_Upd_PL_Make.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._B_Upd_PL_Make.ForeColor = System.Drawing.Color.Red
		Me._B_Upd_PL_Make.Location = New System.Drawing.Point(262, 4)
		Me._B_Upd_PL_Make.Name = "_B_Upd_PL_Make"
		Me._B_Upd_PL_Make.Size = New System.Drawing.Size(40, 21)
		Me._B_Upd_PL_Make.TabIndex = 8
		Me._B_Upd_PL_Make.Text = "更新"
		Me._TT.SetToolTip(Me._B_Upd_PL_Make, "リストを更新")
		Me._B_Upd_PL_Make.UseVisualStyleBackColor = False
		'
		'_CbBx_PL_Dft
		'
		Me._CbBx_PL_Dft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._CbBx_PL_Dft.FormattingEnabled = True
		Me._CbBx_PL_Dft.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me._CbBx_PL_Dft.Location = New System.Drawing.Point(81, 173)
		Me._CbBx_PL_Dft.MaxDropDownItems = 20
		Me._CbBx_PL_Dft.Name = "_CbBx_PL_Dft"
		Me._CbBx_PL_Dft.Size = New System.Drawing.Size(144, 20)
		Me._CbBx_PL_Dft.TabIndex = 7
		'
		'_CbBx_PL_Make
		'
		Me._CbBx_PL_Make.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._CbBx_PL_Make.FormattingEnabled = True
		Me._CbBx_PL_Make.ImeMode = System.Windows.Forms.ImeMode.[On]
		Me._CbBx_PL_Make.Location = New System.Drawing.Point(3, 3)
		Me._CbBx_PL_Make.MaxDropDownItems = 20
		Me._CbBx_PL_Make.Name = "_CbBx_PL_Make"
		Me._CbBx_PL_Make.Size = New System.Drawing.Size(111, 20)
		Me._CbBx_PL_Make.TabIndex = 3
		'
		'_CbBx_PL_Zone
		'
		Me._CbBx_PL_Zone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._CbBx_PL_Zone.FormattingEnabled = True
		Me._CbBx_PL_Zone.Location = New System.Drawing.Point(59, 191)
		Me._CbBx_PL_Zone.MaxDropDownItems = 20
		Me._CbBx_PL_Zone.Name = "_CbBx_PL_Zone"
		Me._CbBx_PL_Zone.Size = New System.Drawing.Size(138, 20)
		Me._CbBx_PL_Zone.TabIndex = 24
		'
		'_CbBx_Zone_Item
		'
		Me._CbBx_Zone_Item.FormattingEnabled = True
		Me._CbBx_Zone_Item.Location = New System.Drawing.Point(6, 14)
		Me._CbBx_Zone_Item.MaxDropDownItems = 20
		Me._CbBx_Zone_Item.Name = "_CbBx_Zone_Item"
		Me._CbBx_Zone_Item.Size = New System.Drawing.Size(228, 20)
		Me._CbBx_Zone_Item.TabIndex = 1
		'
		'_ChkB_24H
		'
		Me._ChkB_24H.AutoSize = True
		Me._ChkB_24H.Checked = True
		Me._ChkB_24H.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_24H.Enabled = False
		Me._ChkB_24H.Location = New System.Drawing.Point(9, 32)
		Me._ChkB_24H.Name = "_ChkB_24H"
		Me._ChkB_24H.Size = New System.Drawing.Size(72, 16)
		Me._ChkB_24H.TabIndex = 2
		Me._ChkB_24H.Text = "24時間制"
		Me._ChkB_24H.UseVisualStyleBackColor = True
		'
		'_ChkB_Chg_Alm
		'
		Me._ChkB_Chg_Alm.AutoSize = True
		Me._ChkB_Chg_Alm.Enabled = False
		Me._ChkB_Chg_Alm.ForeColor = System.Drawing.Color.Blue
		Me._ChkB_Chg_Alm.Location = New System.Drawing.Point(73, 99)
		Me._ChkB_Chg_Alm.Name = "_ChkB_Chg_Alm"
		Me._ChkB_Chg_Alm.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Chg_Alm.TabIndex = 10
		Me._TT.SetToolTip(Me._ChkB_Chg_Alm, "時報のボリュームを変更")
		Me._ChkB_Chg_Alm.UseVisualStyleBackColor = True
		'
		'_ChkB_Chg_MP3
		'
		Me._ChkB_Chg_MP3.AutoSize = True
		Me._ChkB_Chg_MP3.ForeColor = System.Drawing.Color.Maroon
		Me._ChkB_Chg_MP3.Location = New System.Drawing.Point(73, 81)
		Me._ChkB_Chg_MP3.Name = "_ChkB_Chg_MP3"
		Me._ChkB_Chg_MP3.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Chg_MP3.TabIndex = 7
		Me._TT.SetToolTip(Me._ChkB_Chg_MP3, "MP3のボリュームを変更")
		Me._ChkB_Chg_MP3.UseVisualStyleBackColor = True
		'
		'_ChkB_Chg_Tick
		'
		Me._ChkB_Chg_Tick.AutoSize = True
		Me._ChkB_Chg_Tick.Enabled = False
		Me._ChkB_Chg_Tick.ForeColor = System.Drawing.Color.Blue
		Me._ChkB_Chg_Tick.Location = New System.Drawing.Point(73, 119)
		Me._ChkB_Chg_Tick.Name = "_ChkB_Chg_Tick"
		Me._ChkB_Chg_Tick.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Chg_Tick.TabIndex = 12
		Me._TT.SetToolTip(Me._ChkB_Chg_Tick, "時報の間隔を変更")
		Me._ChkB_Chg_Tick.UseVisualStyleBackColor = True
		'
		'_ChkB_Fri
		'
		Me._ChkB_Fri.AutoSize = True
		Me._ChkB_Fri.Checked = True
		Me._ChkB_Fri.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Fri.Enabled = False
		Me._ChkB_Fri.Location = New System.Drawing.Point(175, 155)
		Me._ChkB_Fri.Name = "_ChkB_Fri"
		Me._ChkB_Fri.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Fri.TabIndex = 21
		Me._ChkB_Fri.UseVisualStyleBackColor = True
		'
		'_ChkB_Hov
		'
		Me._ChkB_Hov.AutoSize = True
		Me._ChkB_Hov.Enabled = False
		Me._ChkB_Hov.Location = New System.Drawing.Point(216, 46)
		Me._ChkB_Hov.Name = "_ChkB_Hov"
		Me._ChkB_Hov.Size = New System.Drawing.Size(82, 16)
		Me._ChkB_Hov.TabIndex = 8
		Me._ChkB_Hov.Text = "ホバーシーク"
		Me._ChkB_Hov.UseVisualStyleBackColor = True
		'
		'_ChkB_InfWin
		'
		Me._ChkB_InfWin.AutoSize = True
		Me._ChkB_InfWin.Checked = True
		Me._ChkB_InfWin.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_InfWin.Location = New System.Drawing.Point(7, 46)
		Me._ChkB_InfWin.Name = "_ChkB_InfWin"
		Me._ChkB_InfWin.Size = New System.Drawing.Size(91, 16)
		Me._ChkB_InfWin.TabIndex = 3
		Me._ChkB_InfWin.Text = "曲名ウィンドウ"
		Me._ChkB_InfWin.UseVisualStyleBackColor = True
		'
		'_ChkB_List
		'
		Me._ChkB_List.AutoSize = True
		Me._ChkB_List.Checked = True
		Me._ChkB_List.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_List.Location = New System.Drawing.Point(7, 30)
		Me._ChkB_List.Name = "_ChkB_List"
		Me._ChkB_List.Size = New System.Drawing.Size(99, 16)
		Me._ChkB_List.TabIndex = 2
		Me._ChkB_List.TabStop = False
		Me._ChkB_List.Text = "プレイリスト表示"
		Me._ChkB_List.UseVisualStyleBackColor = True
		'
		'_ChkB_Mon
		'
		Me._ChkB_Mon.AutoSize = True
		Me._ChkB_Mon.Checked = True
		Me._ChkB_Mon.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Mon.Enabled = False
		Me._ChkB_Mon.Location = New System.Drawing.Point(111, 155)
		Me._ChkB_Mon.Name = "_ChkB_Mon"
		Me._ChkB_Mon.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Mon.TabIndex = 17
		Me._ChkB_Mon.UseVisualStyleBackColor = True
		'
		'_ChkB_Mute_Alm
		'
		Me._ChkB_Mute_Alm.AutoSize = True
		Me._ChkB_Mute_Alm.Enabled = False
		Me._ChkB_Mute_Alm.ForeColor = System.Drawing.Color.Blue
		Me._ChkB_Mute_Alm.Location = New System.Drawing.Point(41, 99)
		Me._ChkB_Mute_Alm.Name = "_ChkB_Mute_Alm"
		Me._ChkB_Mute_Alm.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Mute_Alm.TabIndex = 9
		Me._TT.SetToolTip(Me._ChkB_Mute_Alm, "時報をミュート")
		Me._ChkB_Mute_Alm.UseVisualStyleBackColor = True
		'
		'_ChkB_Mute_MP3
		'
		Me._ChkB_Mute_MP3.AutoSize = True
		Me._ChkB_Mute_MP3.ForeColor = System.Drawing.Color.Maroon
		Me._ChkB_Mute_MP3.Location = New System.Drawing.Point(41, 81)
		Me._ChkB_Mute_MP3.Name = "_ChkB_Mute_MP3"
		Me._ChkB_Mute_MP3.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Mute_MP3.TabIndex = 6
		Me._TT.SetToolTip(Me._ChkB_Mute_MP3, "MP3をミュート")
		Me._ChkB_Mute_MP3.UseVisualStyleBackColor = True
		'
		'_ChkB_PL_Chg
		'
		Me._ChkB_PL_Chg.AutoSize = True
		Me._ChkB_PL_Chg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._ChkB_PL_Chg.Location = New System.Drawing.Point(8, 194)
		Me._ChkB_PL_Chg.Name = "_ChkB_PL_Chg"
		Me._ChkB_PL_Chg.Size = New System.Drawing.Size(48, 16)
		Me._ChkB_PL_Chg.TabIndex = 23
		Me._ChkB_PL_Chg.Text = "変更"
		Me._ChkB_PL_Chg.UseVisualStyleBackColor = True
		'
		'_ChkB_Rand
		'
		Me._ChkB_Rand.AutoSize = True
		Me._ChkB_Rand.Location = New System.Drawing.Point(8, 46)
		Me._ChkB_Rand.Name = "_ChkB_Rand"
		Me._ChkB_Rand.Size = New System.Drawing.Size(60, 16)
		Me._ChkB_Rand.TabIndex = 3
		Me._ChkB_Rand.TabStop = False
		Me._ChkB_Rand.Text = "ランダム"
		Me._TT.SetToolTip(Me._ChkB_Rand, "ﾗﾝﾀﾞﾑにﾘﾋﾟｰﾄ")
		'
		'_ChkB_Rpt_All
		'
		Me._ChkB_Rpt_All.AutoSize = True
		Me._ChkB_Rpt_All.Checked = True
		Me._ChkB_Rpt_All.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Rpt_All.Location = New System.Drawing.Point(8, 14)
		Me._ChkB_Rpt_All.Name = "_ChkB_Rpt_All"
		Me._ChkB_Rpt_All.Size = New System.Drawing.Size(48, 16)
		Me._ChkB_Rpt_All.TabIndex = 1
		Me._ChkB_Rpt_All.TabStop = False
		Me._ChkB_Rpt_All.Text = "全曲"
		Me._TT.SetToolTip(Me._ChkB_Rpt_All, "全曲ﾘﾋﾟｰﾄ")
		'
		'_ChkB_Rpt_Sel
		'
		Me._ChkB_Rpt_Sel.AutoSize = True
		Me._ChkB_Rpt_Sel.Location = New System.Drawing.Point(8, 30)
		Me._ChkB_Rpt_Sel.Name = "_ChkB_Rpt_Sel"
		Me._ChkB_Rpt_Sel.Size = New System.Drawing.Size(48, 16)
		Me._ChkB_Rpt_Sel.TabIndex = 2
		Me._ChkB_Rpt_Sel.TabStop = False
		Me._ChkB_Rpt_Sel.Text = "選択"
		Me._TT.SetToolTip(Me._ChkB_Rpt_Sel, "選択した曲のみﾘﾋﾟｰﾄ")
		'
		'_ChkB_RqVoice
		'
		Me._ChkB_RqVoice.AutoSize = True
		Me._ChkB_RqVoice.Location = New System.Drawing.Point(9, 14)
		Me._ChkB_RqVoice.Name = "_ChkB_RqVoice"
		Me._ChkB_RqVoice.Size = New System.Drawing.Size(48, 16)
		Me._ChkB_RqVoice.TabIndex = 1
		Me._ChkB_RqVoice.Text = "時報"
		Me._ChkB_RqVoice.UseVisualStyleBackColor = True
		'
		'_ChkB_Sat
		'
		Me._ChkB_Sat.AutoSize = True
		Me._ChkB_Sat.Checked = True
		Me._ChkB_Sat.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Sat.Enabled = False
		Me._ChkB_Sat.Location = New System.Drawing.Point(191, 155)
		Me._ChkB_Sat.Name = "_ChkB_Sat"
		Me._ChkB_Sat.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Sat.TabIndex = 22
		Me._ChkB_Sat.UseVisualStyleBackColor = True
		'
		'_ChkB_ShutDown
		'
		Me._ChkB_ShutDown.AutoSize = True
		Me._ChkB_ShutDown.Location = New System.Drawing.Point(216, 30)
		Me._ChkB_ShutDown.Name = "_ChkB_ShutDown"
		Me._ChkB_ShutDown.Size = New System.Drawing.Size(84, 16)
		Me._ChkB_ShutDown.TabIndex = 7
		Me._ChkB_ShutDown.Text = "シャットダウン"
		Me._ChkB_ShutDown.UseVisualStyleBackColor = True
		'
		'_ChkB_Sun
		'
		Me._ChkB_Sun.AutoSize = True
		Me._ChkB_Sun.Checked = True
		Me._ChkB_Sun.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Sun.Enabled = False
		Me._ChkB_Sun.Location = New System.Drawing.Point(95, 155)
		Me._ChkB_Sun.Name = "_ChkB_Sun"
		Me._ChkB_Sun.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Sun.TabIndex = 16
		Me._ChkB_Sun.UseVisualStyleBackColor = True
		'
		'_ChkB_Term
		'
		Me._ChkB_Term.AutoSize = True
		Me._ChkB_Term.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._ChkB_Term.Location = New System.Drawing.Point(73, 136)
		Me._ChkB_Term.Name = "_ChkB_Term"
		Me._ChkB_Term.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Term.TabIndex = 14
		Me._TT.SetToolTip(Me._ChkB_Term, "プログラムの終了")
		Me._ChkB_Term.UseVisualStyleBackColor = True
		'
		'_ChkB_Thr
		'
		Me._ChkB_Thr.AutoSize = True
		Me._ChkB_Thr.Checked = True
		Me._ChkB_Thr.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Thr.Enabled = False
		Me._ChkB_Thr.Location = New System.Drawing.Point(159, 155)
		Me._ChkB_Thr.Name = "_ChkB_Thr"
		Me._ChkB_Thr.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Thr.TabIndex = 20
		Me._ChkB_Thr.UseVisualStyleBackColor = True
		'
		'_ChkB_Title
		'
		Me._ChkB_Title.AutoSize = True
		Me._ChkB_Title.Checked = True
		Me._ChkB_Title.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Title.Location = New System.Drawing.Point(7, 14)
		Me._ChkB_Title.Name = "_ChkB_Title"
		Me._ChkB_Title.Size = New System.Drawing.Size(103, 16)
		Me._ChkB_Title.TabIndex = 1
		Me._ChkB_Title.TabStop = False
		Me._ChkB_Title.Text = "タイトルバー表示"
		Me._ChkB_Title.UseVisualStyleBackColor = True
		'
		'_ChkB_Top
		'
		Me._ChkB_Top.AutoSize = True
		Me._ChkB_Top.Location = New System.Drawing.Point(118, 30)
		Me._ChkB_Top.Name = "_ChkB_Top"
		Me._ChkB_Top.Size = New System.Drawing.Size(60, 16)
		Me._ChkB_Top.TabIndex = 5
		Me._ChkB_Top.Text = "最前面"
		Me._ChkB_Top.UseVisualStyleBackColor = True
		'
		'_ChkB_Tray_Start
		'
		Me._ChkB_Tray_Start.AutoSize = True
		Me._ChkB_Tray_Start.Location = New System.Drawing.Point(118, 14)
		Me._ChkB_Tray_Start.Name = "_ChkB_Tray_Start"
		Me._ChkB_Tray_Start.Size = New System.Drawing.Size(83, 16)
		Me._ChkB_Tray_Start.TabIndex = 4
		Me._ChkB_Tray_Start.TabStop = False
		Me._ChkB_Tray_Start.Text = "トレイに起動"
		Me._ChkB_Tray_Start.UseVisualStyleBackColor = True
		'
		'_ChkB_Tue
		'
		Me._ChkB_Tue.AutoSize = True
		Me._ChkB_Tue.Checked = True
		Me._ChkB_Tue.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Tue.Enabled = False
		Me._ChkB_Tue.Location = New System.Drawing.Point(127, 155)
		Me._ChkB_Tue.Name = "_ChkB_Tue"
		Me._ChkB_Tue.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Tue.TabIndex = 18
		Me._ChkB_Tue.UseVisualStyleBackColor = True
		'
		'_ChkB_Wed
		'
		Me._ChkB_Wed.AutoSize = True
		Me._ChkB_Wed.Checked = True
		Me._ChkB_Wed.CheckState = System.Windows.Forms.CheckState.Checked
		Me._ChkB_Wed.Enabled = False
		Me._ChkB_Wed.Location = New System.Drawing.Point(143, 155)
		Me._ChkB_Wed.Name = "_ChkB_Wed"
		Me._ChkB_Wed.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Wed.TabIndex = 19
		Me._ChkB_Wed.UseVisualStyleBackColor = True
		'
		'_ChkB_Yobi
		'
		Me._ChkB_Yobi.AutoSize = True
		Me._ChkB_Yobi.ForeColor = System.Drawing.Color.Blue
		Me._ChkB_Yobi.Location = New System.Drawing.Point(73, 154)
		Me._ChkB_Yobi.Name = "_ChkB_Yobi"
		Me._ChkB_Yobi.Size = New System.Drawing.Size(15, 14)
		Me._ChkB_Yobi.TabIndex = 15
		Me._TT.SetToolTip(Me._ChkB_Yobi, "曜日指定する")
		Me._ChkB_Yobi.UseVisualStyleBackColor = True
		'
		'_ChkB_Yotei
		'
		Me._ChkB_Yotei.AutoSize = True
		Me._ChkB_Yotei.Location = New System.Drawing.Point(216, 14)
		Me._ChkB_Yotei.Name = "_ChkB_Yotei"
		Me._ChkB_Yotei.Size = New System.Drawing.Size(72, 16)
		Me._ChkB_Yotei.TabIndex = 6
		Me._ChkB_Yotei.Text = "予定読込"
		Me._ChkB_Yotei.UseVisualStyleBackColor = True
		'
		'_FLB_Title
		'
		Me._FLB_Title.BackColor = System.Drawing.Color.LightYellow
		Me._FLB_Title.Dock = System.Windows.Forms.DockStyle.Fill
		Me._FLB_Title.FormattingEnabled = True
		Me._FLB_Title.HorizontalScrollbar = True
		Me._FLB_Title.IntegralHeight = False
		Me._FLB_Title.ItemHeight = 12
		Me._FLB_Title.Location = New System.Drawing.Point(0, 0)
		Me._FLB_Title.Name = "_FLB_Title"
		Me._FLB_Title.OzDirectory = Nothing
		Me._FLB_Title.OzEnableZip = False
		Me._FLB_Title.OzExtensions = New String() {".mp3", ".wav", ".mid", ".wma"}
		Me._FLB_Title.OzFileOnly = True
		Me._FLB_Title.OzFolderOnly = False
		Me._FLB_Title.OzSelectedIndex = 0
		Me._FLB_Title.OzSelectedItem = Nothing
		Me._FLB_Title.OzSortByExtension = False
		Me._FLB_Title.OzSortByName = True
		Me._FLB_Title.ScrollAlwaysVisible = True
		Me._FLB_Title.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me._FLB_Title.Size = New System.Drawing.Size(303, 99)
		Me._FLB_Title.TabIndex = 2
		Me._FLB_Title.TabStop = False
		'
		'_GB_Alm
		'
		Me._GB_Alm.Controls.Add(Me._B_Test)
		Me._GB_Alm.Controls.Add(Me._ChkB_24H)
		Me._GB_Alm.Controls.Add(Me._ChkB_RqVoice)
		Me._GB_Alm.Controls.Add(Me._SB_Alm_Base)
		Me._GB_Alm.Controls.Add(Me._UD_Base_Int_M)
		Me._GB_Alm.Controls.Add(Me._L_2_05)
		Me._GB_Alm.Controls.Add(Me._L_2_06)
		Me._GB_Alm.Controls.Add(Me._L_2_15)
		Me._GB_Alm.Controls.Add(Me._L_Vol_Tim)
		Me._GB_Alm.Location = New System.Drawing.Point(9, 4)
		Me._GB_Alm.Name = "_GB_Alm"
		Me._GB_Alm.Size = New System.Drawing.Size(159, 133)
		Me._GB_Alm.TabIndex = 12
		Me._GB_Alm.TabStop = False
		Me._GB_Alm.Text = "時報"
		'
		'_SB_Alm_Base
		'
		Me._SB_Alm_Base.Enabled = False
		Me._SB_Alm_Base.Location = New System.Drawing.Point(9, 68)
		Me._SB_Alm_Base.Maximum = 109
		Me._SB_Alm_Base.Name = "_SB_Alm_Base"
		Me._SB_Alm_Base.Size = New System.Drawing.Size(143, 10)
		Me._SB_Alm_Base.TabIndex = 3
		Me._TT.SetToolTip(Me._SB_Alm_Base, "時報のボリューム")
		'
		'_UD_Base_Int_M
		'
		Me._UD_Base_Int_M.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_Base_Int_M.AllowKeyInput = True
		Me._UD_Base_Int_M.AutoIncrement = True
		Me._UD_Base_Int_M.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_Base_Int_M.BackColor = System.Drawing.SystemColors.Window
		Me._UD_Base_Int_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_Base_Int_M.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
		Me._UD_Base_Int_M.DecimalPlaces = 0
		Me._UD_Base_Int_M.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
		Me._UD_Base_Int_M.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_Base_Int_M.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_Base_Int_M.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Base_Int_M.InputType = OzUD.OzUD.EnumInputType.ANY
		Me._UD_Base_Int_M.InsertMode = True
		Me._UD_Base_Int_M.IntDate = 0
		Me._UD_Base_Int_M.IntTime = 0
		Me._UD_Base_Int_M.Location = New System.Drawing.Point(37, 83)
		Me._UD_Base_Int_M.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_Base_Int_M.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me._UD_Base_Int_M.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Base_Int_M.Name = "_UD_Base_Int_M"
		Me._UD_Base_Int_M.PaddingZeroLength = 0
		Me._UD_Base_Int_M.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Base_Int_M.SelectionColor = System.Drawing.Color.RoyalBlue
		Me._UD_Base_Int_M.Size = New System.Drawing.Size(48, 21)
		Me._UD_Base_Int_M.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_Base_Int_M.TabIndex = 4
		Me._UD_Base_Int_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_Base_Int_M.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_Base_Int_M, "時報の間隔(分)")
		Me._UD_Base_Int_M.Value = New Decimal(New Integer() {30, 0, 0, 0})
		Me._UD_Base_Int_M.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.MinMax
		'
		'_L_2_05
		'
		Me._L_2_05.AutoSize = True
		Me._L_2_05.Location = New System.Drawing.Point(7, 51)
		Me._L_2_05.Name = "_L_2_05"
		Me._L_2_05.Size = New System.Drawing.Size(50, 12)
		Me._L_2_05.TabIndex = 43
		Me._L_2_05.Text = "ボリューム"
		'
		'_L_2_06
		'
		Me._L_2_06.AutoSize = True
		Me._L_2_06.ForeColor = System.Drawing.Color.Black
		Me._L_2_06.Location = New System.Drawing.Point(8, 87)
		Me._L_2_06.Name = "_L_2_06"
		Me._L_2_06.Size = New System.Drawing.Size(29, 12)
		Me._L_2_06.TabIndex = 56
		Me._L_2_06.Text = "間隔"
		'
		'_L_2_15
		'
		Me._L_2_15.AutoSize = True
		Me._L_2_15.ForeColor = System.Drawing.Color.Black
		Me._L_2_15.Location = New System.Drawing.Point(85, 87)
		Me._L_2_15.Name = "_L_2_15"
		Me._L_2_15.Size = New System.Drawing.Size(17, 12)
		Me._L_2_15.TabIndex = 53
		Me._L_2_15.Text = "分"
		'
		'_L_Vol_Tim
		'
		Me._L_Vol_Tim.AutoSize = True
		Me._L_Vol_Tim.Location = New System.Drawing.Point(135, 54)
		Me._L_Vol_Tim.Name = "_L_Vol_Tim"
		Me._L_Vol_Tim.Size = New System.Drawing.Size(17, 12)
		Me._L_Vol_Tim.TabIndex = 57
		Me._L_Vol_Tim.Text = "00"
		'
		'_GB_Gen
		'
		Me._GB_Gen.Controls.Add(Me._ChkB_Hov)
		Me._GB_Gen.Controls.Add(Me._ChkB_InfWin)
		Me._GB_Gen.Controls.Add(Me._ChkB_List)
		Me._GB_Gen.Controls.Add(Me._ChkB_ShutDown)
		Me._GB_Gen.Controls.Add(Me._ChkB_Title)
		Me._GB_Gen.Controls.Add(Me._ChkB_Top)
		Me._GB_Gen.Controls.Add(Me._ChkB_Tray_Start)
		Me._GB_Gen.Controls.Add(Me._ChkB_Yotei)
		Me._GB_Gen.Location = New System.Drawing.Point(94, 8)
		Me._GB_Gen.Name = "_GB_Gen"
		Me._GB_Gen.Size = New System.Drawing.Size(306, 65)
		Me._GB_Gen.TabIndex = 2
		Me._GB_Gen.TabStop = False
		'
		'_GB_InfWin_Size
		'
		Me._GB_InfWin_Size.Controls.Add(Me._RB_InfWin_L)
		Me._GB_InfWin_Size.Controls.Add(Me._RB_InfWin_S)
		Me._GB_InfWin_Size.Location = New System.Drawing.Point(8, 129)
		Me._GB_InfWin_Size.Name = "_GB_InfWin_Size"
		Me._GB_InfWin_Size.Size = New System.Drawing.Size(128, 40)
		Me._GB_InfWin_Size.TabIndex = 6
		Me._GB_InfWin_Size.TabStop = False
		Me._GB_InfWin_Size.Text = "曲名ウィンドウサイズ"
		'
		'_RB_InfWin_L
		'
		Me._RB_InfWin_L.AutoSize = True
		Me._RB_InfWin_L.Location = New System.Drawing.Point(68, 18)
		Me._RB_InfWin_L.Name = "_RB_InfWin_L"
		Me._RB_InfWin_L.Size = New System.Drawing.Size(35, 16)
		Me._RB_InfWin_L.TabIndex = 2
		Me._RB_InfWin_L.Text = "大"
		Me._RB_InfWin_L.UseVisualStyleBackColor = True
		'
		'_RB_InfWin_S
		'
		Me._RB_InfWin_S.AutoSize = True
		Me._RB_InfWin_S.Checked = True
		Me._RB_InfWin_S.Location = New System.Drawing.Point(15, 18)
		Me._RB_InfWin_S.Name = "_RB_InfWin_S"
		Me._RB_InfWin_S.Size = New System.Drawing.Size(35, 16)
		Me._RB_InfWin_S.TabIndex = 1
		Me._RB_InfWin_S.TabStop = True
		Me._RB_InfWin_S.Text = "小"
		Me._RB_InfWin_S.UseVisualStyleBackColor = True
		'
		'_GB_Rpt
		'
		Me._GB_Rpt.Controls.Add(Me._ChkB_Rand)
		Me._GB_Rpt.Controls.Add(Me._ChkB_Rpt_All)
		Me._GB_Rpt.Controls.Add(Me._ChkB_Rpt_Sel)
		Me._GB_Rpt.Location = New System.Drawing.Point(8, 8)
		Me._GB_Rpt.Name = "_GB_Rpt"
		Me._GB_Rpt.Size = New System.Drawing.Size(80, 66)
		Me._GB_Rpt.TabIndex = 1
		Me._GB_Rpt.TabStop = False
		Me._GB_Rpt.Text = "リピート"
		'
		'_GB_Zone
		'
		Me._GB_Zone.Controls.Add(Me._B_Upd_Item_Zone)
		Me._GB_Zone.Controls.Add(Me._CbBx_Zone_Item)
		Me._GB_Zone.Controls.Add(Me._CbBx_PL_Zone)
		Me._GB_Zone.Controls.Add(Me._ChkB_Chg_Tick)
		Me._GB_Zone.Controls.Add(Me._ChkB_Chg_Alm)
		Me._GB_Zone.Controls.Add(Me._ChkB_Chg_MP3)
		Me._GB_Zone.Controls.Add(Me._ChkB_Fri)
		Me._GB_Zone.Controls.Add(Me._ChkB_Mon)
		Me._GB_Zone.Controls.Add(Me._ChkB_Mute_Alm)
		Me._GB_Zone.Controls.Add(Me._ChkB_Mute_MP3)
		Me._GB_Zone.Controls.Add(Me._ChkB_PL_Chg)
		Me._GB_Zone.Controls.Add(Me._ChkB_Sat)
		Me._GB_Zone.Controls.Add(Me._ChkB_Sun)
		Me._GB_Zone.Controls.Add(Me._ChkB_Term)
		Me._GB_Zone.Controls.Add(Me._ChkB_Thr)
		Me._GB_Zone.Controls.Add(Me._ChkB_Tue)
		Me._GB_Zone.Controls.Add(Me._ChkB_Wed)
		Me._GB_Zone.Controls.Add(Me._ChkB_Yobi)
		Me._GB_Zone.Controls.Add(Me._SB_Alm)
		Me._GB_Zone.Controls.Add(Me._SB_MP3)
		Me._GB_Zone.Controls.Add(Me._UD_ET_Zn)
		Me._GB_Zone.Controls.Add(Me._UD_Int_M)
		Me._GB_Zone.Controls.Add(Me._UD_ST_Zn)
		Me._GB_Zone.Controls.Add(Me._L_2_01)
		Me._GB_Zone.Controls.Add(Me._L_2_07)
		Me._GB_Zone.Controls.Add(Me._L_2_08)
		Me._GB_Zone.Controls.Add(Me._L_2_09)
		Me._GB_Zone.Controls.Add(Me._L_2_10)
		Me._GB_Zone.Controls.Add(Me._L_2_11)
		Me._GB_Zone.Controls.Add(Me._L_2_12)
		Me._GB_Zone.Controls.Add(Me._L_2_13)
		Me._GB_Zone.Controls.Add(Me._L_2_14)
		Me._GB_Zone.Controls.Add(Me._L_2_16)
		Me._GB_Zone.Controls.Add(Me._L_2_19)
		Me._GB_Zone.Controls.Add(Me._L_Vol_Alm_Zone)
		Me._GB_Zone.Controls.Add(Me._L_Vol_MP3_Zone)
		Me._GB_Zone.Location = New System.Drawing.Point(174, 4)
		Me._GB_Zone.Name = "_GB_Zone"
		Me._GB_Zone.Size = New System.Drawing.Size(260, 234)
		Me._GB_Zone.TabIndex = 10
		Me._GB_Zone.TabStop = False
		Me._GB_Zone.Text = "ゾーン設定"
		'
		'_SB_Alm
		'
		Me._SB_Alm.Enabled = False
		Me._SB_Alm.Location = New System.Drawing.Point(89, 101)
		Me._SB_Alm.Maximum = 109
		Me._SB_Alm.Name = "_SB_Alm"
		Me._SB_Alm.Size = New System.Drawing.Size(132, 10)
		Me._SB_Alm.TabIndex = 11
		Me._TT.SetToolTip(Me._SB_Alm, "時報のボリューム")
		'
		'_SB_MP3
		'
		Me._SB_MP3.Location = New System.Drawing.Point(89, 83)
		Me._SB_MP3.Maximum = 109
		Me._SB_MP3.Name = "_SB_MP3"
		Me._SB_MP3.Size = New System.Drawing.Size(132, 10)
		Me._SB_MP3.TabIndex = 8
		Me._TT.SetToolTip(Me._SB_MP3, "MP3のボリューム")
		'
		'_UD_ET_Zn
		'
		Me._UD_ET_Zn.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_ET_Zn.AllowKeyInput = True
		Me._UD_ET_Zn.AutoIncrement = True
		Me._UD_ET_Zn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_ET_Zn.BackColor = System.Drawing.SystemColors.Window
		Me._UD_ET_Zn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_ET_Zn.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
		Me._UD_ET_Zn.DecimalPlaces = 0
		Me._UD_ET_Zn.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
		Me._UD_ET_Zn.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_ET_Zn.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_ET_Zn.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_ET_Zn.InputType = OzUD.OzUD.EnumInputType.TIME
		Me._UD_ET_Zn.InsertMode = False
		Me._UD_ET_Zn.IntDate = 0
		Me._UD_ET_Zn.IntTime = 0
		Me._UD_ET_Zn.Location = New System.Drawing.Point(113, 39)
		Me._UD_ET_Zn.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_ET_Zn.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
		Me._UD_ET_Zn.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ET_Zn.Name = "_UD_ET_Zn"
		Me._UD_ET_Zn.PaddingZeroLength = 0
		Me._UD_ET_Zn.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ET_Zn.SelectionColor = System.Drawing.Color.RoyalBlue
		Me._UD_ET_Zn.Size = New System.Drawing.Size(89, 21)
		Me._UD_ET_Zn.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_ET_Zn.TabIndex = 4
		Me._UD_ET_Zn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_ET_Zn.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_ET_Zn, "ゾーン終了時刻")
		Me._UD_ET_Zn.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ET_Zn.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.MinMax
		'
		'_UD_Int_M
		'
		Me._UD_Int_M.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_Int_M.AllowKeyInput = True
		Me._UD_Int_M.AutoIncrement = True
		Me._UD_Int_M.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_Int_M.BackColor = System.Drawing.SystemColors.Window
		Me._UD_Int_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_Int_M.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
		Me._UD_Int_M.DecimalPlaces = 0
		Me._UD_Int_M.Enabled = False
		Me._UD_Int_M.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
		Me._UD_Int_M.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_Int_M.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_Int_M.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Int_M.InputType = OzUD.OzUD.EnumInputType.ANY
		Me._UD_Int_M.InsertMode = True
		Me._UD_Int_M.IntDate = 0
		Me._UD_Int_M.IntTime = 0
		Me._UD_Int_M.Location = New System.Drawing.Point(93, 114)
		Me._UD_Int_M.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_Int_M.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
		Me._UD_Int_M.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Int_M.Name = "_UD_Int_M"
		Me._UD_Int_M.PaddingZeroLength = 0
		Me._UD_Int_M.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Int_M.SelectionColor = System.Drawing.Color.RoyalBlue
		Me._UD_Int_M.Size = New System.Drawing.Size(48, 21)
		Me._UD_Int_M.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_Int_M.TabIndex = 13
		Me._UD_Int_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_Int_M.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_Int_M, "時報の間隔(分)")
		Me._UD_Int_M.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Int_M.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.MinMax
		'
		'_UD_ST_Zn
		'
		Me._UD_ST_Zn.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_ST_Zn.AllowKeyInput = True
		Me._UD_ST_Zn.AutoIncrement = True
		Me._UD_ST_Zn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_ST_Zn.BackColor = System.Drawing.SystemColors.Window
		Me._UD_ST_Zn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_ST_Zn.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
		Me._UD_ST_Zn.DecimalPlaces = 0
		Me._UD_ST_Zn.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
		Me._UD_ST_Zn.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_ST_Zn.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_ST_Zn.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_ST_Zn.InputType = OzUD.OzUD.EnumInputType.TIME
		Me._UD_ST_Zn.InsertMode = False
		Me._UD_ST_Zn.IntDate = 0
		Me._UD_ST_Zn.IntTime = 0
		Me._UD_ST_Zn.Location = New System.Drawing.Point(7, 39)
		Me._UD_ST_Zn.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_ST_Zn.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
		Me._UD_ST_Zn.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ST_Zn.Name = "_UD_ST_Zn"
		Me._UD_ST_Zn.PaddingZeroLength = 0
		Me._UD_ST_Zn.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ST_Zn.SelectionColor = System.Drawing.Color.RoyalBlue
		Me._UD_ST_Zn.Size = New System.Drawing.Size(89, 21)
		Me._UD_ST_Zn.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_ST_Zn.TabIndex = 2
		Me._UD_ST_Zn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_ST_Zn.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_ST_Zn, "ゾーン開始時刻")
		Me._UD_ST_Zn.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_ST_Zn.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.MinMax
		'
		'_L_2_01
		'
		Me._L_2_01.AutoSize = True
		Me._L_2_01.ForeColor = System.Drawing.SystemColors.WindowText
		Me._L_2_01.Location = New System.Drawing.Point(96, 43)
		Me._L_2_01.Name = "_L_2_01"
		Me._L_2_01.Size = New System.Drawing.Size(17, 12)
		Me._L_2_01.TabIndex = 31
		Me._L_2_01.Text = "～"
		'
		'_L_2_07
		'
		Me._L_2_07.AutoSize = True
		Me._L_2_07.ForeColor = System.Drawing.Color.Black
		Me._L_2_07.Location = New System.Drawing.Point(94, 139)
		Me._L_2_07.Name = "_L_2_07"
		Me._L_2_07.Size = New System.Drawing.Size(113, 12)
		Me._L_2_07.TabIndex = 59
		Me._L_2_07.Text = "日 月 火 水 木 金 土"
		'
		'_L_2_08
		'
		Me._L_2_08.AutoSize = True
		Me._L_2_08.ForeColor = System.Drawing.Color.Black
		Me._L_2_08.Location = New System.Drawing.Point(16, 155)
		Me._L_2_08.Name = "_L_2_08"
		Me._L_2_08.Size = New System.Drawing.Size(53, 12)
		Me._L_2_08.TabIndex = 61
		Me._L_2_08.Text = "曜日指定"
		'
		'_L_2_09
		'
		Me._L_2_09.AutoSize = True
		Me._L_2_09.ForeColor = System.Drawing.Color.Maroon
		Me._L_2_09.Location = New System.Drawing.Point(5, 82)
		Me._L_2_09.Name = "_L_2_09"
		Me._L_2_09.Size = New System.Drawing.Size(27, 12)
		Me._L_2_09.TabIndex = 44
		Me._L_2_09.Text = "MP3"
		'
		'_L_2_10
		'
		Me._L_2_10.AutoSize = True
		Me._L_2_10.ForeColor = System.Drawing.Color.Blue
		Me._L_2_10.Location = New System.Drawing.Point(144, 119)
		Me._L_2_10.Name = "_L_2_10"
		Me._L_2_10.Size = New System.Drawing.Size(17, 12)
		Me._L_2_10.TabIndex = 14
		Me._L_2_10.Text = "分"
		'
		'_L_2_11
		'
		Me._L_2_11.AutoSize = True
		Me._L_2_11.ForeColor = System.Drawing.Color.Blue
		Me._L_2_11.Location = New System.Drawing.Point(6, 100)
		Me._L_2_11.Name = "_L_2_11"
		Me._L_2_11.Size = New System.Drawing.Size(29, 12)
		Me._L_2_11.TabIndex = 45
		Me._L_2_11.Text = "時報"
		'
		'_L_2_12
		'
		Me._L_2_12.AutoSize = True
		Me._L_2_12.Location = New System.Drawing.Point(31, 66)
		Me._L_2_12.Name = "_L_2_12"
		Me._L_2_12.Size = New System.Drawing.Size(30, 12)
		Me._L_2_12.TabIndex = 47
		Me._L_2_12.Text = "ﾐｭｰﾄ"
		'
		'_L_2_13
		'
		Me._L_2_13.AutoSize = True
		Me._L_2_13.ForeColor = System.Drawing.Color.Blue
		Me._L_2_13.Location = New System.Drawing.Point(36, 120)
		Me._L_2_13.Name = "_L_2_13"
		Me._L_2_13.Size = New System.Drawing.Size(29, 12)
		Me._L_2_13.TabIndex = 48
		Me._L_2_13.Text = "間隔"
		'
		'_L_2_14
		'
		Me._L_2_14.AutoSize = True
		Me._L_2_14.Location = New System.Drawing.Point(67, 66)
		Me._L_2_14.Name = "_L_2_14"
		Me._L_2_14.Size = New System.Drawing.Size(29, 12)
		Me._L_2_14.TabIndex = 51
		Me._L_2_14.Text = "変更"
		'
		'_L_2_16
		'
		Me._L_2_16.AutoSize = True
		Me._L_2_16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._L_2_16.Location = New System.Drawing.Point(36, 137)
		Me._L_2_16.Name = "_L_2_16"
		Me._L_2_16.Size = New System.Drawing.Size(29, 12)
		Me._L_2_16.TabIndex = 64
		Me._L_2_16.Text = "終了"
		'
		'_L_2_19
		'
		Me._L_2_19.AutoSize = True
		Me._L_2_19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._L_2_19.Location = New System.Drawing.Point(6, 176)
		Me._L_2_19.Name = "_L_2_19"
		Me._L_2_19.Size = New System.Drawing.Size(56, 12)
		Me._L_2_19.TabIndex = 66
		Me._L_2_19.Text = "プレイリスト"
		'
		'_L_Vol_Alm_Zone
		'
		Me._L_Vol_Alm_Zone.AutoSize = True
		Me._L_Vol_Alm_Zone.Location = New System.Drawing.Point(224, 99)
		Me._L_Vol_Alm_Zone.Name = "_L_Vol_Alm_Zone"
		Me._L_Vol_Alm_Zone.Size = New System.Drawing.Size(17, 12)
		Me._L_Vol_Alm_Zone.TabIndex = 62
		Me._L_Vol_Alm_Zone.Text = "00"
		'
		'_L_Vol_MP3_Zone
		'
		Me._L_Vol_MP3_Zone.AutoSize = True
		Me._L_Vol_MP3_Zone.Location = New System.Drawing.Point(224, 81)
		Me._L_Vol_MP3_Zone.Name = "_L_Vol_MP3_Zone"
		Me._L_Vol_MP3_Zone.Size = New System.Drawing.Size(17, 12)
		Me._L_Vol_MP3_Zone.TabIndex = 58
		Me._L_Vol_MP3_Zone.Text = "00"
		'
		'_LB_PL_Make
		'
		Me._LB_PL_Make.AllowDrop = True
		Me._LB_PL_Make.Dock = System.Windows.Forms.DockStyle.Fill
		Me._LB_PL_Make.FormattingEnabled = True
		Me._LB_PL_Make.HorizontalScrollbar = True
		Me._LB_PL_Make.IntegralHeight = False
		Me._LB_PL_Make.ItemHeight = 12
		Me._LB_PL_Make.Location = New System.Drawing.Point(0, 0)
		Me._LB_PL_Make.Name = "_LB_PL_Make"
		Me._LB_PL_Make.ScrollAlwaysVisible = True
		Me._LB_PL_Make.Size = New System.Drawing.Size(303, 110)
		Me._LB_PL_Make.TabIndex = 9
		'
		'_L_2_17
		'
		Me._L_2_17.AutoSize = True
		Me._L_2_17.Location = New System.Drawing.Point(6, 83)
		Me._L_2_17.Name = "_L_2_17"
		Me._L_2_17.Size = New System.Drawing.Size(75, 12)
		Me._L_2_17.TabIndex = 59
		Me._L_2_17.Text = "予定表の場所"
		'
		'_L_2_18
		'
		Me._L_2_18.AutoSize = True
		Me._L_2_18.Location = New System.Drawing.Point(30, 107)
		Me._L_2_18.Name = "_L_2_18"
		Me._L_2_18.Size = New System.Drawing.Size(47, 12)
		Me._L_2_18.TabIndex = 62
		Me._L_2_18.Text = "オフセット"
		Me._TT.SetToolTip(Me._L_2_18, "曲名ウィンドウのオフセット")
		'
		'_L_2_20
		'
		Me._L_2_20.AutoSize = True
		Me._L_2_20.Location = New System.Drawing.Point(132, 107)
		Me._L_2_20.Name = "_L_2_20"
		Me._L_2_20.Size = New System.Drawing.Size(42, 12)
		Me._L_2_20.TabIndex = 65
		Me._L_2_20.Text = "ピクセル"
		'
		'_L_2_21
		'
		Me._L_2_21.AutoSize = True
		Me._L_2_21.Location = New System.Drawing.Point(-3, 177)
		Me._L_2_21.Name = "_L_2_21"
		Me._L_2_21.Size = New System.Drawing.Size(80, 12)
		Me._L_2_21.TabIndex = 70
		Me._L_2_21.Text = "基本プレイリスト"
		'
		'_L_ShutDown
		'
		Me._L_ShutDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._L_ShutDown.Location = New System.Drawing.Point(13, 212)
		Me._L_ShutDown.Name = "_L_ShutDown"
		Me._L_ShutDown.Size = New System.Drawing.Size(75, 12)
		Me._L_ShutDown.TabIndex = 60
		Me._L_ShutDown.Text = "_"
		Me._L_ShutDown.Visible = False
		'
		'_SC1
		'
		Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
		Me._SC1.IsSplitterFixed = True
		Me._SC1.Location = New System.Drawing.Point(0, 0)
		Me._SC1.Margin = New System.Windows.Forms.Padding(0)
		Me._SC1.Name = "_SC1"
		Me._SC1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'_SC1.Panel1
		'
		Me._SC1.Panel1.Controls.Add(Me._TC_Setting)
		'
		'_SC1.Panel2
		'
		Me._SC1.Panel2.Controls.Add(Me._B_OK)
		Me._SC1.Panel2.Controls.Add(Me._B_Cnl)
		Me._SC1.Size = New System.Drawing.Size(450, 304)
		Me._SC1.SplitterDistance = 273
		Me._SC1.SplitterWidth = 1
		Me._SC1.TabIndex = 65
		'
		'_TC_Setting
		'
		Me._TC_Setting.Controls.Add(Me._TP_File)
		Me._TC_Setting.Controls.Add(Me._TP_Other)
		Me._TC_Setting.Controls.Add(Me._TP_Opt)
		Me._TC_Setting.Dock = System.Windows.Forms.DockStyle.Fill
		Me._TC_Setting.Location = New System.Drawing.Point(0, 0)
		Me._TC_Setting.Name = "_TC_Setting"
		Me._TC_Setting.SelectedIndex = 0
		Me._TC_Setting.Size = New System.Drawing.Size(450, 273)
		Me._TC_Setting.TabIndex = 64
		'
		'_TP_File
		'
		Me._TP_File.Controls.Add(Me._SC2)
		Me._TP_File.Location = New System.Drawing.Point(4, 22)
		Me._TP_File.Name = "_TP_File"
		Me._TP_File.Padding = New System.Windows.Forms.Padding(3)
		Me._TP_File.Size = New System.Drawing.Size(442, 247)
		Me._TP_File.TabIndex = 0
		Me._TP_File.Text = "プレイリスト作成"
		Me._TP_File.UseVisualStyleBackColor = True
		'
		'_SC2
		'
		Me._SC2.BackColor = System.Drawing.Color.Blue
		Me._SC2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC2.Location = New System.Drawing.Point(3, 3)
		Me._SC2.Margin = New System.Windows.Forms.Padding(0)
		Me._SC2.Name = "_SC2"
		'
		'_SC2.Panel1
		'
		Me._SC2.Panel1.Controls.Add(Me._TV)
		'
		'_SC2.Panel2
		'
		Me._SC2.Panel2.Controls.Add(Me._SC3)
		Me._SC2.Size = New System.Drawing.Size(436, 241)
		Me._SC2.SplitterDistance = 130
		Me._SC2.SplitterWidth = 3
		Me._SC2.TabIndex = 2
		'
		'_TV
		'
		Me._TV.AllowDrop = True
		Me._TV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._TV.CheckBoxes = False
		Me._TV.Dock = System.Windows.Forms.DockStyle.Fill
		Me._TV.FullRowSelect = False
		Me._TV.HideSelection = False
		Me._TV.ImageIndex = 0
		Me._TV.ImageKey = ""
		Me._TV.Indent = 19
		Me._TV.ItemHeight = 16
		Me._TV.LabelEdit = False
		Me._TV.LineColor = System.Drawing.Color.Black
		Me._TV.Location = New System.Drawing.Point(0, 0)
		Me._TV.Name = "_TV"
		Me._TV.OzEnableHover = False
		Me._TV.OzEnableThumb = False
		Me._TV.OzEnableZip = False
		Me._TV.OzSelectedDirectory = Nothing
		Me._TV.OzSelectedDrive = "c"
		Me._TV.PathSeparator = "\"
		Me._TV.Scrollable = True
		Me._TV.SelectedImageIndex = 0
		Me._TV.SelectedImageKey = ""
		Me._TV.SelectedNode = Nothing
		Me._TV.ShowLines = True
		Me._TV.ShowNodeToolTips = True
		Me._TV.ShowPlusMinus = True
		Me._TV.ShowRootLines = True
		Me._TV.Size = New System.Drawing.Size(130, 241)
		Me._TV.StateImageList = Nothing
		Me._TV.TabIndex = 0
		Me._TV.TreeViewNodeSorter = Nothing
		'
		'_SC3
		'
		Me._SC3.BackColor = System.Drawing.SystemColors.Control
		Me._SC3.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC3.Location = New System.Drawing.Point(0, 0)
		Me._SC3.Margin = New System.Windows.Forms.Padding(0)
		Me._SC3.Name = "_SC3"
		Me._SC3.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'_SC3.Panel1
		'
		Me._SC3.Panel1.BackColor = System.Drawing.SystemColors.Control
		Me._SC3.Panel1.Controls.Add(Me._FLB_Title)
		'
		'_SC3.Panel2
		'
		Me._SC3.Panel2.BackColor = System.Drawing.SystemColors.Control
		Me._SC3.Panel2.Controls.Add(Me._SC4)
		Me._SC3.Size = New System.Drawing.Size(303, 241)
		Me._SC3.SplitterDistance = 99
		Me._SC3.SplitterWidth = 3
		Me._SC3.TabIndex = 0
		'
		'_SC4
		'
		Me._SC4.Dock = System.Windows.Forms.DockStyle.Fill
		Me._SC4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
		Me._SC4.IsSplitterFixed = True
		Me._SC4.Location = New System.Drawing.Point(0, 0)
		Me._SC4.Margin = New System.Windows.Forms.Padding(0)
		Me._SC4.Name = "_SC4"
		Me._SC4.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'_SC4.Panel1
		'
		Me._SC4.Panel1.Controls.Add(Me._B_Add_PL_Make)
		Me._SC4.Panel1.Controls.Add(Me._B_Rmv_PL_Make)
		Me._SC4.Panel1.Controls.Add(Me._B_Sel_All_Title)
		Me._SC4.Panel1.Controls.Add(Me._B_Sort_PL_Make)
		Me._SC4.Panel1.Controls.Add(Me._B_Upd_PL_Make)
		Me._SC4.Panel1.Controls.Add(Me._CbBx_PL_Make)
		'
		'_SC4.Panel2
		'
		Me._SC4.Panel2.Controls.Add(Me._LB_PL_Make)
		Me._SC4.Size = New System.Drawing.Size(303, 139)
		Me._SC4.SplitterDistance = 28
		Me._SC4.SplitterWidth = 1
		Me._SC4.TabIndex = 0
		'
		'_TP_Other
		'
		Me._TP_Other.Controls.Add(Me._ChkB_Ogg)
		Me._TP_Other.Controls.Add(Me._ChkB_Flac)
		Me._TP_Other.Controls.Add(Me._B_FBD)
		Me._TP_Other.Controls.Add(Me._CbBx_PL_Dft)
		Me._TP_Other.Controls.Add(Me._GB_InfWin_Size)
		Me._TP_Other.Controls.Add(Me._GB_Gen)
		Me._TP_Other.Controls.Add(Me._GB_Rpt)
		Me._TP_Other.Controls.Add(Me._TB_Scd_Place)
		Me._TP_Other.Controls.Add(Me._UD_Offset)
		Me._TP_Other.Controls.Add(Me._L_2_17)
		Me._TP_Other.Controls.Add(Me._L_2_18)
		Me._TP_Other.Controls.Add(Me._L_2_20)
		Me._TP_Other.Controls.Add(Me._L_2_21)
		Me._TP_Other.Controls.Add(Me._L_ShutDown)
		Me._TP_Other.Location = New System.Drawing.Point(4, 22)
		Me._TP_Other.Name = "_TP_Other"
		Me._TP_Other.Size = New System.Drawing.Size(442, 247)
		Me._TP_Other.TabIndex = 2
		Me._TP_Other.Text = "動作設定"
		Me._TP_Other.UseVisualStyleBackColor = True
		'
		'_ChkB_Flac
		'
		Me._ChkB_Flac.AutoSize = True
		Me._ChkB_Flac.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._ChkB_Flac.Location = New System.Drawing.Point(340, 82)
		Me._ChkB_Flac.Name = "_ChkB_Flac"
		Me._ChkB_Flac.Size = New System.Drawing.Size(102, 16)
		Me._ChkB_Flac.TabIndex = 71
		Me._ChkB_Flac.Text = ".flacファイル"
		Me._ChkB_Flac.UseVisualStyleBackColor = True
		'
		'_TB_Scd_Place
		'
		Me._TB_Scd_Place.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._TB_Scd_Place.Location = New System.Drawing.Point(81, 80)
		Me._TB_Scd_Place.Name = "_TB_Scd_Place"
		Me._TB_Scd_Place.Size = New System.Drawing.Size(214, 19)
		Me._TB_Scd_Place.TabIndex = 3
		Me._TB_Scd_Place.TabStop = False
		'
		'_UD_Offset
		'
		Me._UD_Offset.AddButtonColor = System.Drawing.Color.Gainsboro
		Me._UD_Offset.AllowKeyInput = True
		Me._UD_Offset.AutoIncrement = True
		Me._UD_Offset.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me._UD_Offset.BackColor = System.Drawing.SystemColors.Window
		Me._UD_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._UD_Offset.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.None
		Me._UD_Offset.DecimalPlaces = 0
		Me._UD_Offset.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
		Me._UD_Offset.ForeColor = System.Drawing.SystemColors.WindowText
		Me._UD_Offset.ImeMode = System.Windows.Forms.ImeMode.Off
		Me._UD_Offset.Increment = New Decimal(New Integer() {1, 0, 0, 0})
		Me._UD_Offset.InputType = OzUD.OzUD.EnumInputType.ANY
		Me._UD_Offset.InsertMode = True
		Me._UD_Offset.IntDate = 0
		Me._UD_Offset.IntTime = 0
		Me._UD_Offset.Location = New System.Drawing.Point(81, 103)
		Me._UD_Offset.Margin = New System.Windows.Forms.Padding(0)
		Me._UD_Offset.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
		Me._UD_Offset.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
		Me._UD_Offset.Name = "_UD_Offset"
		Me._UD_Offset.PaddingZeroLength = 0
		Me._UD_Offset.Preset = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Offset.SelectionColor = System.Drawing.Color.RoyalBlue
		Me._UD_Offset.Size = New System.Drawing.Size(48, 21)
		Me._UD_Offset.SubButtonColor = System.Drawing.Color.Gray
		Me._UD_Offset.TabIndex = 5
		Me._UD_Offset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._UD_Offset.ThousandsSeparator = False
		Me._TT.SetToolTip(Me._UD_Offset, "曲名ウィンドウの下からのオフセット")
		Me._UD_Offset.Value = New Decimal(New Integer() {0, 0, 0, 0})
		Me._UD_Offset.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.MinMax
		'
		'_TP_Opt
		'
		Me._TP_Opt.Controls.Add(Me._GB_Zone)
		Me._TP_Opt.Controls.Add(Me._GB_Alm)
		Me._TP_Opt.Location = New System.Drawing.Point(4, 22)
		Me._TP_Opt.Name = "_TP_Opt"
		Me._TP_Opt.Padding = New System.Windows.Forms.Padding(3)
		Me._TP_Opt.Size = New System.Drawing.Size(442, 244)
		Me._TP_Opt.TabIndex = 1
		Me._TP_Opt.Text = "時報/ゾーン設定"
		Me._TP_Opt.UseVisualStyleBackColor = True
		'
		'_SFDlg
		'
		Me._SFDlg.DefaultExt = "txt"
		Me._SFDlg.FileName = "OzMP3PlayList_Default.txt"
		Me._SFDlg.Title = "プレイリスト名"
		'
		'_ChkB_Ogg
		'
		Me._ChkB_Ogg.AutoSize = True
		Me._ChkB_Ogg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._ChkB_Ogg.Location = New System.Drawing.Point(340, 103)
		Me._ChkB_Ogg.Name = "_ChkB_Ogg"
		Me._ChkB_Ogg.Size = New System.Drawing.Size(96, 16)
		Me._ChkB_Ogg.TabIndex = 72
		Me._ChkB_Ogg.Text = ".oggファイル"
		Me._ChkB_Ogg.UseVisualStyleBackColor = True
		'
		'FormOpt
		'
		Me.AcceptButton = Me._B_OK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.CancelButton = Me._B_Cnl
		Me.ClientSize = New System.Drawing.Size(450, 304)
		Me.ControlBox = False
		Me.Controls.Add(Me._SC1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormOpt"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "BelvaraMP3 設定"
		Me.TopMost = True
		Me._GB_Alm.ResumeLayout(False)
		Me._GB_Alm.PerformLayout()
		Me._GB_Gen.ResumeLayout(False)
		Me._GB_Gen.PerformLayout()
		Me._GB_InfWin_Size.ResumeLayout(False)
		Me._GB_InfWin_Size.PerformLayout()
		Me._GB_Rpt.ResumeLayout(False)
		Me._GB_Rpt.PerformLayout()
		Me._GB_Zone.ResumeLayout(False)
		Me._GB_Zone.PerformLayout()
		Me._SC1.Panel1.ResumeLayout(False)
		Me._SC1.Panel2.ResumeLayout(False)
		Me._SC1.ResumeLayout(False)
		Me._TC_Setting.ResumeLayout(False)
		Me._TP_File.ResumeLayout(False)
		Me._SC2.Panel1.ResumeLayout(False)
		Me._SC2.Panel2.ResumeLayout(False)
		Me._SC2.ResumeLayout(False)
		Me._SC3.Panel1.ResumeLayout(False)
		Me._SC3.Panel2.ResumeLayout(False)
		Me._SC3.ResumeLayout(False)
		Me._SC4.Panel1.ResumeLayout(False)
		Me._SC4.Panel2.ResumeLayout(False)
		Me._SC4.ResumeLayout(False)
		Me._TP_Other.ResumeLayout(False)
		Me._TP_Other.PerformLayout()
		Me._TP_Opt.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
