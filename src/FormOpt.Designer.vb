Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    Friend WithEvents _TP_Other As System.Windows.Forms.TabPage
    Friend WithEvents _TT As System.Windows.Forms.ToolTip
    Friend WithEvents _TV As OzDirTV.OzDirTreeView
    Friend WithEvents _UD_Base_Int_M As OzUD.OzUD
    Friend WithEvents _UD_ET_Zn As OzUD.OzUD
    Friend WithEvents _UD_Int_M As OzUD.OzUD
    Friend WithEvents _UD_Offset As OzUD.OzUD
    Friend WithEvents _ChkB_Flac As System.Windows.Forms.CheckBox
    Friend WithEvents _ChkB_Ogg As System.Windows.Forms.CheckBox
    Friend WithEvents _UD_ST_Zn As OzUD.OzUD
End Class
