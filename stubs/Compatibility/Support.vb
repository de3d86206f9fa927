' Stands in for the helper functions of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6.Support): list item data and text, and VB6 Format.
Public Module Support
    Private ItemData As New Dictionary(Of Object, Dictionary(Of Integer, Integer))

    ''' <summary>
    ''' VB6 format: in a time format MM and SS stand for minutes and seconds.
    ''' </summary>
    Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
        If TypeOf Expression Is Date AndAlso Style.ToUpper.Contains("H") Then
            Style = Style.Replace(":MM", ":mm").Replace("SS", "ss")
        End If
        Return Strings.Format(Expression, Style)
    End Function

    Public Sub SetItemData(ByVal Ctl As Object, ByVal Index As Integer, ByVal Value As Integer)
        If Not ItemData.ContainsKey(Ctl) Then ItemData(Ctl) = New Dictionary(Of Integer, Integer)
        ItemData(Ctl)(Index) = Value
    End Sub

    Public Function GetItemData(ByVal Ctl As Object, ByVal Index As Integer) As Integer
        Dim Value As Integer
        If ItemData.ContainsKey(Ctl) Then ItemData(Ctl).TryGetValue(Index, Value)
        Return Value
    End Function

    Public Function GetItemString(ByVal Ctl As ListControl, ByVal Index As Integer) As String
        Return Ctl.GetItemText(CObj(Ctl).Items(Index))
    End Function
End Module
