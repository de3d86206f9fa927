' Edits ten index titles and their codes. On load, the form gathers its numbered text boxes and
' labels into arrays, numbers the labels 1 to 10, and fills the boxes from clsGlobals after
' modSubs.LoadIndexTitles runs. Saving writes each pair to cSettings and clsGlobals, then hides
' the form with OK; Exit hides it with Cancel. Slot i in clsGlobals maps to array element i - 1.
Option Strict Off
Option Explicit On
Imports SJVars.clsShared
Imports Spacejock.cDelay
Partial Public Class frmSetupIndexTitles
  Private Label1() As Label
  Private txtCode() As TextBox
  Private txtIndex() As TextBox

  <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub
#Region "Form Events"
  Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Hide()
    DoEvents()
  End Sub
  Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    cHelp.ShowHelp("Indexes")
  End Sub
  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
    SaveIndexTitles()
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Hide()
    DoEvents()
  End Sub

  Private Sub frmIndexTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error GoTo L0
    Dim x As Integer

    ' These arrays must exist before LoadTitles runs, because it indexes into them.
    txtCode = New TextBox() {_txtCode_0, _txtCode_1, _txtCode_2, _txtCode_3, _txtCode_4, _txtCode_5, _txtCode_6, _txtCode_7, _txtCode_8, _txtCode_9}

    txtIndex = New TextBox() {_txtIndex_0, _txtIndex_1, _txtIndex_2, _txtIndex_3, _txtIndex_4, _txtIndex_5, _txtIndex_6, _txtIndex_7, _txtIndex_8, _txtIndex_9}

    Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, _Label1_9}
    For x = 1 To 10
      Label1(x - 1).Text = CStr(x)
    Next x
    LoadTitles()
    Exit Sub
L0:
    ' Each error is logged, and execution resumes at the next statement, so the rest of the work
    ' still runs.
    cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
#End Region
  Private Sub LoadTitles()
    On Error GoTo L0
    Dim i As Integer

    modSubs.LoadIndexTitles()

    For i = 1 To 10
      Me.txtIndex(i - 1).Text = clsGlobals.IndexTitle(i)
      Me.txtCode(i - 1).Text = clsGlobals.IndexCode(i)
    Next i
    Exit Sub
L0:
    cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  Private Sub SaveIndexTitles()
    On Error GoTo L0
    Dim i As Integer
    For i = 1 To 10
      ' A blank or whitespace-only title gets a default, so an empty slot 3 is saved as "Index 3".
      If Trim(Me.txtIndex(i - 1).Text) = "" Then Me.txtIndex(i - 1).Text = "Index " & i
      ' Any code the user typed is replaced, so slot 3 always saves "IDX3".
      Me.txtCode(i - 1).Text = "IDX" & i
      ' The setting names carry the slot number, for example "IndexTitle3" and "IndexCode3".
      cSettings.sSet("IndexTitle" & i, Me.txtIndex(i - 1).Text)
      cSettings.sSet("IndexCode" & i, Me.txtCode(i - 1).Text)

      clsGlobals.IndexCode(i) = Me.txtCode(i - 1).Text
      clsGlobals.IndexTitle(i) = Me.txtIndex(i - 1).Text
    Next i
    Exit Sub
L0:
    cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
End Class
