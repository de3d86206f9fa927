Imports Spacejock

''' <summary>
''' The program's shared helper instances, used by every part.
''' </summary>
Public Class clsShared
    Public Shared cLog As New clsLog
    Public Shared cSettings As New clsSettings(cLog)
    Public Shared cHtml As New clsHtml(cLog)
    Public Shared cText As New clsText
    Public Shared cSubs As New clsSubs
    Public Shared cWWW As New clsWww(cLog)
    Public Shared cHelp As New clsHelp(cLog)
End Class
