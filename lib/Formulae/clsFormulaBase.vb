''' <summary>
''' What a scan formula and a user-defined indicator share: an ID, a name and the formula text
''' that the Parser evaluates.
''' </summary>
Public MustInherit Class clsFormulaBase
    Private mvarID As String = ""
    Private mvarName As String = ""
    Private mvarText As String = ""

    Public Property ID() As String
        Get
            Return mvarID
        End Get
        Set(ByVal Value As String)
            mvarID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mvarText
        End Get
        Set(ByVal Value As String)
            mvarText = Value
        End Set
    End Property

    ''' <summary>
    ''' The fields between the item's own tags, as the store writes them.
    ''' </summary>
    Friend Overridable Function ToXML() As String
        With clsShared.cHtml
            Return .EncloseString(mvarID, "<ID>", "</ID>") & .EncloseString(mvarName, "<Name>", "</Name>") & _
                .EncloseString(mvarText, "<Text>", "</Text>")
        End With
    End Function

    Friend Overridable Sub FromXML(ByVal XMLData As String)
        With clsShared.cHtml
            mvarID = .ExtractString(XMLData, "<ID>", "</ID>")
            mvarName = .ExtractString(XMLData, "<Name>", "</Name>")
            mvarText = .ExtractString(XMLData, "<Text>", "</Text>")
        End With
    End Sub
End Class
