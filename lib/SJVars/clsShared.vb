Imports Spacejock

''' <summary>
''' The program's shared helper instances, used by every part.
''' </summary>
Public Class clsShared
    ''' <summary>
    ''' Shared fields are initialised in the order written, so cLog must come first. The helpers
    ''' below that take cLog in their constructors would otherwise receive Nothing.
    ''' </summary>
    Public Shared cLog As New clsLog
    Public Shared cSettings As New clsSettings(cLog)
    Public Shared cHtml As New clsHtml(cLog)
    Public Shared cText As New clsText
    Public Shared cSubs As New clsSubs
    Public Shared cWWW As New clsWww(cLog)
    Public Shared cHelp As New clsHelp(cLog)
    Public Shared cShowError As New clsShowError(cLog)
    Public Shared cMath As New clsMath
    Public Shared cDateSubs As New clsDateSubs
    Public Shared cFile As New clsFile(cLog)
    Public Shared cFileSel As New clsFileSel
    Public Shared cSpecialFolders As New clsSpecialFolders
    Public Shared cSounds As New clsSounds
    Public Shared cGetDate As New clsGetDate
    Public Shared cControls As New clsControls
    Public Shared cProgress As New clsProgress
    Public Shared cFormFont As New clsFormFont
End Class
