''' <summary>
''' A scan formula with its description.
''' </summary>
Public Class clsFormula
    Inherits clsFormulaBase

    Private mvarDesc As String = ""

    Public Property Desc() As String
        Get
            Return mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property

    Friend Overrides Function ToXML() As String
        ' The description goes after the base fields inside the same item, and FromXML reads it
        ' from that same text once the base has filled ID, Name and Text.
        Return MyBase.ToXML() & clsShared.cHtml.EncloseString(mvarDesc, "<Desc>", "</Desc>")
    End Function

    Friend Overrides Sub FromXML(ByVal XMLData As String)
        MyBase.FromXML(XMLData)
        mvarDesc = clsShared.cHtml.ExtractString(XMLData, "<Desc>", "</Desc>")
    End Sub
End Class
