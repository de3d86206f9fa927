''' <summary>
''' Holds a fixed-size set of dated values with parallel date and value arrays used as sort keys.
''' Callers size it with CreateArray, fill slots through the default indexer, then call SortArray,
''' which orders by date, computes run counts of rising and falling values in that date order and
''' can reorder by value afterwards.
''' </summary>
Class clsDataItems
    Private DataItemArray() As clsDataItem
    Private DateArray() As Date
    Private ValueArray() As Double
    Private Class clsDateCompare
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim dateX As Date = CDate(x)
            Dim dateY As Date = CDate(y)
            If dateX < dateY Then Return -1 ' precedes
            If dateX = dateY Then Return 0  ' same
            Return 1                        ' follows
        End Function
    End Class

    ''' <summary>
    ''' Holds the highest index, not the count: CreateArray(10) makes ArrayElements return 9.
    ''' </summary>
    Private ArraySize As Integer

    Public ReadOnly Property ArrayElements() As Integer
        Get
            Return ArraySize
        End Get
    End Property

    Default Public Property DataItem(ByVal vIndex As Integer) As clsDataItem
        Get
            If vIndex >= 0 And vIndex < DataItemArray.Length Then
                DataItem = DataItemArray(vIndex)
            Else
                DataItem = Nothing
            End If
        End Get
        Set(ByVal value As clsDataItem)
            ' Out-of-range writes are silently ignored. The date and value are copied into the key
            ' arrays here, so sorting uses the values present at assignment; later edits to the
            ' item's fields do not change its key.
            If vIndex >= 0 And vIndex < DataItemArray.Length Then
                DataItemArray(vIndex) = value
                DateArray(vIndex) = value.dDate
                ValueArray(vIndex) = value.dValue
            End If
        End Set
    End Property
    Private mvarFieldName As String

    Public Property FieldName() As String
        Get
            Return mvarFieldName
        End Get
        Set(ByVal value As String)
            mvarFieldName = value
        End Set
    End Property
    ''' <summary>
    ''' Every slot gets a fresh item, but the key arrays keep default dates and zero values until
    ''' slots are assigned through the indexer.
    ''' </summary>
    Public Sub CreateArray(ByVal ArrayLength As Integer)
        Dim I As Integer
        Try
            ArraySize = ArrayLength - 1
            ReDim DataItemArray(ArrayLength - 1)
            ReDim DateArray(ArrayLength - 1)
            ReDim ValueArray(ArrayLength - 1)
            For I = 0 To ArrayLength - 1
                DataItemArray(I) = New clsDataItem
            Next I
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Date sorting and the run counts always happen first, so the counts describe date order even
    ''' when the final order is by value.
    ''' </summary>
    Public Sub SortArray(ByVal SortOnDate As Boolean)

        Try
            SortArraybyDate()
            RecountHighLows()
            If SortOnDate = False Then
                SortArraybyValue()
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    ''' <summary>
    ''' The first item's counts are left unchanged and each later item builds on its predecessor.
    ''' </summary>
    Private Sub RecountHighLows()
        Dim i As Integer
        Dim dThis As clsDataItem
        Dim dPrev As clsDataItem
        If DataItemArray.Length <= 1 Then Exit Sub
        dPrev = DataItemArray(0)
        For i = 1 To DataItemArray.Length - 1
            dThis = DataItemArray(i)
            ' Values 5, 7, 8, 6 with the first item at 0 give Highest 1 and 2 for 7 and 8, then
            ' Lowest 1 and Highest 0 for 6; an equal value resets both counts to 0.
            If dThis.dValue > dPrev.dValue Then
                dThis.HighestForXBars = dPrev.HighestForXBars + 1
                dThis.LowestForXBars = 0
            ElseIf dThis.dValue < dPrev.dValue Then
                dThis.LowestForXBars = dPrev.LowestForXBars + 1
                dThis.HighestForXBars = 0
            Else
                'Nothing changed
                dThis.HighestForXBars = 0
                dThis.LowestForXBars = 0
            End If
            dPrev = dThis
        Next
    End Sub

    ''' <summary>
    ''' Sorting an index array alongside the dates records where each item came from, so items and
    ''' values can be moved the same way from copies taken before they are overwritten.
    ''' </summary>
    Private Sub SortArraybyDate()
        Try
            Dim comparer As New clsDateCompare()
            ' Reorders DataItemArray and ValueArray together with DateArray as its keys.
            Dim order(DateArray.Length - 1) As Integer
            For i As Integer = 0 To order.Length - 1
                order(i) = i
            Next
            ' Array.Sort is not stable, so items with equal dates have no guaranteed relative
            ' order.
            Array.Sort(DateArray, order, comparer)
            Dim oldItems() As clsDataItem = CType(DataItemArray.Clone(), clsDataItem())
            Dim oldValues() As Double = CType(ValueArray.Clone(), Double())
            For i As Integer = 0 To order.Length - 1
                DataItemArray(i) = oldItems(order(i))
                ValueArray(i) = oldValues(order(i))
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Sorts ascending by value, moving items together with their values.
    ''' </summary>
    Private Sub SortArraybyValue()
        Try
            Array.Sort(ValueArray, DataItemArray)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

End Class
''' <summary>
''' Plain record; dDate and dValue are the sort keys, and the two counts are filled by
''' RecountHighLows.
''' </summary>
Class clsDataItem
    Public dDate As Date
    Public dValue As Double
    Public LowestForXBars As Integer
    Public HighestForXBars As Integer
End Class
