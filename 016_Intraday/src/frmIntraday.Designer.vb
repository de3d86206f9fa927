Partial Class frmIntraday
    Inherits System.Windows.Forms.Form

    Public WithEvents Excel As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label10 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label14 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtDDECloseLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDEDateLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDETimeLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDEVolLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
