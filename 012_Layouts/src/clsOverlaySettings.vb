' Holds one overlay entry, made of its type and an optional UDI ID, and writes it as an <Overlay>
' element nested two tabs deep; CreateFromXML reads it back by tag.
Imports System.Text
Public Class clsOverlaySettings
    Public OverlayType As eOverlays
    Public ID As String = ""

    Public Sub Clear()
        ID = ""
        OverlayType = 0
    End Sub
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        CreateFromXML = False
        Clear()
        OverlayType = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<Type>", "</Type>")
        ' Read from the UDI_ID tag, which DataAsXML writes even when the ID is empty.
        ID = SJVars.clsShared.cHtml.ExtractBetweenTags(XMLData, "<UDI_ID>", "</UDI_ID>")
        CreateFromXML = True
    End Function

    ''' <summary>
    ''' Child lines are indented three tabs, one deeper than the element itself.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim [cStr] As New StringBuilder
        [cStr].AppendLine(vbTab & vbTab & "<Overlay>")
        Dim sLine As String
        sLine = vbTab & vbTab & vbTab & SJVars.clsShared.cHtml.EncloseInt(OverlayType, "<Type>", "</Type>")
        [cStr].AppendLine(sLine)
        sLine = vbTab & vbTab & vbTab & SJVars.clsShared.cHtml.EncloseString(ID, "<UDI_ID>", "</UDI_ID>")
        [cStr].AppendLine(sLine)
        [cStr].Append(vbTab & vbTab & "</Overlay>")

        Return [cStr].ToString
    End Function
    Public Sub New()

    End Sub
End Class
