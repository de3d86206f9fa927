Imports System.Drawing.Drawing2D

''' <summary>
''' A user-defined indicator: a formula drawn as a line or histogram, with how it is drawn.
''' </summary>
Public Class clsUDI
    Inherits clsFormulaBase

    ''' <summary>
    ''' ToXML writes each of these drawing fields under a tag of its own name, and FromXML reads it
    ''' back from that tag, so a new field has to be added to both methods.
    ''' </summary>
    Public FixToScale As Boolean
    Public MatchZeroPoint As Boolean
    Public DrawHist As Boolean
    Public DrawZCHist As Boolean
    Public ColourPosNeg As Boolean
    ''' <summary>
    ''' These colours and the thickness and style below are only defaults for a new UDI, because
    ''' FromXML overwrites every field from the stored text.
    ''' </summary>
    Public UpColour As Color = Spacejock.cColours.DarkGreenInk
    Public DownColour As Color = Spacejock.cColours.DarkRedInk
    Public LineColour As Color = Spacejock.cColours.BlueInk
    Public LineThickness As Integer = 1
    ''' <summary>
    ''' ToXML stores the dash style as its integer value through EncloseInt, and FromXML reads it
    ''' back with ExtractInt.
    ''' </summary>
    Public LineStyle As DashStyle = DashStyle.Solid

    Friend Overrides Function ToXML() As String
        With clsShared.cHtml
            Return MyBase.ToXML() & .EncloseBool(FixToScale, "<FixToScale>", "</FixToScale>") & _
                .EncloseBool(MatchZeroPoint, "<MatchZeroPoint>", "</MatchZeroPoint>") & _
                .EncloseBool(DrawHist, "<DrawHist>", "</DrawHist>") & _
                .EncloseBool(DrawZCHist, "<DrawZCHist>", "</DrawZCHist>") & _
                .EncloseBool(ColourPosNeg, "<ColourPosNeg>", "</ColourPosNeg>") & _
                .EncloseColour(UpColour, "<UpColour>", "</UpColour>") & _
                .EncloseColour(DownColour, "<DownColour>", "</DownColour>") & _
                .EncloseColour(LineColour, "<LineColour>", "</LineColour>") & _
                .EncloseInt(LineThickness, "<LineThickness>", "</LineThickness>") & _
                .EncloseInt(LineStyle, "<LineStyle>", "</LineStyle>")
        End With
    End Function

    Friend Overrides Sub FromXML(ByVal XMLData As String)
        ' The base class fills ID, Name and Text first, and then the drawing fields are taken from
        ' the same item text.
        MyBase.FromXML(XMLData)
        With clsShared.cHtml
            FixToScale = .ExtractBool(XMLData, "<FixToScale>", "</FixToScale>")
            MatchZeroPoint = .ExtractBool(XMLData, "<MatchZeroPoint>", "</MatchZeroPoint>")
            DrawHist = .ExtractBool(XMLData, "<DrawHist>", "</DrawHist>")
            DrawZCHist = .ExtractBool(XMLData, "<DrawZCHist>", "</DrawZCHist>")
            ColourPosNeg = .ExtractBool(XMLData, "<ColourPosNeg>", "</ColourPosNeg>")
            UpColour = .ExtractColour(XMLData, "<UpColour>", "</UpColour>")
            DownColour = .ExtractColour(XMLData, "<DownColour>", "</DownColour>")
            LineColour = .ExtractColour(XMLData, "<LineColour>", "</LineColour>")
            LineThickness = .ExtractInt(XMLData, "<LineThickness>", "</LineThickness>")
            LineStyle = .ExtractInt(XMLData, "<LineStyle>", "</LineStyle>")
        End With
    End Sub
End Class
