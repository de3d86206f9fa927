' Lets the user set up to ten Fibonacci retracement lines, each with a percentage, a colour and a
' dotted or solid style, plus a diagonal-lines checkbox. The Load handler gathers the designer
' controls into indexed arrays and tags the swatches and count buttons with their index. It then
' fills the rows from the shared FibPercent, FibDotted and TotalFibLines values and the saved
' colours. Picking a count shows that many rows, and clicking a swatch opens a colour dialog. OK
' validates the visible values, saves settings, writes the shared values and hides the form.
Option Strict Off
Option Explicit On
#Region "Imports"
Imports Spacejock
Imports SJVars
#End Region
Partial Public Class frmFibSetup
    Inherits System.Windows.Forms.Form
#Region "Constants"
    ''' <summary>
    ''' Upper limit for any line's percentage; the Load handler also substitutes it for "MAX" in
    ''' lblInfo's text.
    ''' </summary>
    Const MaxFibValue As Integer = 300
	
#End Region
#Region "Members"
    ''' <summary>
    ''' These control arrays are only filled in the Load handler; element i of each array belongs to
    ''' retracement row i.
    ''' </summary>
    Private txtFib() As System.Windows.Forms.TextBox
    Private lblFib() As System.Windows.Forms.Label
    Private picColour() As System.Windows.Forms.PictureBox
    Private optDotted() As System.Windows.Forms.RadioButton
    Private optSolid() As System.Windows.Forms.RadioButton
    Private optNumberFib() As System.Windows.Forms.RadioButton
    Private Frame4() As System.Windows.Forms.GroupBox
    #End Region
    #Region "Constructors"
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        If InitArrays() Then
        End If
    End Sub
    #End Region

    #Region "Control Event handlers"
    Private Sub cmdDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaults.Click
		On Error GoTo ErrHandler
		
        ' Numbers are assigned straight to Text, which relies on Option Strict Off converting them
        ' to strings.
        Me.txtFib(0).Text = 0
        Me.txtFib(1).Text = 23.6
        Me.txtFib(2).Text = 38.2
        Me.txtFib(3).Text = 50
        Me.txtFib(4).Text = 61.8
        Me.txtFib(5).Text = 100
		
        ' Clearing every count button before checking the first leaves exactly one checked; its
        ' CheckedChanged handler then shows six rows.
        For i As Integer = 0 To 4
            optNumberFib(i).Checked = False
        Next
        optNumberFib(0).Checked = True
        cDelay.DoEvents()
		
		Exit Sub
ErrHandler: 
        ' The error is logged and Resume Next carries on with the statement after the one that
        ' failed.
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
		Resume Next
		
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Hide()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim i As Integer
        Dim LineCount As Integer
        Dim Cancel As Boolean
		
		On Error GoTo ErrHandler
		
        ' The checked button's index plus six gives the line count, e.g. button 2 gives 8 lines.
        ' If none is checked, LineCount stays 0 and TotalFibLines becomes 0.
        For i = 0 To 4
            If optNumberFib(i).Checked Then
                LineCount = i + 6
                Exit For
            End If
        Next i
		
        ' All ten colours are saved before validation, so they are stored even when the values are
        ' then rejected.
        For i = 0 To 9
            clsShared.cSettings.sSet("Fib" & i & "Colour", Me.picColour(i).BackColor)
        Next

        ' Only the rows in use are checked. Val turns non-numeric text into 0, which passes, while
        ' "350" exceeds the limit and cancels.
        For i = 0 To LineCount - 1
            If Val(Me.txtFib(i).Text) < 0 Or Val(Me.txtFib(i).Text) > MaxFibValue Then
                Cancel = True
            End If
        Next i

        If Cancel Then
            MsgBox("No value can be less than zero or higher than " & MaxFibValue)
            Exit Sub
        End If

		' The shared values change only once validation has passed.
		TotalFibLines = LineCount
        For i = 0 To TotalFibLines - 1
            FibPercent(i) = Val(Me.txtFib(i).Text)
        Next i
		
        ' Colour and style are copied for all ten rows, whatever the line count.
        For i = 0 To 9
            FibColour(i) = Me.picColour(i).BackColor
        Next i
		
        For i = 0 To 9
            FibDotted(i) = Me.optDotted(i).Checked
        Next i

        ' The checkbox state is stored unchanged under the ShowFibDiags key.
        clsShared.cSettings.sSet("ShowFibDiags", Me.chkHideDiagonal.Checked)

		Me.Hide()
		
		Exit Sub

ErrHandler: 
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
		Resume Next
		
	End Sub
	
	Private Sub frmFibPercent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error GoTo ErrHandler
		
        Me.txtFib = New System.Windows.Forms.TextBox() {_txtFib_0, _txtFib_1, _txtFib_2, _txtFib_3, _txtFib_4, _txtFib_5, _txtFib_6, _txtFib_7, _txtFib_8, _txtFib_9}
        Me.lblFib = New System.Windows.Forms.Label() {_lblFib_0, _lblFib_1, _lblFib_2, _lblFib_3, _lblFib_4, _lblFib_5, _lblFib_6, _lblFib_7, _lblFib_8, _lblFib_9}
        Me.Frame4 = New System.Windows.Forms.GroupBox() {_Frame4_0, _Frame4_1, _Frame4_2, _Frame4_3, _Frame4_4, _Frame4_5, _Frame4_6, _Frame4_7, _Frame4_8, _Frame4_9}
        Me.picColour = New System.Windows.Forms.PictureBox() {_picColour_0, _picColour_1, _picColour_2, _picColour_3, _picColour_4, _picColour_5, _picColour_6, _picColour_7, _picColour_8, _picColour_9}
        Dim i As Integer
        i = 0
        ' The Tag holds the row index, so the shared click handler knows which swatch was clicked.
        For Each ctl As PictureBox In Me.picColour
            ctl.Tag = i
            i = i + 1
            AddHandler ctl.Click, AddressOf picColour_Click
        Next
        Me.optDotted = New System.Windows.Forms.RadioButton() {_optDotted_0, _optDotted_1, _optDotted_2, _optDotted_3, _optDotted_4, _optDotted_5, _optDotted_6, _optDotted_7, _optDotted_8, _optDotted_9}
        Me.optSolid = New System.Windows.Forms.RadioButton() {_optSolid_0, _optSolid_1, _optSolid_2, _optSolid_3, _optSolid_4, _optSolid_5, _optSolid_6, _optSolid_7, _optSolid_8, _optSolid_9}
        Me.optNumberFib = New System.Windows.Forms.RadioButton() {_optNumberFib_0, _optNumberFib_1, _optNumberFib_2, _optNumberFib_3, _optNumberFib_4}
        i = 0
        For Each ctl As RadioButton In optNumberFib
            ctl.Tag = i
            i = i + 1
            AddHandler ctl.CheckedChanged, AddressOf optNumberFib_CheckedChanged
        Next
        ' Every "MAX" in the label is replaced, without regard to case.
        Me.lblInfo.Text = Replace(Me.lblInfo.Text, "MAX", MaxFibValue, 1, -1, CompareMethod.Text)

		' Values and labels are filled first. Checking a count button then fires CheckedChanged,
		' which sets row visibility. TotalFibLines must be 6 to 10; otherwise the index fails and
		' the error is logged.
		FillValues()
		FillLabels()
		Me.optNumberFib(TotalFibLines - 6).Checked = True
		For i = 1 To 10
            ' Swatch colours come from saved settings, defaulting to DarkRedInk, not from
            ' FibColour.
            Me.picColour(i - 1).BackColor = clsShared.cSettings.sGet("Fib" & i - 1 & "Colour", Spacejock.cColours.DarkRedInk)
        Next i

        For i = 1 To 10
            ' Both buttons are set explicitly so each row shows the style held in FibDotted.
            Me.optDotted(i - 1).Checked = FibDotted(i - 1)
            Me.optSolid(i - 1).Checked = Not FibDotted(i - 1)
        Next i
		
        Me.chkHideDiagonal.Checked = clsShared.cSettings.sGet("ShowFibDiags", False)
		
		Exit Sub

ErrHandler: 
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

#End Region 
	
#Region "Private methods"
	Private Sub FillValues()
        On Error GoTo ErrHandler

        Dim i As Integer
        ' All ten values are shown, including those in rows that stay hidden.
        For i = 1 To 10
			Me.txtFib(i - 1).Text = FibPercent(i - 1)
        Next i

        Exit Sub

ErrHandler:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        Resume Next

	End Sub
	
	Private Sub FillLabels()
        On Error GoTo ErrHandler

        Dim i As Integer
        For i = 1 To 10
			Me.lblFib(i - 1).Text = "Retracement Line " & i
        Next i

        Exit Sub

ErrHandler:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        Resume Next

	End Sub

    Private Sub optNumberFib_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Unchecking a button also raises this event; only the newly checked button is acted on.
        ' Reading Checked on an Object relies on late binding.
        If eventSender.Checked Then
            Dim index As Integer = CType(CType(eventSender, System.Windows.Forms.RadioButton).Tag, Integer)
            On Error GoTo ErrHandler
            Dim i As Integer
            ' Rows 5 to 9 are hidden, then rows 0 to 5+index are shown. For example, index 0 shows
            ' six rows and index 4 shows all ten. Rows 0 to 4 are never hidden.
            For i = 5 To 9
                Me.lblFib(i).Visible = False
                Me.txtFib(i).Visible = False
                Me.Frame4(i).Visible = False
                Me.picColour(i).Visible = False
            Next i

            For i = 0 To 5 + index
                Me.lblFib(i).Visible = True
                Me.txtFib(i).Visible = True
                Me.Frame4(i).Visible = True
                Me.picColour(i).Visible = True
            Next i

            cDelay.DoEvents()
            Exit Sub

ErrHandler:
            clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
            Resume Next
        End If
    End Sub

    Private Sub picColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim CurrentColour As Color
        Dim index As Integer = CType(CType(eventSender, System.Windows.Forms.PictureBox).Tag, Integer)
        On Error GoTo ErrHandler
        ' The dialog starts from the saved colour, not the swatch's current colour, so an unsaved
        ' pick from this session is not its starting point.
        CurrentColour = clsShared.cSettings.sGet("Fib" & index & "Colour", Spacejock.cColours.DarkRedInk)
        Dim C As New frmColours
        C.SetColour(Spacejock.cColours.DarkRedInk, CurrentColour)

        If C.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only the swatch changes here; the colour is saved when OK is pressed.
            Me.picColour(index).BackColor = C.NewColour
        End If
        C.Dispose()

        Exit Sub
ErrHandler:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub


    Private Sub _optNumberFib_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optNumberFib_4.CheckedChanged

    End Sub
#End Region 
End Class
