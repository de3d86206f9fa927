' Lets the user pick which chart overlays are shown, using two lists: ListView1 holds the
' available overlays and ListView2 the chosen ones, and each item's second column carries the
' overlay's enum number as text. Load fills ListView1 from cOverlays and moves the already active
' overlays across, so cOverlays must be set before the form loads. Every move between the lists
' goes through MoveItem, and when auto-update is ticked each move calls ApplySelection.
' ApplySelection clears all overlays, activates those in ListView2 (all of them, or just the first
' in single mode), stores the multi-overlay setting and raises RedrawChart.
Imports FCGlobals
Imports SJVars
Imports Spacejock

Partial Public Class frmSelectOverlays

    Public Event RedrawChart()
    Public Event Finished()

    Public cOverlays As Layouts.clsOverlays

    Private xForm_Terminate_Renamed As Boolean

    ''' <summary>
    ''' Exit hides the form without calling ApplySelection, and it is disabled while auto-update is
    ''' ticked.
    ''' </summary>
    Private Sub chkAutoUpdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoUpdate.CheckStateChanged
        If chkAutoUpdate.Checked Then
            cmdExit.Enabled = False
        Else
            cmdExit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Switching to single mode trims the chosen list to its first item, which is the only one
    ''' ApplySelection uses in that mode. Switching multiple mode on moves nothing.
    ''' </summary>
    Private Sub chkMultipleOverlays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMultipleOverlays.CheckStateChanged
        If Not Me.chkMultipleOverlays.Checked Then
            ClearList2ExceptFirst()
            AutoUpdateIfTicked()
        End If
    End Sub

    Private Sub cmdAddSelected_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSelected.Click
        MoveSelected(ListView1, ListView2)
        AutoUpdateIfTicked()
    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ApplySelection()
    End Sub

    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
        ClearList2()
        AutoUpdateIfTicked()
    End Sub

    ''' <summary>
    ''' Walks backwards because MoveItem removes by index. With three items, indexes 2, 1 and 0 are
    ''' each still valid when their turn comes.
    ''' </summary>
    Private Sub ClearList2()

        Dim lIndex As Integer
        For lIndex = Me.ListView2.Items.Count - 1 To 0 Step -1
            MoveItem(Me.ListView2, Me.ListView1, lIndex)
        Next lIndex

    End Sub

    ''' <summary>
    ''' Stops at index 1, so item 0 stays. With zero or one item the loop does not run.
    ''' </summary>
    Private Sub ClearList2ExceptFirst()

        Dim lIndex As Integer

        For lIndex = Me.ListView2.Items.Count - 1 To 1 Step -1
            MoveItem(Me.ListView2, Me.ListView1, lIndex)
        Next lIndex

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' The form is hidden rather than closed, so its instance and lists stay as they are for
        ' the next Show.
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        ' The CheckState is stored as is, and Load reads it back with a default of 0, which is
        ' Unchecked.
        clsShared.cSettings.sSet("OverlaysAutoUpdate", Me.chkAutoUpdate.CheckState)
        clsShared.cSettings.sSet("OverlayFormHeight", Me.Height)

        ApplySelection()

        Me.Hide()
        cDelay.DoEvents()
    End Sub

    ''' <summary>
    ''' Only the name and the second column (the overlay number) are copied; the new item is
    ''' appended at the end of the destination list and is not selected.
    ''' </summary>
    Private Sub MoveItem(ByRef SourceList As ListView, ByRef Destlist As ListView, ByRef Index As Integer)
        Dim ItemA As ListViewItem
        ItemA = Destlist.Items.Add(SourceList.Items.Item(Index).Text)
        ItemA.SubItems.Add(SourceList.Items.Item(Index).SubItems(1))
        SourceList.Items.RemoveAt(Index)
    End Sub

    ''' <summary>
    ''' Because the scan runs backwards, selected items at indexes 1 and 3 arrive in the destination
    ''' as item 3 first and then item 1.
    ''' </summary>
    Private Sub MoveSelected(ByRef SourceList As ListView, ByRef Destlist As ListView)
        Dim i As Integer
        For i = SourceList.Items.Count - 1 To 0 Step -1
            If SourceList.Items.Item(i).Selected Then
                MoveItem(SourceList, Destlist, i)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Scanning from the end means the selected item with the highest index is the one moved.
    ''' </summary>
    Private Sub MoveFirstSelected(ByRef SourceList As ListView, ByRef Destlist As ListView)

        Dim i As Integer

        For i = SourceList.Items.Count - 1 To 0 Step -1
            If SourceList.Items.Item(i).Selected Then
                MoveItem(SourceList, Destlist, i)
                Exit Sub
            End If
        Next i

    End Sub

    Private Sub frmSelectOverlays_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Window settings are stored only when the user closes the form, not for other close
        ' reasons.
        If e.CloseReason = CloseReason.UserClosing Then
            FCVar.cProgramSettings.StoreWindowSettings("OverlaySelector", Me)
        End If
    End Sub

    Private Sub frmSelectOverlays_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim allowmult As Boolean

        Me.chkAutoUpdate.CheckState = clsShared.cSettings.sGet("OverlaysAutoUpdate", 0)

        allowmult = clsShared.cSettings.sGet("AllowMultiOverlays", False)

        If allowmult Then
            Me.chkMultipleOverlays.Checked = True
        Else
            Me.chkMultipleOverlays.Checked = False
        End If

        ' The order matters: ShowActive can only move items that FillOverlays has already put into
        ' ListView1.
        FillOverlays()
        ShowActive()
        FCVar.cProgramSettings.ReadWindowSettings("OverlaySelector", Me, True)
        cDelay.DoEvents()
    End Sub

    Private Sub FillOverlays()
        ' Lists the overlays that ApplySelection clears and sets (EMA1OVERLAY and above) and
        ' that have a name; a UDI overlay needs its ID, so it is left out.
        Dim ItemA As ListViewItem
        Me.ListView1.Items.Clear()
        Me.ListView2.Items.Clear()
        For Each OverlayType As Layouts.eOverlays In [Enum].GetValues(GetType(Layouts.eOverlays))
            If OverlayType >= Layouts.eOverlays.EMA1OVERLAY AndAlso OverlayType <> Layouts.eOverlays.UDIOVERLAY AndAlso cOverlays.GetOverlayName(OverlayType) <> "" Then
                ItemA = Me.ListView1.Items.Add(cOverlays.GetOverlayName(OverlayType))
                ' The enum value is stored as text; ShowActive and ApplySelection read it back
                ' from this column.
                ItemA.SubItems.Add(CStr(CInt(OverlayType)))
            End If
        Next
    End Sub

    Private Sub ShowActive()
        ' moves any items already active into the selected list

        Dim i As Integer
        Dim lindex As Integer

        For i = Me.ListView1.Items.Count - 1 To 0 Step -1
            ' The text is converted implicitly to an Integer, so "7" becomes 7 before it is passed
            ' to IsActive.
            lindex = Me.ListView1.Items.Item(i).SubItems(1).Text
            If Me.cOverlays.IsActive(lindex) Then
                MoveItem(Me.ListView1, Me.ListView2, i)
            End If
        Next i

    End Sub

    Private Sub ApplySelection()
        ' gives the array overlays, a list of indexes corresponding to selected overlays
        Dim i As Integer

        ' Clearing first turns off any overlay that has been taken out of ListView2, since the
        ' steps below only activate overlays.
        cOverlays.ClearAllOverlays(False)

        If Me.chkMultipleOverlays.Checked Then
            clsShared.cSettings.sSet("AllowMultiOverlays", True)

            ' Overlays are activated in the order they appear in ListView2.
            For i = 0 To Me.ListView2.Items.Count - 1
                cOverlays.ActivateOverlay(Me.ListView2.Items.Item(i).SubItems(1).Text, False)
            Next i
        Else
            clsShared.cSettings.sSet("AllowMultiOverlays", False)
            ' only use the first
            If Me.ListView2.Items.Count >= 1 Then
                cOverlays.ActivateOverlay(Me.ListView2.Items.Item(0).SubItems(1).Text, False)
            End If
        End If

        cDelay.DoEvents()

        RaiseEvent RedrawChart()

    End Sub

    Private Sub Form_Terminate_Renamed()
        RaiseEvent Finished()
    End Sub

    ''' <summary>
    ''' Moves only the focused item, even when more items are selected.
    ''' </summary>
    Private Sub ListView1_DblClick()
        'add selected item to list2, don't simply move, but add a single, unselected item

        If Not Me.ListView1.FocusedItem Is Nothing Then
            ' In single mode with an overlay already chosen, that overlay goes back to ListView1
            ' first, so the double-clicked one replaces it.
            If Not AllowedToAdd() Then
                ClearList2()
            End If

            MoveItem(Me.ListView1, Me.ListView2, Me.ListView1.FocusedItem.Index)
        End If

        AutoUpdateIfTicked()

    End Sub

    Private Sub ListView2_DblClick()
        'remove selected item from list2, and move to list 1

        If Not Me.ListView2.FocusedItem Is Nothing Then
            MoveItem(Me.ListView2, Me.ListView1, Me.ListView2.FocusedItem.Index)
        End If
        AutoUpdateIfTicked()

    End Sub

    Private Sub AutoUpdateIfTicked()
        If Me.chkAutoUpdate.Checked Then
            ApplySelection()
        End If
    End Sub

    ''' <summary>
    ''' Delete moves every selected item in ListView2 back, and KeyCode is zeroed through the ByRef
    ''' parameter.
    ''' </summary>
    Private Sub ListView2_KeyUp(ByRef KeyCode As Integer, ByRef Shift As Integer)
        If KeyCode = Keys.Delete Then
            KeyCode = 0
            MoveSelected(Me.ListView2, Me.ListView1)
            AutoUpdateIfTicked()
        End If
    End Sub

    ''' <summary>
    ''' The result is False only in single mode with at least one item already chosen; it is True in
    ''' multiple mode or when ListView2 is empty.
    ''' </summary>
    Private Function AllowedToAdd()

        AllowedToAdd = True

        If Me.chkMultipleOverlays.Checked Then
            AllowedToAdd = True
        Else
            If Me.ListView2.Items.Count >= 1 Then
                AllowedToAdd = False
            End If
        End If
    End Function

    Private Sub Frame2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame2.Enter

    End Sub
End Class
