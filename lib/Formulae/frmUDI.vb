Imports System.Drawing.Drawing2D
Imports FCGlobals

''' <summary>
''' Edits the user-defined indicators: formula, name and how each is drawn. OK saves them all to
''' the UDI file.
''' </summary>
Public Class frmUDI
    Inherits Form

    Private mvarChartID As String = ""
    Private WithEvents cboUDI As New ComboBox
    Private txtName As New TextBox
    Private txtText As New TextBox
    Private chkFixToScale As New CheckBox
    Private chkMatchZeroPoint As New CheckBox
    Private chkDrawHist As New CheckBox
    Private chkDrawZCHist As New CheckBox
    Private chkColourPosNeg As New CheckBox
    Private WithEvents cmdLineColour As New Button
    Private WithEvents cmdUpColour As New Button
    Private WithEvents cmdDownColour As New Button
    Private nudThickness As New NumericUpDown
    Private cboStyle As New ComboBox
    Private WithEvents cmdNew As New Button
    Private WithEvents cmdDelete As New Button
    Private WithEvents cmdOK As New Button
    Private cmdCancel As New Button
    ''' <summary>
    ''' The UDI whose values the boxes show; StoreBoxes writes back into it. It is set to Nothing
    ''' before a refill whenever the boxes must not be written into it again.
    ''' </summary>
    Private cUDI As clsUDI

    ''' <summary>
    ''' The chart the editor was opened from.
    ''' </summary>
    Public Property ChartID() As String
        Get
            Return mvarChartID
        End Get
        Set(ByVal Value As String)
            mvarChartID = Value
        End Set
    End Property

    Public Sub New()
        Text = "User Defined Indicators"
        ClientSize = New Size(480, 330)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        cboUDI.DropDownStyle = ComboBoxStyle.DropDownList
        cboUDI.SetBounds(8, 8, 280, 24)
        cmdNew.SetBounds(296, 7, 80, 26)
        cmdDelete.SetBounds(384, 7, 80, 26)
        cmdNew.Text = "&New"
        cmdDelete.Text = "&Delete"
        Controls.AddRange(New Control() {cboUDI, cmdNew, cmdDelete})
        AddLabelled("Name:", txtName, 42, 24)
        AddLabelled("Formula:", txtText, 72, 70)
        txtText.Multiline = True
        Dim y As Integer = 150
        ' Each pair holds a check box and its caption. They stack down the left from y 150, 24
        ' pixels apart (150, 174, 198, 222, 246).
        For Each c As Object() In New Object()() {New Object() {chkFixToScale, "Fix to price scale"}, New Object() {chkMatchZeroPoint, "Match zero point"}, _
            New Object() {chkDrawHist, "Draw as histogram"}, New Object() {chkDrawZCHist, "Zero-centred histogram"}, New Object() {chkColourPosNeg, "Colour positive/negative"}}
            Dim chk As CheckBox = c(0)
            chk.Text = c(1)
            chk.SetBounds(8, y, 200, 22)
            Controls.Add(chk)
            y += 24
        Next
        y = 150
        ' Each colour button shows its colour as BackColor, which StoreBoxes copies out. The
        ' buttons stack from y 150, 28 pixels apart (150, 178, 206), beside the thickness and
        ' style controls.
        For Each c As Object() In New Object()() {New Object() {cmdLineColour, "Line colour"}, New Object() {cmdUpColour, "Up colour"}, New Object() {cmdDownColour, "Down colour"}}
            Dim cmd As Button = c(0)
            cmd.Text = c(1)
            cmd.SetBounds(240, y, 110, 24)
            Controls.Add(cmd)
            y += 28
        Next
        nudThickness.SetBounds(360, 150, 50, 24)
        ' This 1 to 10 range is why the selection handler clamps a stored thickness before setting
        ' Value.
        nudThickness.Minimum = 1
        nudThickness.Maximum = 10
        cboStyle.DropDownStyle = ComboBoxStyle.DropDownList
        cboStyle.SetBounds(360, 178, 110, 24)
        ' The enum values themselves are the items, so SelectedItem can be assigned straight to
        ' and from a UDI's LineStyle.
        For Each s As DashStyle In New DashStyle() {DashStyle.Solid, DashStyle.Dash, DashStyle.Dot, DashStyle.DashDot, DashStyle.DashDotDot}
            cboStyle.Items.Add(s)
        Next
        cmdOK.SetBounds(296, 292, 80, 26)
        cmdCancel.SetBounds(384, 292, 80, 26)
        cmdOK.Text = "OK"
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        ' Enter runs OK's handler. cmdOK has no DialogResult of its own, so the form closes only
        ' when that handler sets one.
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        Controls.AddRange(New Control() {nudThickness, cboStyle, cmdOK, cmdCancel})
        FillCombo("")
    End Sub

    Private Sub AddLabelled(ByVal Caption As String, ByVal Box As TextBox, ByVal Top As Integer, ByVal Height As Integer)
        Dim lbl As New Label
        lbl.Text = Caption
        lbl.SetBounds(8, Top + 3, 70, 20)
        Box.SetBounds(80, Top, 384, Height)
        Controls.Add(lbl)
        Controls.Add(Box)
    End Sub

    ''' <summary>
    ''' Refills the list with every UDI's ID and selects SelectID when it is found, otherwise the
    ''' first item; an empty database leaves nothing selected. Each selection change runs the
    ''' selection handler, which first stores the boxes into cUDI.
    ''' </summary>
    Private Sub FillCombo(ByVal SelectID As String)
        cboUDI.Items.Clear()
        For Each u As clsUDI In clsShared.UDIDB
            cboUDI.Items.Add(u.ID)
            If u.ID = SelectID Then cboUDI.SelectedIndex = cboUDI.Items.Count - 1
        Next
        If cboUDI.SelectedIndex < 0 And cboUDI.Items.Count > 0 Then cboUDI.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keeps the boxes' values in the UDI being edited.
    ''' </summary>
    Private Sub StoreBoxes()
        ' There is nothing to store into before the first selection, or right after New or Delete
        ' has cleared cUDI.
        If cUDI Is Nothing Then Exit Sub
        cUDI.Name = txtName.Text
        cUDI.Text = txtText.Text
        cUDI.FixToScale = chkFixToScale.Checked
        cUDI.MatchZeroPoint = chkMatchZeroPoint.Checked
        cUDI.DrawHist = chkDrawHist.Checked
        cUDI.DrawZCHist = chkDrawZCHist.Checked
        cUDI.ColourPosNeg = chkColourPosNeg.Checked
        cUDI.LineColour = cmdLineColour.BackColor
        cUDI.UpColour = cmdUpColour.BackColor
        cUDI.DownColour = cmdDownColour.BackColor
        cUDI.LineThickness = nudThickness.Value
        ' When no style is selected, the UDI keeps the style it had.
        If cboStyle.SelectedIndex >= 0 Then cUDI.LineStyle = cboStyle.SelectedItem
    End Sub

    Private Sub cboUDI_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboUDI.SelectedIndexChanged
        ' The boxes are stored into the outgoing UDI before cUDI moves on. Switching between UDIs
        ' therefore keeps edits in memory until OK saves them to the file.
        StoreBoxes()
        cUDI = clsShared.UDIDB.UDI(cboUDI.SelectedItem)
        If cUDI Is Nothing Then Exit Sub
        txtName.Text = cUDI.Name
        txtText.Text = cUDI.Text
        chkFixToScale.Checked = cUDI.FixToScale
        chkMatchZeroPoint.Checked = cUDI.MatchZeroPoint
        chkDrawHist.Checked = cUDI.DrawHist
        chkDrawZCHist.Checked = cUDI.DrawZCHist
        chkColourPosNeg.Checked = cUDI.ColourPosNeg
        cmdLineColour.BackColor = cUDI.LineColour
        cmdUpColour.BackColor = cUDI.UpColour
        cmdDownColour.BackColor = cUDI.DownColour
        ' Setting Value outside Minimum to Maximum throws, so the stored thickness is clamped
        ' first: 0 shows as 1 and 15 as 10. StoreBoxes later writes the clamped value back.
        nudThickness.Value = Math.Max(1, Math.Min(10, cUDI.LineThickness))
        cboStyle.SelectedItem = cUDI.LineStyle
    End Sub

    ''' <summary>
    ''' One handler serves all three colour buttons. sender is read late-bound as the clicked
    ''' button, whose BackColor holds the colour; cancelling the dialog keeps the old colour.
    ''' </summary>
    Private Sub cmdColour_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLineColour.Click, cmdUpColour.Click, cmdDownColour.Click
        Using dlg As New ColorDialog
            dlg.Color = sender.BackColor
            If dlg.ShowDialog(Me) = DialogResult.OK Then sender.BackColor = dlg.Color
        End Using
    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNew.Click
        StoreBoxes()
        Dim u As New clsUDI
        clsShared.UDIDB.AddUDI(u)
        ' The name defaults to the ID, which is read after AddUDI has taken the new UDI.
        u.Name = u.ID
        ' StoreBoxes has already run. Clearing cUDI stops the selection changes made by FillCombo
        ' from writing the old boxes into any UDI again, and the new UDI's values are then loaded
        ' into the boxes.
        cUDI = Nothing
        FillCombo(u.ID)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        If cUDI Is Nothing Then Exit Sub
        ' cUDI is cleared so that the refill's selection change does not store the boxes into the
        ' UDI just deleted. The first remaining UDI is then shown.
        clsShared.UDIDB.Delete(cUDI.ID)
        cUDI = Nothing
        FillCombo("")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Try
            ' The boxes are stored first so the UDI on screen is saved with its latest edits.
            ' DialogResult is set only after Save returns, so a failed save is logged and the form
            ' stays open.
            StoreBoxes()
            clsShared.UDIDB.Save(FCVar.UDI_DB_FILE)
            DialogResult = DialogResult.OK
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
