' Holds the four rating titles shared across the program and fills them from settings, using
' defaults for blanks. It also opens the edit window and reports whether any title changed.
Imports SJVars
Imports VB = Microsoft.VisualBasic

Public Module modShared


    Public RatingTitle(3) As String
    Public ReadOnly Property SimplifiedRatings As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub LoadRatingTitles()

        'Loads up the titles of each rating.

        Try

            For i As Integer = 0 To 3
                ' A missing or empty setting falls back to the default for that index; for
                ' example, an unset RatingTitle4 gives ex-(2).
                RatingTitle(i) = clsShared.cSettings.sGet("RatingTitle" & (i + 1), "")
                If RatingTitle(i) = "" Then
                    Select Case i
                        Case 0 : RatingTitle(i) = "(1)"
                        Case 1 : RatingTitle(i) = "(2)"
                        Case 2 : RatingTitle(i) = "ex-(1)"
                        Case 3 : RatingTitle(i) = "ex-(2)"
                    End Select
                End If
            Next

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Public Function RenameRatings() As Boolean

        Dim ret As Boolean = False

        Try
            ' A change is any title that differs after the window closes.
            Dim Before As String = Join(RatingTitle, vbTab)
            ' The window reloads the titles from settings on load, so the comparison counts that
            ' reload as well as any saved edits; for example, renaming (1) to Good makes the
            ' joined strings differ and returns True.
            Dim f As New frmRatingTitles
            f.ShowDialog()
            ret = (Join(RatingTitle, vbTab) <> Before)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Return ret

    End Function

End Module
