' Holds shared helpers for the charting program: a shutdown routine, an error exit, and
' combo-filling utilities. EndProgram saves the company database and the settings files, writes
' the log, optionally runs a file, then ends the process. ErrorExit shows and logs an error before
' calling EndProgram. The remaining routines return a company's first watch ID, make a random
' number code, keep a ticker combo sorted, fill the rating combo with counts, and select a ticker
' in the titles combo.
Imports System.IO.Directory
Imports SJVars.clsShared
Imports FCGlobals.FCVar
Imports FCGlobals
Imports CompanyDB2
Imports CompanyDB2.clsShared
Imports FC1Importer.modSubs
Imports Spacejock
Imports SJVars
Imports WatchIndex
Module modFCSubs

    Public Sub EndProgram()
        ' Each failing statement is logged and execution resumes at the next one, so one failed
        ' save does not stop the rest of shutdown.
        On Error GoTo ErrOut
        cDelay.DoEvents()
        ' The company database is written only when STARTUPOK is set and a database object exists.
        If STARTUPOK Then
            If Not CoDB Is Nothing Then
                CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
            End If
        End If
        CoDB = Nothing

        If cSettings.SettingsCount > 0 Then cSettings.SaveSettings(DB_SETTINGS_FILEWITHPATH)
        FileClose()
        ' The settings path is recorded in the program settings before they are saved, so the
        ' saved file holds it.
        cProgramSettings.sSet("PrevDBFile", DB_SETTINGS_FILEWITHPATH)
        If cProgramSettings.SettingsCount > 0 Then cProgramSettings.SaveSettings(SETTINGS_FILE_WITH_PATH)
        cLog.WriteActionsToLog()
        cLog.AddAction("Normal exit", "", "")
        ' RunOnExit is launched before End, because nothing after End runs.
        If Not RunOnExit = "" Then
            cFile.RunFile(RunOnExit)
        End If
        End
        Exit Sub
ErrOut: cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Public Sub ErrorExit(ByVal oErr As ErrObject, ByVal AdditionalInfo As String, ByVal Method As System.Reflection.MethodBase)
        cShowError.ShowErrObj(oErr, AdditionalInfo, Method)
        cLog.AddAction(oErr, Method)
        ' EndProgram finishes with End, so this call does not return.
        EndProgram()
    End Sub


    Public Function FirstWatch2(ByVal cCompany As clsCompany) As Integer
        Dim FirstWatch As Integer = 0
        Try
            ' Returns 0 when the company has no watches, or when reading the ID throws.
            If cCompany.WatchCount > 0 Then FirstWatch = cCompany.WatchID(1)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return FirstWatch
    End Function

    Public Function RandomIDCode(ByVal IDCODELEN As Integer) As Integer
        Dim RetVal As Integer
        Dim nEnd As String
        Randomize(Timer)
        ' The limit is "1" followed by IDCODELEN zeros; for 3 that is 1000, and since Rnd is below
        ' 1 and CInt rounds, the result lies from 0 to 1000.
        nEnd = New String("0"c, IDCODELEN)
        nEnd = CStr(1) & nEnd
        RetVal = CInt(Rnd() * Val(nEnd))
        Return RetVal
    End Function

    Public Sub AddCode(ByVal cmbCode As ComboBox, ByVal NewCode As String)
        Dim Index As Integer
        Dim i As Integer
        Dim FoundString As Boolean
        On Error GoTo ErrOut

        ' Codes are trimmed and upper-cased, so " abc" and "ABC" match the same entry.
        NewCode = Trim(UCase(NewCode))
        ' The list is assumed sorted; for example, with AAA and CCC, "bbb" becomes BBB and is
        ' inserted before CCC at index 1.
        For i = 0 To cmbCode.Items.Count - 1
            If cmbCode.Items.Item(i) = NewCode Then
                FoundString = True
                Exit For
            ElseIf cmbCode.Items.Item(i) > NewCode Then
                Index = i
                FoundString = True
                cmbCode.Items.Insert(Index, NewCode)
                Exit For
            End If
        Next
        ' A code greater than every item is appended.
        If Not FoundString Then
            cmbCode.Items.Add(NewCode)
        End If
        ' The box text becomes the normalised code whether it was found, inserted or appended.
        cmbCode.Text = NewCode
        Exit Sub

ErrOut: cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    ''' <summary>
    ''' Position 0 is All and position 1 is Lack Data. Then come four ratings for each size group:
    ''' Big, Mid, Sml and Tny, using StocksInRating 2-5, 6-9, 10-13 and 14-17. Simplified ratings
    ''' show only 2-5, six items in all, so a previous pick above 5 falls back to 0.
    ''' </summary>
    Public Sub FillRatings(ByRef cmbRating As ComboBox, ByRef WL As clsFilter)

        cmbRating.SuspendLayout()
        Try
            ' The old index is captured before Clear, because clearing resets the selection to -1.
            Dim PreviousIndex As Integer = cmbRating.SelectedIndex
            cmbRating.Items.Clear()
            Dim i As Integer
            Dim StockCount As Integer = WL.StocksInRating(0)
            cmbRating.Items.Add("All (" & StockCount & ")")
            StockCount = WL.StocksInRating(1)
            cmbRating.Items.Add("Lack Data (" & StockCount & ")")

            If Not Ratings.modShared.SimplifiedRatings Then
                For i = 1 To 4
                    StockCount = WL.StocksInRating(1 + i)
                    cmbRating.Items.Add(Ratings.modShared.RatingTitle(i - 1) & " - Big (" & StockCount & ")")
                Next
                For i = 1 To 4
                    StockCount = WL.StocksInRating(5 + i)
                    cmbRating.Items.Add(Ratings.modShared.RatingTitle(i - 1) & " - Mid (" & StockCount & ")")
                Next
                For i = 1 To 4
                    StockCount = WL.StocksInRating(9 + i)
                    cmbRating.Items.Add(Ratings.modShared.RatingTitle(i - 1) & " - Sml (" & StockCount & ")")
                Next
                For i = 1 To 4
                    StockCount = WL.StocksInRating(13 + i)
                    cmbRating.Items.Add(Ratings.modShared.RatingTitle(i - 1) & " - Tny (" & StockCount & ")")
                Next
                ' The full list has 18 items, and a previous index is restored unchecked.
                If Not PreviousIndex = -1 Then
                    cmbRating.SelectedIndex = PreviousIndex
                Else
                    cmbRating.SelectedIndex = 0
                End If
            Else
                For i = 1 To 4
                    StockCount = WL.StocksInRating(1 + i)
                    cmbRating.Items.Add(Ratings.modShared.RatingTitle(i - 1) & " (" & StockCount & ")")
                Next
                If Not PreviousIndex = -1 Then
                    If PreviousIndex > 5 Then
                        cmbRating.SelectedIndex = 0
                    Else
                        cmbRating.SelectedIndex = PreviousIndex
                    End If
                Else
                    cmbRating.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        ' ResumeLayout is outside the Try, so layout resumes even after a logged exception.
        cmbRating.ResumeLayout()
    End Sub

    Public Sub FindTickerInTitleCombo(ByVal Ticker As String, ByRef cmbTitles As ComboBox)
        Dim Index As Integer
        cmbTitles.SuspendLayout()
        ' Every item must be a clsComboItem, otherwise this cast throws out to the caller; the
        ' index is counted by hand alongside For Each.
        For Each ComboItem As clsComboItem In cmbTitles.Items
            If ComboItem.ID = Ticker Then
                ' The first matching ID is selected; when none matches, the selection is left
                ' unchanged.
                cmbTitles.SelectedIndex = Index
                Exit For
            End If
            Index = Index + 1
        Next
        cmbTitles.ResumeLayout()
        cmbTitles.SelectionStart = 0
        cmbTitles.SelectionLength = 0
    End Sub

    Public OldTime As Single
    Public PreviousOp As String

End Module
