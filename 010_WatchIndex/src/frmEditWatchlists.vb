''' <summary>
''' Dialog for adding, renaming and deleting watchlists in the shared collection, using buttons or
''' the list's context menu. Each change is written to storage at once through SaveChanges, and then
''' the list is rebuilt from the collection. Window geometry is restored under the "Watchlists" key
''' on load and stored under the same key on close. At close the dialog returns OK if any save
''' happened during the session, and Cancel otherwise.
''' </summary>
Public Class frmEditWatchlists

    ''' <summary>
    ''' Only SaveChanges sets this. Once True it stays True, and FormClosing reads it to pick the
    ''' DialogResult.
    ''' </summary>
    Private MadeChanges As Boolean = False

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        MsgBox("Right-click the list for the menu." & vbNewLine & "'New' adds a watchlist" & vbNewLine & "'Edit Selected' allows you to alter the highlighted item." & vbNewLine & "'Delete Selected' will remove ALL selected watchlists." & vbNewLine & "If you click Cancel after editing/adding watchlists, all changes will be lost.")
        Return
    End Sub

    Private Sub frmWatchTitles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FCGlobals.FCVar.cProgramSettings.StoreWindowSettings("Watchlists", Me)
        ' This overrides any DialogResult set earlier, so the caller sees OK whenever anything was
        ' saved while the dialog was open.
        If MadeChanges Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Return
    End Sub

    Private Sub frmWatchTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            FCGlobals.FCVar.cProgramSettings.ReadWindowSettings("Watchlists", Me, True)
            LoadTitles()
        Catch ex As Exception
            MsgBox("Could not load the watchlists: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub LoadTitles()
        ' Reloads the collection from storage before filling, so the list shows the saved state.
        clsGlobals.cWLs.LoadWatchlists()
        FillList()
        Return
    End Sub

    Private Sub FillList()
        Dim w As clsWatchListItem

        ' Items are the watchlist objects themselves. DisplayMember shows each Title, which lets
        ' EditWL and DeleteWL treat selections as clsWatchListItem.
        ListWatch.SuspendLayout()
        ListWatch.Items.Clear()
        ListWatch.DisplayMember = "Title"
        For Each w In clsGlobals.cWLs
            ListWatch.Items.Add(w)
        Next
        ListWatch.ResumeLayout()
        Return
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        NewWL()
        Return
    End Sub

    Private Sub EditSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSelectedToolStripMenuItem.Click
        EditWL()
        Return
    End Sub

    Private Sub ListWatch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListWatch.SelectedIndexChanged

    End Sub

    Private Sub DeleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleToolStripMenuItem.Click
        DeleteWL()
        Return
    End Sub

    Private Sub NewWL()
        Dim n As Integer = 1
        Dim i As Integer

        ' Adding is refused once the collection holds 5 or more watchlists.
        If clsGlobals.cWLs.Count >= 5 Then
            MsgBox("You can only have " & 5 & " in the FREE version of FCharts")
            Exit Sub
        End If
        ' Post-test loop: if AddWL returns -1 for "New Watchlist 1", n becomes 2 and "New
        ' Watchlist 2" is tried. It stops at the first result other than -1.
        Do
            i = clsGlobals.cWLs.AddWL("New Watchlist " & n)
            n += 1
        Loop Until i <> -1
        SaveChanges()
        FillList()
        Return
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        NewWL()
        Return
    End Sub

    Private Sub EditWL()
        Dim wl As clsWatchListItem
        Dim s As String
        If ListWatch.SelectedItem Is Nothing Then Exit Sub
        wl = ListWatch.SelectedItem
        s = FCGlobals.modGetinput.GetInput("Enter the new watchlist title", wl.Title, -1, True)
        ' An unchanged title or empty input ends without saving.
        If s = wl.Title Or s = "" Then Exit Sub
        ' Renames only when WLByTitle finds no watchlist with the new title. The selected object
        ' is changed in place before the save.
        If clsGlobals.cWLs.WLByTitle(s) Is Nothing Then
            wl.Title = s
            SaveChanges()
            FillList()
        Else
            MsgBox("You already have a watchlist called " & s)
        End If
        Return
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        EditWL()
        Return
    End Sub

    Private Sub DeleteWL()
        Dim wl As clsWatchListItem
        Dim c As CompanyDB2.clsCompany

        If ListWatch.SelectedItems.Count > 0 Then
            If MsgBox("Delete selected watchlist(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' For each selected watchlist, its ID is first removed from every company in the
                ' shared company collection, and only then is the watchlist deleted.
                For Each wl In ListWatch.SelectedItems
                    For Each c In CompanyDB2.clsShared.cCo       ' Remove from any watchlists
                        c.RemoveFromWatchByID(wl.ID)
                    Next
                    clsGlobals.cWLs.DeleteWLByID(wl.ID)
                Next
                SaveChanges()
                FillList()
                ' Flagged because the loop above changed the companies' watch memberships.
                CompanyDB2.clsShared.cCo.Dirty = True
            End If
        End If
        Return
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        DeleteWL()
        Return
    End Sub

    ''' <summary>
    ''' Single save point: it persists the whole collection and marks the session as changed for
    ''' FormClosing.
    ''' </summary>
    Private Sub SaveChanges()
        clsGlobals.cWLs.SaveWatchlists()
        MadeChanges = True
        Return
    End Sub

End Class
