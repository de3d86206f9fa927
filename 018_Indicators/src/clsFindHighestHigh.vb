' Finds the largest value in DataArray from FirstRecord to LastRecord, and the index where it
' first occurs.
Imports SJVars
Imports System.Reflection
Public Class clsFindHighestHigh
    Private mvarHighestHigh As Double
    Private mvarIndexOfHigh As Integer

    Public ReadOnly Property HighestHigh() As Double
        Get
            Return mvarHighestHigh
        End Get
    End Property

    Public ReadOnly Property IndexOfHigh() As Integer
        Get
            Return mvarIndexOfHigh
        End Get
    End Property

    ''' <summary>
    ''' Returns False when DataArray is Nothing, leaving HighestHigh at 0 and IndexOfHigh unchanged,
    ''' or after logging an exception. Ties keep the earlier index, so 4, 9, 9 reports the first 9.
    ''' </summary>
    Public Function FindHighestHigh(ByVal DataArray() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        Dim I As Integer
        Dim dblCurrentHigh As Double

        mvarHighestHigh = 0
        FindHighestHigh = False
        If DataArray Is Nothing Then Exit Function
        Try
            mvarHighestHigh = DataArray(FirstRecord)
            mvarIndexOfHigh = FirstRecord
            For I = FirstRecord + 1 To LastRecord
                dblCurrentHigh = mvarHighestHigh
                mvarHighestHigh = Math.Max(mvarHighestHigh, DataArray(I))
                If mvarHighestHigh <> dblCurrentHigh Then
                    mvarIndexOfHigh = I
                End If
            Next I
            FindHighestHigh = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

End Class
