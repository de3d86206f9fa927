' Finds the smallest value in DataArray from FirstRecord to LastRecord, and the index where it
' first occurs.
Imports SJVars
Imports System.Reflection
Public Class clsFindLowestLow
    Private mvarLowestLow As Double
    Private mvarIndexOfLow As Integer

    Public ReadOnly Property LowestLow() As Double
        Get
            Return mvarLowestLow
        End Get
    End Property

    Public ReadOnly Property IndexOfLow() As Integer
        Get
            Return mvarIndexOfLow
        End Get
    End Property

    ''' <summary>
    ''' Returns False when DataArray is Nothing, leaving LowestLow at 0 and IndexOfLow unchanged, or
    ''' after logging an exception. Ties keep the earlier index, so 6, 2, 2 reports the first 2.
    ''' </summary>
    Public Function FindLowestLow(ByVal DataArray() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        Dim I As Integer
        Dim dblCurrentLow As Double

        mvarLowestLow = 0
        FindLowestLow = False
        If DataArray Is Nothing Then Exit Function
        Try
            mvarLowestLow = DataArray(FirstRecord)
            mvarIndexOfLow = FirstRecord
            For I = FirstRecord + 1 To LastRecord
                dblCurrentLow = mvarLowestLow
                mvarLowestLow = Math.Min(mvarLowestLow, DataArray(I))
                If mvarLowestLow <> dblCurrentLow Then
                    mvarIndexOfLow = I
                End If
            Next I
            FindLowestLow = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

End Class
