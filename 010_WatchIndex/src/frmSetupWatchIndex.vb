' Scans every company's daily prices with a user-entered formula and either deletes the matches or
' adds them to a watchlist or index; it also imports and exports watchlist and index membership as
' two-column CSV files. Button handlers pass an action word and a target to ScanCompanies.
' ScanCompanies remembers the formula, calls Started to disable the controls, evaluates the parser
' once per company, applies the action, saves the company database and calls Finished. Started,
' Progress and Finished also serve the custom-index rebuild through the RIND events. Index targets
' are passed as combo positions, so FillCombos must have filled the combos in its fixed order
' before any scan runs.
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports CompanyDB2, Parser, PriceDB2
Imports Spacejock
Imports SJVars, FCGlobals, Ratings
Imports clsShared = SJVars.clsShared

Partial Public Class frmSetupWatchIndex


    ''' <summary>
    ''' Holds the rebuild object only while RebuildIndexes runs. WithEvents routes its Started,
    ''' Progress and Finished events to this form's handlers, so the status bar behaves as it does
    ''' during a scan.
    ''' </summary>
    Private WithEvents RIND As clsCustomIndexRebuild
    ''' <summary>
    ''' DisableControls sets this to False and EnableControls sets it back to True.
    ''' </summary>
    Private AllowExit As Boolean

    Private Sub cmdAddToIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToIndex.Click

        On Error GoTo Catch_Exception

        ' SelectedIndex becomes the ItemNumber text. Position 0 is "All", so it sets all ten index
        ' flags; position 3 sets InIndex(3).
        ScanCompanies(cmbFormula.Text, "addto", "index", cmbIndexLists.SelectedIndex)

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdAddToWatchList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddToWatchList.Click

        On Error GoTo Catch_Exception

        ' Watchlists are identified by id, not position. If nothing is selected, SelectedItem is
        ' Nothing and the handler logs the error; Resume Next then continues to Exit Sub, so no
        ' scan runs.
        ScanCompanies(cmbFormula.Text, "addto", "watch", CStr(cmbWatchlists.SelectedItem.id))

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        ' Removes the first formula whose text equals the combo text, after a confirmation, and
        ' then selects the first remaining formula.
        Dim szCur, szNew As String
        Dim i As Integer

        szCur = cmbFormula.Text

        For i = 0 To cmbFormula.Items.Count - 1
            If GetItemString(cmbFormula, i) = szCur Then
                If MsgBox("Delete this formula?", vbYesNo) = MsgBoxResult.Yes Then
                    cmbFormula.Items.RemoveAt(i)
                    If cmbFormula.Items.Count > 0 Then
                        cmbFormula.SelectedIndex = 0
                    End If
                End If
                ' The loop stops at the first text match whether or not the user confirmed.
                ' Removing an item inside the loop would otherwise shift the positions still to be
                ' checked.
                Exit For
            End If
        Next

    End Sub

    Private Sub cmdEraseWithFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseWithFormula.Click

        Dim answer As Integer

        On Error GoTo Catch_Exception

        answer = MsgBox("This will erase ALL stocks and prices matching your formula.  Are you sure?", vbYesNo)
        If answer = vbYes Then
            ' Lets the message box finish closing and the form repaint before the long scan
            ' starts.
            cDelay.DoEvents()
            ' "delete" marks each match with rating -1 and deletes its price database; the marked
            ' companies are removed from the list after the loop.
            ScanCompanies(cmbFormula.Text, "delete")
        End If

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes one line per company and index pair: the upper-cased stock code, a comma, and the
    ''' index number from 1 to 10. For example, a company in indexes 2 and 7 gives "ABC,2" and
    ''' "ABC,7". ImportIndexes reads this same layout.
    ''' </summary>
    Private Sub ExportIndexes()

        On Error GoTo Catch_Exception

        Dim File As String
        Dim oCo As clsCompany
        Dim oCount As Integer
        Dim i As Integer
        Dim FO As StreamWriter

        oCount = 0

        File = clsShared.cFileSel.GetOutputFilename("SAVING Indexes", DATAPATH, "Indexes.csv", "*.CSV;*.TXT")
        ' An empty name means the file prompt was cancelled, so nothing is written and the
        ' controls are never disabled.
        If File <> "" Then
            Me.Started()

            FO = clsShared.cFile.CreateOutputFile(File)

            If FO IsNot Nothing Then

                For Each oCo In cCo
                    ' Deleted companies are counted too, so the progress value tracks the position
                    ' in cCo against cCo.Count.
                    oCount = oCount + 1
                    If Not oCo.Deleted Then

                        For i = 1 To 10
                            If oCo.InIndex(i) Then
                                FO.WriteLine(UCase(oCo.StockCode) & "," & i)
                            End If
                        Next
                        Me.Progress("Exporting " + oCo.Ticker, oCount, cCo.Count)
                    End If

                Next

                FO.Close()
                Me.Finished(False)
                tssStatus.Text = "Indexes saved to " + File

            Else
                MsgBox("Unable to create output file " & File)
            End If

        End If

        Exit Sub
Catch_Exception:
        ' Closes the writer only if it was created before the error, then restores the cursor and
        ' shows the error with the index help page.
        If FO IsNot Nothing Then
            FO.Close()
        End If
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub

    ''' <summary>
    ''' Writes one "CODE,id" line for each watchlist a company belongs to, reading ids from
    ''' WatchID(1) through WatchID(WatchCount). ImportWatchlists splits each line on the comma and
    ''' reads the id with Val, so it accepts this output.
    ''' </summary>
    Private Sub ExportWatchlists()

        On Error GoTo Catch_Exception

        Dim File As String
        Dim oCo As clsCompany
        Dim oCount, iWatch As Integer
        Dim FO As StreamWriter

        oCount = 0

        File = clsShared.cFileSel.GetOutputFilename("SAVING Watchlists", DATAPATH, "Watchlists.csv", "*.CSV;*.TXT")
        If File <> "" Then

            Me.Started()
            FO = clsShared.cFile.CreateOutputFile(File)

            If FO IsNot Nothing Then

                For Each oCo In cCo
                    oCount = oCount + 1
                    If Not oCo.Deleted Then
                        ' A company with a WatchCount of 0 writes no lines but still advances the
                        ' progress bar.
                        For iWatch = 1 To oCo.WatchCount
                            FO.WriteLine(UCase(oCo.StockCode) & "," & oCo.WatchID(iWatch))
                        Next
                        Me.Progress("Exporting " + oCo.Ticker, oCount, cCo.Count)
                    End If

                Next

                FO.Close()
                Me.Finished(False)
                tssStatus.Text = "Watchlists saved to " + File
            Else
                MsgBox("Unable to create file " & File)
            End If

        End If

        Exit Sub
Catch_Exception:
        If FO IsNot Nothing Then
            FO.Close()

        End If
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' With ClearFirst, every company's ten index flags are reset before the file is read. Each
    ''' record is two comma-delimited fields: a ticker, then an index number.
    ''' </summary>
    Private Sub ImportIndexes(ByVal ClearFirst As Boolean)

        On Error GoTo Catch_Exception
        Dim oCo As New clsCompany

        Dim File As String
        Dim FH, Index As Integer
        Dim szTicker As String = ""

        ' Clearing depends on a file having been chosen, so cancelling the prompt leaves the
        ' existing flags alone.
        File = clsShared.cFileSel.GetFile(DATAPATH, "*.CSV;*.TXT")
        If File <> "" Then
            ' As in the watchlist import, clearing here happens only after a file was chosen.
            If ClearFirst Then
                For Each oCo In cCo
                    For Index = 1 To 10
                        oCo.InIndex(Index) = False
                    Next
                Next

            End If

            'now read the file
            FH = FreeFile()
            FileOpen(FH, File, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            If FH > 0 Then

                Do While Not EOF(FH)
                    Input(FH, szTicker)
                    ' Input reads the next delimited field and converts it to Integer, so "ABC,4"
                    ' sets flag 4 on ABC.
                    Input(FH, Index)

                    oCo = cCo.CompanyOrNothing(szTicker)
                    If oCo Is Nothing Then
                        ' A ticker not found in cCo gets a new clsCompany object, so the flag
                        ' assignment below does not fail on Nothing.
                        oCo = New clsCompany
                    End If
                    oCo.InIndex(Index) = True
                Loop

                FileClose(FH)

                MsgBox("Indexes imported")

            End If

        End If

        Exit Sub
Catch_Exception:
        ' FH stays 0 until FreeFile runs, so the file is closed only if it was opened.
        If FH > 0 Then
            FileClose(FH)
        End If
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub cmdManualAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdManualAdd.Click

        Dim Strings() As String
        Dim x, WatchID As Integer
        Dim szInput As String

        ' Turns line breaks, double quotes, apostrophes and commas into spaces, then trims the
        ' text and removes double spaces. For example, "ABC,DEF" becomes "ABC DEF", which splits
        ' into two tickers.
        szInput = Replace(txtTickers.Text, vbCrLf, " ")
        szInput = Replace(szInput, vbCr, " ")
        szInput = Replace(szInput, vbLf, " ")
        szInput = Replace(szInput, Chr(34), " ")
        szInput = Replace(szInput, "'", " ")
        szInput = Replace(szInput, ",", " ")
        szInput = Trim(szInput)
        szInput = clsShared.cText.RemoveDblSpaces(szInput)

        ' The target comes from cmbWLReset, the same combo the reset button uses, not from
        ' cmbWatchlists.
        WatchID = cmbWLReset.SelectedItem.id


        ' With no space left, the text is a single ticker or empty. Empty input adds nothing.
        If InStr(szInput, " ") = 0 Then
            If Len(szInput) > 0 Then
                cCo.CompanyByCode(szInput).AddToWatchByID(WatchID)
            End If
        Else
            Strings = Split(szInput, " ")
            ' This branch is reached only when the text contains a space, so Split returns at
            ' least two entries here.
            If UBound(Strings) > 0 Then

                For x = 0 To UBound(Strings)
                    cCo.CompanyByCode(Strings(x)).AddToWatchByID(WatchID)
                Next x
            End If
        End If

    End Sub

    Private Sub cmdMoveIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveIndex.Click

        On Error GoTo Catch_Exception

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdMoveWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoveWatch.Click

        On Error GoTo Catch_Exception

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub RebuildIndexes()

        On Error GoTo Catch_Exception

        ' The object is kept in the WithEvents field while RebuildCustomIndexes runs, so its
        ' events reach the handlers below; the field is cleared afterwards.
        RIND = New clsCustomIndexRebuild
        RIND.RebuildCustomIndexes()
        RIND = Nothing

        Exit Sub
Catch_Exception:
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        ' Shows the error number in the instructions label. It then re-enables the controls that
        ' the RIND_Started handler had disabled.
        lblInstructions.Text = "Error " & Err.Number & " - Process failed"
        EnableControls()

        Exit Sub
        Resume Next
    End Sub

    Private Sub cmdRemoveFromIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveFromIndex.Click

        On Error GoTo Catch_Exception

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveFromWatch.Click

        On Error GoTo Catch_Exception

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub EditIndexes()
        ' As EditWatchlists: the combos show the new titles after OK.
        Dim Form As New frmSetupIndexTitles
        If Form.ShowDialog() = DialogResult.OK Then FillCombos()
    End Sub

    Private Sub RenameRatings()

        ' The combos are refilled only when RenameRatings returns True.
        If Ratings.modShared.RenameRatings() Then
            FillCombos()
        End If
    End Sub

    Private Sub cmdResetWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetWatch.Click

        On Error GoTo Catch_Exception
        Dim answer As Integer

        ' -1 means no watchlist is selected.
        If cmbWLReset.SelectedIndex = -1 Then
            MsgBox("Please select a watchlist")
            Exit Sub
        End If

        ' The first entry is treated as "All". Confirming resets every rating and then every
        ' watchlist; any other entry only empties that watchlist, by its id.
        If cmbWLReset.SelectedIndex = 0 Then
            answer = MsgBox("This will move all companies back into the 'All' Watchlist.  Are you sure?", MsgBoxStyle.YesNo)

            If answer = MsgBoxResult.Yes Then

                cCo.ResetAllRatings()
                cCo.ResetAllWatch()

            End If
        Else
            answer = MsgBox("This will remove all companies from the " & cmbWLReset.Text & " watchlist.  Are you sure?", MsgBoxStyle.YesNo)

            If answer = MsgBoxResult.Yes Then
                cCo.ResetWatchByID(cmbWLReset.SelectedItem.id)
            End If
        End If

        Exit Sub

Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' After OK the combos are refilled so that added or renamed watchlists appear. Errors are
    ''' logged, not shown to the user.
    ''' </summary>
    Private Sub EditWatchlists()

        Try
            Dim Form As New frmEditWatchlists
            Dim DR As DialogResult

            DR = Form.ShowDialog()

            If DR = DialogResult.OK Then
                FillCombos()
            End If

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

        End Try
    End Sub

    ''' <summary>
    ''' ItemNumber arrives as text: the index combo's SelectedIndex, or the chosen watchlist's id.
    ''' "0", the first entry, means every list. For indexes, entry n is index n, because FillCombos
    ''' puts "All" before indexes 1 to 10.
    ''' </summary>
    Private Sub ScanCompanies(ByVal Formula As String, ByVal Delete_MoveTo_AddTo_or_RemoveFrom As String, Optional ByVal WatchOrIndex As String = "", Optional ByVal ItemNumber As String = "")

        ' Error handling: error 438 and the fallback both show the error; 23000 resumes at the
        ' next statement; 23500 shows a message box with the error source. Every branch except
        ' 23000 re-enables the controls and leaves.
        On Error GoTo Catch_Exception

        Dim oCo As clsCompany
        Dim myParser As clsParser
        Dim i, testnumber As Integer
        Dim oDB As New clsEODDB
        Dim PD As New clsPriceData
        Dim oPD As eEODDataItem
        Dim szCode As String
        Dim count As Integer
        Dim wlc As clsWatchListItem
        Dim oWL As clsWatchListItem

        ' The formula is added to the dropdown before scanning, so it is kept even if the scan
        ' fails.
        StoreWatchFormula()
        Me.Started()

        ' A single parser is built and given the formula once, then reused for every company.
        myParser = New clsParser("ScanCompanies")
        myParser.SetFormula(Formula)

        clsShared.cSubs.BusyMouse()

        For Each oCo In cCo
            count = count + 1

            szCode = oCo.StockCode


            Me.Progress("Scanning: " + szCode, count, cCo.Count)

            ' Deleted companies, and codes starting with "IDX" in any case, are never scanned, so
            ' a scan can never delete or move them.
            If Not oCo.Deleted And Not szCode.ToUpper.StartsWith("IDX") Then
                PD.LoadPrices(szCode, eFrequency.Daily, eSpan.All)
                ' Companies with no daily prices loaded are skipped.
                If PD.Numberloaded > 0 Then
                    ' The formula is evaluated once, at PD.AbsoluteLastRecord, not across the
                    ' whole price history.
                    If myParser.Evaluate(PD, PD.AbsoluteLastRecord) = True Then

                        tssStatus2.Text = "Matched: " + oCo.Title

                        If Delete_MoveTo_AddTo_or_RemoveFrom = "delete" Then
                            ' A rating of -1 marks the company for DeleteAllWithNegRating after
                            ' the loop. This avoids removing items from cCo while the For Each is
                            ' still enumerating it.
                            oCo.Rating = -1
                            oDB.DeleteDB(szCode)
                            tssStatus2.Text = "Deleted: " + oCo.Title

                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "addto" Then
                            'Add co to a watch list (in addition to current Watchlist(s))
                            If WatchOrIndex = "watch" Then

                                'Loop through each watchlist in clsWLs (clsWatchListItem)

                                If ItemNumber = "0" Then
                                    For Each wli As clsWatchListItem In cWLs
                                        ' Watchlists whose id is 0 are skipped, so "all" here
                                        ' means every list with a positive id.
                                        If wli.id > 0 Then
                                            oCo.AddToWatchByID(wli.id)
                                        End If
                                    Next
                                Else
                                    ' Val turns the id text into a number, so "7" adds the company
                                    ' to watchlist 7.
                                    oCo.AddToWatchByID(Val(ItemNumber))
                                End If

                                tssStatus2.Text = "Added " & oCo.Title & " to " & cmbWatchlists.Text

                            Else
                                'Add co to an index

                                If ItemNumber = "0" Then
                                    For i = 1 To 10
                                        oCo.InIndex(i) = True
                                    Next
                                Else
                                    ' For indexes, ItemNumber is the combo position, which equals
                                    ' the index number; "3" sets InIndex(3).
                                    oCo.InIndex(Val(ItemNumber)) = True
                                End If

                                tssStatus2.Text = "Added " & oCo.Title & " to " & cmbIndexLists.Text

                            End If

                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "moveto" Then
                            If WatchOrIndex = "watch" Then

                                'First remove company from ALL watch lists, then add to correct Watchlist

                                'Loop through each watchlist in clsWLs (clsWatchListItem)
                                For Each wli As clsWatchListItem In cWLs
                                    ' With "0", every watchlist id, including 0, is added. With
                                    ' any other value, every list is removed first and the target
                                    ' is added just below.
                                    If ItemNumber = "0" Then

                                        oCo.AddToWatchByID(wli.id)
                                    Else
                                        oCo.RemoveFromWatchByID(wli.id)
                                    End If
                                Next

                                If ItemNumber <> "0" Then
                                    oCo.AddToWatchByID(Val(ItemNumber))
                                End If

                                tssStatus2.Text = "Moved " & oCo.Title & " to " & cmbWatchlists.Text

                            Else
                                'Move co to an index

                                For i = 1 To 10
                                    ' Moving to index "4" clears flags 1 to 10 and then sets flag
                                    ' 4. "0" sets all ten flags.
                                    If ItemNumber = "0" Then
                                        oCo.InIndex(i) = True
                                    Else
                                        oCo.InIndex(i) = False
                                    End If

                                Next

                                If ItemNumber <> "0" Then
                                    oCo.InIndex(Val(ItemNumber)) = True
                                End If

                                tssStatus2.Text = "Moved " & oCo.Title & " to " & cmbIndexLists.Text

                            End If

                        ElseIf Delete_MoveTo_AddTo_or_RemoveFrom = "removefrom" Then
                            'Remove co from watch list

                            If WatchOrIndex = "watch" Then
                                'Remove from watch list
                                If ItemNumber = "0" Then
                                    ' "0" clears every watchlist through ClearWatchLists instead
                                    ' of removing lists one id at a time.
                                    oCo.ClearWatchLists()
                                Else
                                    oCo.RemoveFromWatchByID(Val(ItemNumber))
                                End If

                                tssStatus2.Text = "Removed " & oCo.Title & " from " & cmbWatchlists.Text

                            Else
                                'Remove from index

                                If ItemNumber = "0" Then
                                    For i = 1 To 10
                                        oCo.InIndex(i) = False
                                    Next
                                Else
                                    oCo.InIndex(Val(ItemNumber)) = False
                                End If
                                tssStatus2.Text = "Removed " & oCo.Title & " from " & cmbIndexLists.Text

                            End If
                        End If
                    End If
                End If
            End If
        Next

        If Delete_MoveTo_AddTo_or_RemoveFrom = "delete" Then
            ' Runs once, after the enumeration has finished, to remove every company marked with
            ' -1 above.
            cCo.DeleteAllWithNegRating()
        End If

        ' The company database is written only when cCo reports Dirty.
        If cCo.Dirty Then
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If

        PD.ClearAll()
        PD = Nothing
        myParser = Nothing

        Me.Finished(False)

        oDB = Nothing

        clsShared.cSubs.NormalMouse()

        Exit Sub
Catch_Exception:
        ' The error description is shown before the error number decides what happens next.
        lblInstructions.Text = Err.Description

        If Err.Number = 438 Then
            clsShared.cSubs.NormalMouse()
            clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
            EnableControls()
            oDB = Nothing
            Exit Sub
        ElseIf Err.Number = 23000 Then
            ' Resume Next continues with the statement after the failing one, so the scan goes on.
            Resume Next
        ElseIf Err.Number = 23500 Then
            clsShared.cSubs.NormalMouse()
            MsgBox(Err.Description & " in " & Err.Source)
            EnableControls()
            oDB = Nothing
            Exit Sub
        Else
            clsShared.cSubs.NormalMouse()
            clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
            EnableControls()
            oDB = Nothing
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Me.Controls holds only the form's direct children, so the loop affects only buttons and
    ''' combo boxes placed directly on the form. The loop variable is an untyped Object, so Enabled
    ''' is set through late binding. Errors are skipped silently.
    ''' </summary>
    Private Sub EnableControls()

        On Error GoTo Catch_Exception

        Dim oSomeControl

        For Each oSomeControl In Me.Controls
            If TypeOf oSomeControl Is Button Then
                oSomeControl.Enabled = True
            End If
            If TypeOf oSomeControl Is ComboBox Then
                oSomeControl.Enabled = True
            End If
        Next
        AllowExit = True
        ' Lets the form repaint with the controls enabled again.
        cDelay.DoEvents()

        Exit Sub
Catch_Exception:
        Resume Next
    End Sub

    ''' <summary>
    ''' Does the reverse of EnableControls and also clears the instructions label. Started calls it
    ''' before any long operation.
    ''' </summary>
    Private Sub DisableControls()

        On Error GoTo Catch_Exception

        AllowExit = False
        Dim oSomeControl

        For Each oSomeControl In Me.Controls
            If TypeOf oSomeControl Is Button Then
                oSomeControl.Enabled = False
            End If
            If TypeOf oSomeControl Is ComboBox Then
                oSomeControl.Enabled = False
            End If
        Next
        lblInstructions.Text = ""
        cDelay.DoEvents()

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Saves each combo's current position, reloads the combo, selects entry 0, and then restores
    ''' the saved position. If the old position is now out of range, the assignment raises an error;
    ''' the handler logs it and Resume Next keeps entry 0 selected. That is why entry 0 is selected
    ''' first.
    ''' </summary>
    Private Sub FillCombos()

        On Error GoTo Catch_Exception

        Dim i, x, idx As Integer

        x = cmbWatchlists.SelectedIndex
        cmbWatchlists.Items.Clear()
        ' The watchlist combos hold clsWatchListItem objects shown by Title, so other code can
        ' read SelectedItem.id.
        cmbWatchlists.DisplayMember = "Title"

        For Each oWL As clsWatchListItem In cWLs
            cmbWatchlists.Items.Add(oWL)
        Next

        cmbWatchlists.SelectedIndex = 0

        i = cmbIndexLists.SelectedIndex
        cmbIndexLists.Items.Clear()
        ' "All" goes at position 0, so positions 1 to 10 match index numbers 1 to 10, as
        ' ScanCompanies expects.
        cmbIndexLists.Items.Add("All")
        For idx = 1 To 10
            cmbIndexLists.Items.Add(IndexTitle(idx))
        Next
        cmbIndexLists.SelectedIndex = 0

        If x <> -1 Then cmbWatchlists.SelectedIndex = x
        If i <> -1 Then cmbIndexLists.SelectedIndex = i

        x = cmbWLReset.SelectedIndex

        cmbWLReset.Items.Clear()

        For Each oWL As clsWatchListItem In cWLs
            cmbWLReset.Items.Add(oWL)
        Next

        cmbWLReset.SelectedIndex = 0

        If x <> -1 Then
            cmbWLReset.SelectedIndex = x
        End If


        Exit Sub
Catch_Exception:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Adds the current formula text to the dropdown unless an item with exactly the same text is
    ''' already there, so repeated scans with one formula add no duplicates.
    ''' </summary>
    Private Sub StoreWatchFormula()

        On Error GoTo Catch_Exception

        Dim i As Integer
        Dim found As Boolean

        For i = 0 To cmbFormula.Items.Count - 1
            If GetItemString(cmbFormula, i) = cmbFormula.Text Then
                found = True
                Exit For
            End If
        Next

        If Not found Then
            cmbFormula.Items.Add(cmbFormula.Text)
        End If

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmSetupWatchIndex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        FillCombos()

        ' Hides frameMoveIntoWatch and removes TabScan from the tab control, so their controls are
        ' not shown.
        frameMoveIntoWatch.Visible = False

        Me.TabControl1.TabPages.Remove(Me.TabScan)

        ' The Indexes menu is disabled and shown with the Pro image.
        IndexesToolStripMenuItem.Enabled = False
        IndexesToolStripMenuItem.Image = My.Resources.Pro

    End Sub

    Private Sub frmSetupWatchIndex_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so a close is never cancelled. When the user
        ' closes the form, ExitForm also sets the dialog result to Cancel and hides the form.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ExitForm()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub ExitForm()

        ' The form is hidden, not disposed.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub SaveWatchFormula()

        On Error GoTo Catch_Exception

        Dim iSlot As Integer

        ' Saves the current text under "WatchFormula", plus eleven slots from "WatchFormula0" to
        ' "WatchFormula10". With 3 items, slots 0 to 2 are filled and slots 3 to 10 are written
        ' empty, which overwrites entries from a longer list. Items past the eleventh are not
        ' saved.
        clsShared.cSettings.sSet("WatchFormula", cmbFormula.Text)
        For iSlot = 0 To 10
            If iSlot < cmbFormula.Items.Count Then
                clsShared.cSettings.sSet("WatchFormula" & iSlot, GetItemString(cmbFormula, iSlot))
            Else
                clsShared.cSettings.sSet("WatchFormula" & iSlot, "")
            End If
        Next

        Exit Sub
Catch_Exception:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Forwards the rebuild's Finished event so the controls are re-enabled and the status bar is
    ''' reset.
    ''' </summary>
    Private Sub RIND_Finished(ByVal Cancelled As Boolean) Handles RIND.Finished
        Me.Finished(Cancelled)
    End Sub

    Private Sub cmdClearBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearBox.Click
        Me.txtTickers.Text = ""
    End Sub

    ''' <summary>
    ''' Each line is "ticker,id". A line without a comma gives an empty ticker and is skipped. An id
    ''' not in cWLs creates a watchlist titled "Watch n", and the watchlist settings are saved at
    ''' the end.
    ''' </summary>
    Private Sub ImportWatchlists(ByVal ClearFirst As Boolean)

        On Error GoTo Catch_Exception

        Dim oCo As New clsCompany

        Dim File As String
        Dim FH, i As Integer
        Dim szTicker As String
        Dim WL As Integer
        Dim wlc As clsWatchListItem
        Dim strSplit() As String
        Dim needsave As Boolean

        File = clsShared.cFileSel.AskForFilename("Choose a CSV or TXT file", DATAPATH, "*.CSV;*.TXT")

        If File <> "" Then

            ' Clearing runs only after a file was chosen, so cancelling the prompt keeps every
            ' company's watchlists.
            If ClearFirst Then

                For Each oCo In cCo
                    oCo.ClearWatchLists()
                Next

            End If

            FH = FreeFile()
            FileOpen(FH, File, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Dim strLine As String

            Do While Not EOF(FH)
                'read a line
                strLine = LineInput(FH)
                'split it on commas
                strSplit = Split(strLine, ",")

                If UBound(strSplit) > 0 Then
                    szTicker = Trim(strSplit(0))
                    ' Val reads leading digits, so " 5" gives 5 and non-numeric text gives 0.
                    WL = Val(strSplit(1))
                    If Not cWLs.Contains(WL) Then
                        'add to watchlists
                        needsave = True
                        wlc = New clsWatchListItem("Watch " & WL, WL)
                        cWLs.UpdateWL(wlc)
                    End If
                Else
                    szTicker = ""
                    WL = 0
                End If

                If szTicker <> "" Then
                    ' Consecutive lines for the same ticker, compared without regard to case,
                    ' reuse the company found before. "abc,3" followed by "ABC,5" needs only one
                    ' lookup.
                    If UCase(szTicker) <> UCase(oCo.StockCode) Then

                        oCo = cCo.CompanyOrNothing(szTicker)

                        If oCo Is Nothing Then
                            ' An unknown ticker gets a new clsCompany object, so AddToWatchByID
                            ' below does not fail on Nothing.
                            oCo = New clsCompany
                        End If
                    End If
                    oCo.AddToWatchByID(WL)
                End If
            Loop

            FileClose(FH)

            ' The company database and the watchlist settings are stored separately, and each is
            ' written only when it changed.
            If cCo.Dirty Then
                CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
            End If

            'also got to save watchlists settings file with new WL
            If needsave Then
                cWLs.SaveWatchlists()
            End If

            MsgBox("Watchlists imported")
        End If

        Exit Sub
Catch_Exception:
        ' Nothing for an Integer is 0, so the file is closed only if FreeFile has assigned a
        ' number.
        If FH <> Nothing Then

            FileClose(FH)
        End If
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        ImportWatchlists(True)
    End Sub

    Private Sub ImportPreservingCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPreservingCurrentToolStripMenuItem.Click
        ImportWatchlists(False)
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ExportWatchlists()
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        EditWatchlists()
    End Sub
    Private Sub EdiutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EdiutToolStripMenuItem.Click
        EditIndexes()
    End Sub

    Private Sub RebuildToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RebuildToolStripMenuItem.Click
        RebuildIndexes()
    End Sub

    Private Sub EditToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem1.Click
        RenameRatings()
    End Sub

    Private Sub ExportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem1.Click
        ExportIndexes()
    End Sub

    Private Sub ImportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem1.Click
        ImportIndexes(True)
    End Sub

    Private Sub ImportPreserveCurrentValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPreserveCurrentValuesToolStripMenuItem.Click
        ImportIndexes(False)
    End Sub


    ''' <summary>
    ''' Handles both direct calls from scans and exports and the rebuild's Progress events. The
    ''' maximum changes only when TotalCount is positive. If a value is out of range, the progress
    ''' bar throws and the exception is swallowed, so the status text still updates.
    ''' </summary>
    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles RIND.Progress
        Try
            tssProgress.Minimum = 0
            If TotalCount > 0 Then
                tssProgress.Maximum = TotalCount
            End If
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try
        tssStatus.Text = StatusString

        cDelay.RegularDoEvents()

    End Sub

    ''' <summary>
    ''' Re-enables the controls, hides the progress bar, shows "Cancelled" or "Finished", and clears
    ''' the second status field.
    ''' </summary>
    Private Sub Finished(ByVal Cancelled As Boolean)
        EnableControls()
        tssProgress.Visible = False
        If Cancelled Then
            tssStatus.Text = "Cancelled"
        Else
            tssStatus.Text = "Finished"
        End If
        tssStatus2.Text = ""
    End Sub

    ''' <summary>
    ''' Disables the buttons and combo boxes and shows the progress bar. Each long operation pairs
    ''' it with Finished.
    ''' </summary>
    Private Sub Started()
        DisableControls()
        tssProgress.Visible = True
        tssStatus.Text = "Started"
    End Sub

    ''' <summary>
    ''' Lets the rebuild disable the controls just as a scan does.
    ''' </summary>
    Private Sub RIND_Started() Handles RIND.Started
        Me.Started()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitForm()
    End Sub
End Class
