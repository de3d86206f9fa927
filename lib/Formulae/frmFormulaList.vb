Imports FCGlobals

''' <summary>
''' Lists the scan formulas and adds, edits and deletes them. Each change is saved to the formula
''' file and raises FormulaSaved.
''' </summary>
Public Class frmFormulaList
    Inherits Form

    ''' <summary>
    ''' Raised after a save or delete has been written to the formula file and the list refilled, so
    ''' anything holding the form can reload its formulas.
    ''' </summary>
    Public Event FormulaSaved()

    Private WithEvents lvFormulae As New ListView
    Private txtName As New TextBox
    Private txtDesc As New TextBox
    Private txtText As New TextBox
    Private WithEvents cmdNew As New Button
    Private WithEvents cmdSave As New Button
    Private WithEvents cmdDelete As New Button
    Private WithEvents cmdClose As New Button
    ''' <summary>
    ''' Shown only when the list is opened to pick a formula: closes it with OK and the formula
    ''' selected (a double-click on a row does the same).
    ''' </summary>
    Public WithEvents cmdChoose As New Button
    ''' <summary>
    ''' ID of the formula shown in the boxes. It is empty while a new formula is being typed, which
    ''' makes Save add a formula instead of updating one, makes Delete do nothing and makes
    ''' ChosenFormula return Nothing.
    ''' </summary>
    Private mvarEditID As String = ""

    Public Sub New()
        Text = "Formula Library"
        ClientSize = New Size(560, 420)
        StartPosition = FormStartPosition.CenterParent
        lvFormulae.SetBounds(8, 8, 544, 180)
        lvFormulae.View = View.Details
        lvFormulae.FullRowSelect = True
        lvFormulae.HideSelection = False
        lvFormulae.MultiSelect = False
        lvFormulae.Columns.Add("ID", 50)
        lvFormulae.Columns.Add("Name", 160)
        lvFormulae.Columns.Add("Description", 310)
        AddLabelled("Name:", txtName, 196, 24)
        AddLabelled("Description:", txtDesc, 226, 24)
        AddLabelled("Formula:", txtText, 256, 120)
        txtText.Multiline = True
        txtText.ScrollBars = ScrollBars.Vertical
        Dim x As Integer = 8
        ' The five buttons sit in one row, 88 pixels apart (x = 8, 96, 184, 272, 360). cmdChoose
        ' takes the last slot even while it is hidden.
        For Each b As Button In New Button() {cmdNew, cmdSave, cmdDelete, cmdClose, cmdChoose}
            b.SetBounds(x, 386, 80, 26)
            Controls.Add(b)
            x += 88
        Next
        cmdNew.Text = "&New"
        cmdSave.Text = "&Save"
        cmdDelete.Text = "&Delete"
        cmdClose.Text = "&Close"
        cmdChoose.Text = "C&hoose"
        ' Because DialogResult is set, a click on Choose closes a form opened with ShowDialog and
        ' returns OK without a handler. Close does the same with Cancel, and Escape reaches it
        ' through CancelButton.
        cmdChoose.DialogResult = DialogResult.OK
        cmdChoose.Visible = False
        cmdClose.DialogResult = DialogResult.Cancel
        CancelButton = cmdClose
        Controls.Add(lvFormulae)
        FillList()
    End Sub

    Private Sub AddLabelled(ByVal Caption As String, ByVal Box As TextBox, ByVal Top As Integer, ByVal Height As Integer)
        Dim lbl As New Label
        lbl.Text = Caption
        lbl.SetBounds(8, Top + 3, 80, 20)
        Box.SetBounds(92, Top, 460, Height)
        Controls.Add(lbl)
        Controls.Add(Box)
    End Sub

    ''' <summary>
    ''' Rebuilds the rows from the shared formula database. The ID goes in the first column because
    ''' the selection handler looks formulas up by the item's Text.
    ''' </summary>
    Private Sub FillList()
        lvFormulae.Items.Clear()
        For Each f As clsFormula In clsShared.FormulaDB
            lvFormulae.Items.Add(New ListViewItem(New String() {f.ID, f.Name, f.Desc}))
        Next
    End Sub

    Private Sub lvFormulae_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvFormulae.SelectedIndexChanged
        ' Clearing the selection, by New or by the refill in FillList, also raises this event.
        ' Returning here leaves the boxes and mvarEditID as they were.
        If lvFormulae.SelectedItems.Count = 0 Then Exit Sub
        Dim f As clsFormula = clsShared.FormulaDB.Formula(lvFormulae.SelectedItems(0).Text)
        If f Is Nothing Then Exit Sub
        mvarEditID = f.ID
        txtName.Text = f.Name
        txtDesc.Text = f.Desc
        txtText.Text = f.Text
    End Sub

    Private Sub lvFormulae_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvFormulae.DoubleClick
        ' Acts only when the form was opened to pick a formula; otherwise a double-click just
        ' selects the row.
        If cmdChoose.Visible Then cmdChoose.PerformClick()
    End Sub

    ''' <summary>
    ''' The formula selected in the list, or Nothing.
    ''' </summary>
    Public ReadOnly Property ChosenFormula() As clsFormula
        Get
            ' Reads the database, not the boxes, so edits that have not been saved are not part of
            ' the result.
            If mvarEditID = "" Then Return Nothing
            Return clsShared.FormulaDB.Formula(mvarEditID)
        End Get
    End Property

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNew.Click
        mvarEditID = ""
        txtName.Text = ""
        txtDesc.Text = ""
        txtText.Text = ""
        ' Clearing the selection raises SelectedIndexChanged, which exits at once because nothing
        ' is selected, so the emptied boxes stay empty.
        lvFormulae.SelectedItems.Clear()
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Stores the boxes as the formula being edited, or as a new one when none is.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            Dim f As clsFormula = Nothing
            ' When the ID is empty or the lookup returns Nothing, the boxes are stored as a new
            ' formula.
            If mvarEditID <> "" Then f = clsShared.FormulaDB.Formula(mvarEditID)
            If f Is Nothing Then f = New clsFormula
            f.Name = txtName.Text
            f.Desc = txtDesc.Text
            f.Text = txtText.Text
            clsShared.FormulaDB.AddFormula(f)
            ' The ID is read after AddFormula and kept, so the next Save looks up and updates this
            ' same formula instead of adding another.
            mvarEditID = f.ID
            SaveAndNotify()
        Catch ex As Exception
            ' The error is only logged, with no message to the user. Any step after the failing
            ' one, such as writing the file or raising FormulaSaved, does not run.
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Try
            If mvarEditID = "" Then Exit Sub
            clsShared.FormulaDB.Delete(mvarEditID)
            ' Runs New's handler to empty the boxes and clear mvarEditID before the list is
            ' refilled, so no box still shows the deleted formula.
            cmdNew_Click(sender, e)
            SaveAndNotify()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub SaveAndNotify()
        ' The order matters: the file is written first, the list is then rebuilt from the
        ' database, and listeners are told last, once both are current.
        clsShared.FormulaDB.Save(FCVar.FORMULA_DB_FILE)
        FillList()
        RaiseEvent FormulaSaved()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
