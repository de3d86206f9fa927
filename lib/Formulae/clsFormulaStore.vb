''' <summary>
''' A store of formulas or UDIs kept in ID order, looked up by ID, saved to and loaded from an XML
''' file.
''' </summary>
Public MustInherit Class clsFormulaStore(Of T As {clsFormulaBase, New})
    Implements IEnumerable(Of T)

    Private mvarItems As New List(Of T)
    Private mvarItemTag As String
    Private mvarIDPrefix As String

    Protected Sub New(ByVal ItemTag As String, ByVal IDPrefix As String)
        mvarItemTag = ItemTag
        mvarIDPrefix = IDPrefix
    End Sub

    Public Function Count() As Integer
        Return mvarItems.Count
    End Function

    ''' <summary>
    ''' The item with this ID (compared without case), or Nothing.
    ''' </summary>
    Protected Function Item(ByVal ID As String) As T
        For Each f As T In mvarItems
            If String.Equals(f.ID, CStr(ID), StringComparison.OrdinalIgnoreCase) Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds the item, replacing one with the same ID. An item without an ID gets the prefix and
    ''' the next number after the highest one in use.
    ''' </summary>
    Protected Sub Add(ByVal NewItem As T)
        If NewItem.ID = "" Then
            Dim Highest As Integer = 0
            For Each f As T In mvarItems
                Dim sNum As String = f.ID
                If sNum.StartsWith(mvarIDPrefix, StringComparison.OrdinalIgnoreCase) Then sNum = sNum.Substring(mvarIDPrefix.Length)
                If IsNumeric(sNum) Then Highest = Math.Max(Highest, CInt(sNum))
            Next
            NewItem.ID = mvarIDPrefix & (Highest + 1)
        End If
        Dim Existing As T = Item(NewItem.ID)
        If Existing IsNot Nothing Then
            mvarItems(mvarItems.IndexOf(Existing)) = NewItem
        Else
            mvarItems.Add(NewItem)
        End If
    End Sub

    Public Function Delete(ByVal ID As String) As Boolean
        Dim Existing As T = Item(ID)
        If Existing Is Nothing Then Return False
        Return mvarItems.Remove(Existing)
    End Function

    Public Function Save(ByVal Filename As String) As Boolean
        Try
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("<" & mvarItemTag & "s>")
            For Each f As T In mvarItems
                sb.AppendLine(clsShared.cHtml.Enclose(f.ToXML(), "<" & mvarItemTag & ">", "</" & mvarItemTag & ">"))
            Next
            sb.AppendLine("</" & mvarItemTag & "s>")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(Filename)))
            IO.File.WriteAllText(Filename, sb.ToString)
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the store's items with those in the file; a missing file leaves the store empty.
    ''' </summary>
    Public Function Load(ByVal Filename As String) As Boolean
        Try
            mvarItems.Clear()
            If Not IO.File.Exists(Filename) Then Return False
            Dim Items() As String = Nothing
            clsShared.cHtml.ExtractXMLArray(IO.File.ReadAllText(Filename), "<" & mvarItemTag & "s>", "</" & mvarItemTag & "s>", "</" & mvarItemTag & ">", Items)
            For Each sItem As String In Items
                Dim f As New T
                f.FromXML(sItem)
                mvarItems.Add(f)
            Next
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function

    Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return mvarItems.GetEnumerator
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mvarItems.GetEnumerator
    End Function
End Class

''' <summary>
''' The scan formulas, with plain numbers as IDs.
''' </summary>
Public Class clsFormulaDB
    Inherits clsFormulaStore(Of clsFormula)

    Public Sub New()
        MyBase.New("Formula", "")
    End Sub

    Public Function Formula(ByVal ID As String) As clsFormula
        Return Item(ID)
    End Function

    Public Sub AddFormula(ByVal NewFormula As clsFormula)
        Add(NewFormula)
    End Sub
End Class

''' <summary>
''' The user-defined indicators, with IDs UDI1, UDI2, ...
''' </summary>
Public Class clsUDIDB
    Inherits clsFormulaStore(Of clsUDI)

    Public Sub New()
        MyBase.New("UDI", "UDI")
    End Sub

    Public Function UDI(ByVal ID As String) As clsUDI
        Return Item(ID)
    End Function

    Public Sub AddUDI(ByVal NewUDI As clsUDI)
        Add(NewUDI)
    End Sub
End Class
