Imports SJVars.clsShared
Imports CompanyDB2.clsShared
Imports Spacejock
Imports FCGlobals

Public Class frmRename
  ''' <summary>
  ''' Raised once for each renamed pair, with both codes in uppercase.
  ''' </summary>
  Public Event ChangedTicker(ByVal OldTicker As String, ByVal NewTicker As String)

  Private Sub cmdRenameCo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRenameCo.Click
    On Error GoTo LocalError
    Dim Outcome As Integer
    txtCode1.Text = LCase(Trim(txtCode1.Text))
    txtCode2.Text = LCase(Trim(txtCode2.Text))
    If txtCode1.Text = "" Then
      MsgBox("Please fill in the original code")
    ElseIf txtCode2.Text = "" Then
      MsgBox("Please fill in the new code")
    ElseIf txtCode1.Text = txtCode2.Text Then
      ' The check runs on the lowercased text, so codes that differ only in case are refused.
      ' RenameStock would otherwise erase the merged price file.
      MsgBox("The two codes can't be the same")
    Else
      Outcome = MsgBox("This will rename '" & txtCode1.Text & "' price & company data to '" & txtCode2.Text & "'.  It will overwrite any existing company and prices with the same code, but will preserve prices with the same code and different dates.  Are you sure?", MsgBoxStyle.YesNo)
      ' eval (then rename)
      If Outcome = MsgBoxResult.No Then Exit Sub
      RenameStock(txtCode1.Text, txtCode2.Text)
      lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
      lblStatus.Text = "Process complete"
      cSubs.NormalMouse()
    End If
    Exit Sub
LocalError:
    cSubs.NormalMouse()
    cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
  End Sub

  Private Sub cmdMultiRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiRename.Click
    On Error GoTo LocalError
    Dim sFilenamePath As String
    Dim sLine As String
    Dim sOldTicker As String
    Dim sNewTicker As String
    Dim iFile As Integer
    Dim bOpening As Boolean
    sFilenamePath = cSettings.sGet("MULTIPATH", FCVar.DATAPATH)
    sFilenamePath = cFileSel.AskForFilename("Choose your 'MULTI' file", sFilenamePath, "*.TXT;*.CSV")
    If sFilenamePath <> "" Then
      iFile = FreeFile()
      bOpening = True
      FileOpen(iFile, sFilenamePath, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
      bOpening = False
      While Not EOF(iFile)
        sLine = LineInput(iFile)
        ' Lines without a comma are skipped. Only the first comma splits the line, so any later
        ' commas stay in the new code.
        If InStr(sLine, ",") Then
          sOldTicker = UCase(Trim(Strings.Left(sLine, InStr(sLine, ",") - 1)))
          sNewTicker = UCase(Trim(Mid(sLine, InStr(sLine, ",") + 1)))

          ' Same guard as the single rename: a pair that matches after uppercasing would lose its
          ' price file, so it is skipped.
          If sOldTicker <> sNewTicker Then
            RenameStock(sOldTicker, sNewTicker)
          End If
        End If
      End While
      FileClose(iFile)
    End If

    Exit Sub
LocalError:
    cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
    If bOpening Then Exit Sub
    ' A failing pair is logged and the loop goes on with the next line, so FileClose is still
    ' reached.
    Resume Next
  End Sub

  Private Sub RenameStock(ByVal OldTicker As String, ByVal NewTicker As String)
    ' PURPOSE: Will rename all files & names with Oldticker to NewTicker
    ' NewTicker may already exist: ChangeTicker drops its company record for the old one, and
    ' the old prices are merged into its price files.
    On Error GoTo LocalError
    ' 18.03.06 Make frmrename responsible for deciding if ticker exists in the company database, instead of passing this responsibility
    ' to the clsCode.RenameStock function.  As this reference to clsEODFile.Exists has to go, otherwise we get a circular reference
    cSubs.BusyMouse()
    picStatus.Visible = True
    lblStatus.Text = "Renaming " & OldTicker & " to " & NewTicker
    ' Lets the status text paint before the long merge starts.
    cDelay.DoEvents()
    ' Both codes are uppercased here whatever case the caller used, so the company record, the
    ' price files and the ChangedTicker event always see uppercase codes.
    OldTicker = UCase(Trim(OldTicker))
    NewTicker = UCase(Trim(NewTicker))
    ' If the old code has no company record, the new code is added only when missing. This lets a
    ' pair that has already been processed run again without a duplicate record.
    If cCo.TickerExists(OldTicker) Then
      cCo.ChangeTicker(OldTicker, NewTicker)
    Else ' this is a new code or it has already gone through the routines
      If Not cCo.TickerExists(NewTicker) Then
        cCo.AddTicker(NewTicker)
      End If
    End If

    Dim oPriceDB As PriceDB2.clsPriceDB
    oPriceDB = New PriceDB2.clsEODDB
    ' Only the daily price merge reports progress to picStatus. The intraday object created below
    ' has no handler attached.
    AddHandler oPriceDB.Progress, AddressOf PriceDB_Progress
    oPriceDB.MergeWithFile(OldTicker, NewTicker)
    ' The old file is erased only after its prices are merged under the new code. If both codes
    ' were equal, this would erase the file just merged into.
    cFile.EraseFile(oPriceDB.PriceFileWithPath(OldTicker))
    oPriceDB = New PriceDB2.clsIntradayDB
    oPriceDB.MergeWithFile(OldTicker, NewTicker)
    cFile.EraseFile(oPriceDB.PriceFileWithPath(OldTicker))
    ' if it was the 'secondary stock' then change it
    If cText.StringsEqual(cSettings.sGet("SECONDSTOCKCODE", ""), OldTicker) Then
      cSettings.sSet("SECONDSTOCKCODE", NewTicker)
    End If
    ' log it
    cSettings.sSet("LastRenamed", OldTicker & " to " & NewTicker & " on " & Now.Date)
    lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
    ' Rename stock in all charts
    RaiseEvent ChangedTicker(OldTicker, NewTicker)
    cDelay.DoEvents()
    cSubs.NormalMouse()
    Exit Sub
LocalError:
    Dim oException As Exception = Err.GetException()
    cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
    ' After an error the buttons are enabled and the status bar is hidden, then the error is
    ' passed on to the caller and the remaining steps are skipped.
    EnableControls()
    cSubs.NormalMouse()
    Throw oException
  End Sub

  Private Sub frmRename_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    ' Overrides the designer's MaxLength of 0, which sets no limit.
    txtCode1.MaxLength = 40
    txtCode2.MaxLength = 40
    lblLastRename.Text = "Last Rename: " & cSettings.sGet("LastRenamed", "None")
  End Sub

  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    ' PURPOSE:   Hides Code Change Form

    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Hide()
    cDelay.DoEvents()
  End Sub

  Private Sub txtCode1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCode1.Click
    cText.HighlightText(txtCode1)
  End Sub

  Private Sub txtCode2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCode2.Click
    cText.HighlightText(txtCode2)
  End Sub

  Private Sub EnableControls()
    On Error GoTo LocalError
    '--------------------------------------------------------------------------------------------------------------------------------
    ' PURPOSE   : Enables all of the Buttons On a form
    ' PARAMETERS: n/a
    ' RETURNS   : N/A
    '--------------------------------------------------------------------------------------------------------------------------------
    Dim ctl As Object                         ' Used to do all of the controls

    ' Go through all of the controls on the form
    For Each ctl In Me.Controls
      ' Check that this control is a button
      If TypeOf ctl Is Button Then
        ctl.Enabled = True
      End If
      ' Check that this control is a combobox
      If TypeOf ctl Is ComboBox Then
        ctl.Enabled = True    ' Enable it
      End If
    Next ctl    ' next control on the form

    picStatus.Visible = False
    lblStatus.Text = ""
    cDelay.DoEvents()
    Exit Sub
LocalError:
    Resume Next
  End Sub

  Private Sub DisableControls()
    On Error GoTo LocalError
    '--------------------------------------------------------------------------------------------------------------------------------
    ' PURPOSE   : Disables all of the Buttons On a form
    ' PARAMETERS: n/a
    ' RETURNS   : N/A
    '--------------------------------------------------------------------------------------------------------------------------------
    Dim ctl As Object                         ' Used to do all of the controls

    ' Go through all of the controls on the form
    For Each ctl In Me.Controls
      ' Check that this control is a button
      If TypeOf ctl Is Button Then
        ctl.Enabled = False
      End If
      ' Check that this control is a combobox
      If TypeOf ctl Is ComboBox Then
        ctl.Enabled = True    ' Enable it
      End If
    Next ctl    ' next control on the form

    lblStatus.Text = ""
    cDelay.DoEvents()
    Exit Sub
LocalError:
    cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
  End Sub

  Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    On Error GoTo LocalError
    picStatus.Visible = True
    cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)
    Exit Sub
LocalError:
    cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
  End Sub


End Class
