Partial Public Class FormOpt
    Inherits Form

#Region "CheckBox"

#End Region

#Region "DialogBox"

#End Region

#Region "GroupBox"

#End Region

#Region "ListBox"

#End Region

#Region "OzFileLB"

#End Region

#Region "Label"

#End Region

#Region "RadioButton"

#End Region

#Region "ScrollBar"

#End Region

#Region "SplitContainer"

#End Region

#Region "TextBox"

#End Region

#Region "TabControl"

#End Region

End Class
