' Defines the partial Windows Forms class for an options dialog: the constructor builds the UI,
' the Dispose override tears it down, and the remaining lines declare the form's state fields and
' control references. The controls include buttons, check boxes, combo boxes, a list box, labels,
' radio buttons, scroll bars, split containers, a tab control with two pages, and folder-browse
' and save-file dialogs. The declared private fields hold form state, but no code here reads or
' writes them. Any code that touches the controls has to run after the constructor, because the
' controls only exist once InitializeComponent has run.
Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Until something assigns them, the two String fields hold Nothing and the Boolean holds
    ''' False, so code reading them has to allow for those starting values.
    ''' </summary>
    Private _PrvDir As String
    Private _PrvPL As String
    Private _NoWk As Boolean
    ''' <summary>
    ''' Disposes the component container only when disposing is True, which happens on an explicit
    ''' Dispose call; during finalization only the base class runs.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container stays Nothing unless it is assigned, so the check avoids a
            ' null call on forms that never needed one.
            If disposing AndAlso (components IsNot Nothing) Then components.Dispose()
        Finally
            ' Running in Finally means the base form releases its handle and child controls even
            ' when disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '''<summary> Required by the Windows Form Designer </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, replacing any of these references moves its Handles-clause handlers to the
    ''' new instance, and Friend lets other code in the assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents _B_Add_PL_Make As System.Windows.Forms.Button
    Friend WithEvents _B_Cnl As System.Windows.Forms.Button
    Friend WithEvents _B_FBD As System.Windows.Forms.Button
    Friend WithEvents _B_OK As System.Windows.Forms.Button
    Friend WithEvents _B_Rmv_PL_Make As System.Windows.Forms.Button
    Friend WithEvents _B_Sel_All_Title As System.Windows.Forms.Button
    Friend WithEvents _B_Sort_PL_Make As System.Windows.Forms.Button
    Friend WithEvents _B_Test As System.Windows.Forms.Button
    Friend WithEvents _B_Upd_Item_Zone As System.Windows.Forms.Button
    Friend WithEvents _B_Upd_PL_Make As System.Windows.Forms.Button
    Friend WithEvents _CbBx_PL_Dft As System.Windows.Forms.ComboBox
    Friend WithEvents _CbBx_PL_Make As System.Windows.Forms.ComboBox
    Friend WithEvents _CbBx_PL_Zone As System.Windows.Forms.ComboBox
    Friend WithEvents _CbBx_Zone_Item As System.Windows.Forms.ComboBox
    Friend WithEvents _ChkB_24H As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Chg_Alm As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Chg_MP3 As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Chg_Tick As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Fri As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Hov As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_InfWin As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_List As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Mon As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Mute_Alm As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Mute_MP3 As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_PL_Chg As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Rand As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Rpt_All As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Rpt_Sel As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_RqVoice As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Sat As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_ShutDown As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Sun As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Term As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Thr As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Title As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Top As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Tray_Start As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Tue As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Wed As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Yobi As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Yotei As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The dialog fields hold components rather than child controls, so they do not appear on the
    ''' form's surface.
    ''' </summary>
    Friend WithEvents _FBDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _FLB_Title As OzFileLB.OzFileLB
    Friend WithEvents _GB_Alm As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Gen As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_InfWin_Size As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Rpt As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Zone As System.Windows.Forms.GroupBox
    Friend WithEvents _LB_PL_Make As System.Windows.Forms.ListBox
    Friend WithEvents _L_2_01 As System.Windows.Forms.Label
    Friend WithEvents _L_2_05 As System.Windows.Forms.Label
    Friend WithEvents _L_2_06 As System.Windows.Forms.Label
    Friend WithEvents _L_2_07 As System.Windows.Forms.Label
    Friend WithEvents _L_2_08 As System.Windows.Forms.Label
    Friend WithEvents _L_2_09 As System.Windows.Forms.Label
    Friend WithEvents _L_2_10 As System.Windows.Forms.Label
    Friend WithEvents _L_2_11 As System.Windows.Forms.Label
    Friend WithEvents _L_2_12 As System.Windows.Forms.Label
    Friend WithEvents _L_2_13 As System.Windows.Forms.Label
    Friend WithEvents _L_2_14 As System.Windows.Forms.Label
    Friend WithEvents _L_2_15 As System.Windows.Forms.Label
    Friend WithEvents _L_2_16 As System.Windows.Forms.Label
    Friend WithEvents _L_2_17 As System.Windows.Forms.Label
    Friend WithEvents _L_2_18 As System.Windows.Forms.Label
    Friend WithEvents _L_2_19 As System.Windows.Forms.Label
    Friend WithEvents _L_2_20 As System.Windows.Forms.Label
    Friend WithEvents _L_2_21 As System.Windows.Forms.Label
    Friend WithEvents _L_ShutDown As System.Windows.Forms.Label
    Friend WithEvents _L_Vol_Alm_Zone As System.Windows.Forms.Label
    Friend WithEvents _L_Vol_MP3_Zone As System.Windows.Forms.Label
    Friend WithEvents _L_Vol_Tim As System.Windows.Forms.Label
    ''' <summary>
    ''' These two radio buttons clear each other automatically only while they share the same parent
    ''' container.
    ''' </summary>
    Friend WithEvents _RB_InfWin_L As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_InfWin_S As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When the user drags or clicks a scroll bar, its Value can only reach Maximum minus
    ''' LargeChange plus one. With the defaults of 0 to 100 and a LargeChange of 10, the top
    ''' reachable value is 91, even though code can set 100.
    ''' </summary>
    Friend WithEvents _SB_Alm As System.Windows.Forms.HScrollBar
    Friend WithEvents _SB_Alm_Base As System.Windows.Forms.HScrollBar
    Friend WithEvents _SB_MP3 As System.Windows.Forms.HScrollBar
    ''' <summary>
    ''' Each split container holds two panels, so the controls are placed inside those panels rather
    ''' than directly on the form.
    ''' </summary>
    Friend WithEvents _SC1 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC2 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC3 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC4 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SFDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _TB_Scd_Place As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Controls on a tab page other than the selected one may not have created their window handles
    ''' yet.
    ''' </summary>
    Friend WithEvents _TC_Setting As System.Windows.Forms.TabControl
    Friend WithEvents _TP_File As System.Windows.Forms.TabPage
    Friend WithEvents _TP_Opt As System.Windows.Forms.TabPage
End Class
