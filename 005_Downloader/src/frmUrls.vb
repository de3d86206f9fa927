' A dialog for editing five URLs, each with a checkbox that says whether it is used. Load pairs
' the text boxes with the checkboxes by index and fills them from settings. OK writes them back
' under the same keys and hides the form, while Cancel hides it without saving.
Imports Spacejock
Public Class frmUrls
    ''' <summary>
    ''' Set to True only by the OK handler.
    ''' </summary>
    Public ClickedOK As Boolean
    Public txtFundURL() As TextBox
    Public chkDoThisOne() As CheckBox

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ClickedOK = True
        Try
            ' Index i maps to key suffix i+1, so index 0 uses "ManualFundURL1" and
            ' "ManualFundURL1Checked". The arrays are built in Load, so Load must run first.
            For i = 0 To txtFundURL.Length - 1
                SJVars.clsShared.cSettings.sSet("ManualFundURL" & i + 1, txtFundURL(i).Text)
                SJVars.clsShared.cSettings.sSet("ManualFundURL" & i + 1 & "Checked", chkDoThisOne(i).Checked)
            Next
        Catch ex As Exception
            ' After an error, the remaining entries are not saved, but the dialog still closes
            ' with OK.
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub frmUrls_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The order of controls in these arrays sets the settings key numbering.
            txtFundURL = New TextBox() {_txtFundURL_0, _txtFundURL_1, _txtFundURL_2, _txtFundURL_3, _txtFundURL_4}
            chkDoThisOne = New CheckBox() {_chkDoThisOne_0, _chkDoThisOne_1, _chkDoThisOne_2, _chkDoThisOne_3, _chkDoThisOne_4}

            txtFundURL(0).Text = SJVars.clsShared.cSettings.sGet("ManualFundURL1", "http://www.australian-economy.com/stocktable1.csv")
            txtFundURL(1).Text = SJVars.clsShared.cSettings.sGet("ManualFundURL2", "http://www.asx.com.au/asx/research/ASXListedCompanies.csv")
            ' Only the first two slots have built-in defaults; slots three to five default to
            ' empty.
            For i = 2 To txtFundURL.Length - 1
                txtFundURL(i).Text = SJVars.clsShared.cSettings.sGet("ManualFundURL" & i + 1, "")
            Next
            For i = 0 To txtFundURL.Length - 1
                ' An empty URL is always unchecked, whatever flag is stored. A non-empty one
                ' defaults to checked.
                If txtFundURL(i).Text = "" Then
                    chkDoThisOne(i).Checked = False
                Else
                    chkDoThisOne(i).Checked = SJVars.clsShared.cSettings.sGet("ManualFundURL" & i + 1 & "Checked", True)
                End If
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

End Class
