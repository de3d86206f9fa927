' Edits per-weekday intraday cutoff time windows kept in settings: each of seven days has a tick
' and up to three start/end time pairs, held in 42 text boxes in day order with six per day.
' Loading reads the times and ticks from settings, then runs the row setup. A day's first pair is
' enabled only when the day is ticked, its second pair when its Range2 tick is also set, and its
' third pair when its Range3 tick is set as well. OK validates the ticked days' times before
' saving everything back, while Cancel hides the form without saving.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Partial Public Class frmIntradayTimeFilters
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seven days times six boxes; for 0-based day d and box b from 1 to 6 the index is d*6 + b-1,
    ''' so the third day's fifth box is 2*6+4 = 16.
    ''' </summary>
    Const NumberBoxes As Integer = 42
    Const NumberDays As Integer = 7

    Private Sub chkAnd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAnd.CheckStateChanged
        ' GetIndex gives the 0-based day of the control-array member that raised the event.
        Dim Index As Integer = chkAnd.GetIndex(eventSender)
        SetupAndRow(Index)
    End Sub


    Private Sub chkAndMore_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAndMore.CheckStateChanged
        Dim Index As Integer = chkAndMore.GetIndex(eventSender)
        SetupAndMoreRow(Index)
    End Sub


    Private Sub chkDay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDay.CheckStateChanged
        Dim Index As Integer = chkDay.GetIndex(eventSender)
        SetupRow(Index)
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        On Error GoTo ErrorHandler

        Dim Day As Integer
        Dim Box As Integer
        Dim BoxIndex As Integer
        Dim Invalid As Boolean

        For Day = 1 To NumberDays
            For Box = 1 To 6
                BoxIndex = (Day - 1) * 6 + (Box - 1)
                ' Every box's colour is reset first, which clears red left from an earlier failed
                ' attempt, including on days since unticked.
                txtIntradayCutoff(BoxIndex).BackColor = SystemColors.Window
                If chkDay(Day - 1).CheckState Then
                    ' Only ticked days are checked, and all six of their boxes are checked
                    ' whatever the range ticks say. A value passes if it is a 24-hour time
                    ' written as HH:MM.
                    If Not (txtIntradayCutoff(BoxIndex).Text Like "[01]#:[0-5]#" Or txtIntradayCutoff(BoxIndex).Text Like "2[0-3]:[0-5]#") Then
                        txtIntradayCutoff(BoxIndex).BackColor = Spacejock.cColours.RedInk
                        Invalid = True
                    End If
                End If

            Next Box
        Next Day

        ' A single bad box blocks the save for all days, and the form stays open so the user can
        ' correct it.
        If Invalid Then
            MsgBox("Please correct the highlighted times (HH:MM only)")
        Else
            SaveChanges()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
            Spacejock.cDelay.DoEvents()
        End If
        Exit Sub

ErrorHandler:
        ' Resume Next logs the error and carries on with the following statement, so a failure
        ' partway through validation can still reach the save.
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmIntradayTimeFilters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FillBoxes()
    End Sub

    Private Sub FillBoxes()
        Dim i As Integer
        Try
            ' Steps through the boxes in pairs: key i fills box i-1 with default 00:01 and key i+1
            ' fills box i with default 23:59, so the last pass (i = 41) fills boxes 40 and 41 from
            ' keys 41 and 42.
            For i = 1 To NumberBoxes Step 2
                txtIntradayCutoff(i - 1).Text = SJVars.clsShared.cSettings.sGet("IDYCutoff" & i, "00:01")
                txtIntradayCutoff(i).Text = SJVars.clsShared.cSettings.sGet("IDYCutoff" & i + 1, "23:59")
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Try
            For i = 1 To NumberDays
                chkDay(i - 1).CheckState = CInt(SJVars.clsShared.cSettings.sGet("IDYActive" & i, 0))
                chkAnd(i - 1).CheckState = CInt(SJVars.clsShared.cSettings.sGet("IDYActive" & i & "Range2", 0))
                chkAndMore(i - 1).CheckState = CInt(SJVars.clsShared.cSettings.sGet("IDYActive" & i & "Range3", 0))
                ' Runs after all three ticks for the day are set, so the enabling reflects their
                ' final combination.
                SetupRow(i - 1)
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub SaveChanges()
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim Deactivate As Boolean = True

        'cutoff times
        For i = 1 To NumberBoxes
            ' Disabled boxes are saved too, so times on unticked days survive until the day is
            ' ticked again.
            SJVars.clsShared.cSettings.sSet("IDYCutoff" & i, txtIntradayCutoff(i - 1).Text)
        Next
        'active times
        For i = 1 To NumberDays
            ' Any ticked day turns the whole filter on, and with no day ticked
            ' IntradayCutoffActive is stored as False.
            If chkDay(i - 1).CheckState Then Deactivate = False
            SJVars.clsShared.cSettings.sSet("IDYActive" & i, chkDay(i - 1).CheckState)
            SJVars.clsShared.cSettings.sSet("IDYActive" & i & "Range2", chkAnd(i - 1).CheckState)
            SJVars.clsShared.cSettings.sSet("IDYActive" & i & "Range3", chkAndMore(i - 1).CheckState)
        Next
        If Deactivate Then
            SJVars.clsShared.cSettings.sSet("IntradayCutoffActive", False)
        Else
            SJVars.clsShared.cSettings.sSet("IntradayCutoffActive", True)
        End If

        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SetupRow(ByVal Index As Integer)
        On Error GoTo ErrorHandler
        Dim Box As Integer
        Dim cBox As Integer
        Dim Checked As Boolean

        If chkDay(Index).CheckState Then Checked = True Else Checked = False
        For Box = 1 To 6
            cBox = (Index * 6) + (Box - 1)
            ' All six boxes follow the day tick here, and the SetupAndRow and SetupAndMoreRow
            ' calls below then disable the later pairs whose ticks are clear, so those calls must
            ' come after this loop.
            txtIntradayCutoff(cBox).Enabled = Checked
        Next
        chkAnd(Index).Enabled = Checked
        ' Clearing the Range2 tick raises its CheckStateChanged, and SetupAndRow then clears the
        ' Range3 tick the same way, so a day switched off loses both extra ranges.
        If Not Checked Then chkAnd(Index).Checked = False
        SetupAndRow(Index)
        SetupAndMoreRow(Index)
        Spacejock.cDelay.DoEvents()
        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SetupAndRow(ByVal Index As Integer)
        On Error GoTo ErrorHandler
        Dim Box As Integer
        Dim cBox As Integer
        Dim Checked As Boolean

        If chkAnd(Index).CheckState Then Checked = True Else Checked = False
        For Box = 3 To 4
            cBox = (Index * 6) + (Box - 1)
            txtIntradayCutoff(cBox).Enabled = Checked
        Next
        chkAndMore(Index).Enabled = Checked
        ' The third range cannot stay ticked while the second is off.
        If Not Checked Then chkAndMore(Index).Checked = False
        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SetupAndMoreRow(ByVal Index As Integer)
        On Error GoTo ErrorHandler
        Dim Box As Integer
        Dim cBox As Integer
        Dim Checked As Boolean

        If chkAndMore(Index).CheckState Then Checked = True Else Checked = False
        For Box = 5 To 6
            cBox = (Index * 6) + (Box - 1)
            txtIntradayCutoff(cBox).Enabled = Checked
        Next
        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
