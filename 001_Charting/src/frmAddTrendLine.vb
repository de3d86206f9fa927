' Lets the user set the two endpoints (a date and a price each) and a colour for a trend line. The
' caller fills Date1, Date2, Price1, Price2, PriceData and SelectedColour, and Load copies them
' into two date labels and two price boxes. Load also wires click handlers onto twelve colour
' swatches and the two date labels. Buttons fill either price box from the open, high, low or
' close of the bar found for that box's date. OK parses the labels and boxes back into the public
' fields, sets Saved and hides with DialogResult OK, while Exit hides with Cancel, so the caller
' reads the fields from the hidden form.
Imports Parser
Imports SJVars
Imports Spacejock.cDelay

Partial Friend Class frmAddTrendLine
	Inherits System.Windows.Forms.Form
	
	Public Date1 As Date
	Public Date2 As Date
	Public Price1 As Decimal
	Public Price2 As Decimal
	''' <summary>
	''' Must be set before any price button is used, or the lookup throws and the empty Catch leaves
	''' the price box unchanged.
	''' </summary>
	Public PriceData As clsPriceData
	Public SelectedColour As Color
    ''' <summary>
    ''' Only OK sets this to True; Exit leaves it as it was.
    ''' </summary>
    Public Saved As Boolean
	
	Private picColour() As PictureBox
	Private lblDate() As Label
	
	Private Sub cmdCloseOnDate1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCloseOnDate_0.Click
        Try
            ' The index comes from PriceData's date seek on the label text. Any failure, including
            ' label text that is not a date, is swallowed, and the box keeps its old value.
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Close(inx))
        Catch Exc As Exception

        End Try
	End Sub

    Private Sub cmdCloseOnDate2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCloseOnDate_1.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Close(inx))
        Catch Exc As Exception

        End Try
    End Sub

	Private Sub cmdCopy_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCopy.Click
		' Makes both endpoint prices equal, so the line is flat between the two dates.
		txtPrice_1.Text = txtPrice_0.Text
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdExit.Click
		' Hiding rather than closing keeps the form and its public fields alive for the caller to
		' read afterwards.
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
		DoEvents()
	End Sub
	
	Private Sub cmdHighOnDate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdHighOnDate_0.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.High(inx))
        Catch Exc As Exception

        End Try
	End Sub

    Private Sub cmdHighOnDate2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdHighOnDate_1.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.High(inx))
        Catch Exc As Exception

        End Try
    End Sub

	Private Sub cmdLowOnDate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdLowOnDate_0.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Low(inx))
        Catch Exc As Exception

        End Try
    End Sub

    Private Sub cmdLowOnDate2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdLowOnDate_1.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Low(inx))
        Catch Exc As Exception

        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        ' If either DateValue fails, the handler logs the error and the form stays open with Saved
        ' and DialogResult untouched. Any field assigned before the failing line keeps its new
        ' value.
        On Error GoTo Err_cmdOK_Click
        Date1 = DateValue(lblDate_0.Text)
        Date2 = DateValue(lblDate_1.Text)
        ' The text is read in the current culture first; if that fails, Val reads only a leading
        ' number and takes only a period as the decimal point, so "12.5x" gives 12.5 and blank
        ' text gives 0 rather than an error.
        If Not Decimal.TryParse(txtPrice_0.Text, Price1) Then Price1 = CDec(Val(txtPrice_0.Text))
        If Not Decimal.TryParse(txtPrice_1.Text, Price2) Then Price2 = CDec(Val(txtPrice_1.Text))
        Saved = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        DoEvents()

        Exit Sub

Err_cmdOK_Click:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Exit Sub
    End Sub

    Private Sub cmdOpenOnDate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOpenOnDate_0.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Open(inx))
        Catch Exc As Exception

        End Try
    End Sub

    Private Sub cmdOpenOnDate2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOpenOnDate_1.Click
        Try
            Dim inx As Integer = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Open(inx))
        Catch Exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Attached in Load to every swatch. The chosen colour is simply the swatch's BackColor, so the
    ''' palette is whatever colours the swatches were given.
    ''' </summary>
    Private Sub picColour_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim pict As PictureBox = CType(eventSender, PictureBox)
        Try
            SelectedColour = pict.BackColor
            ShowSelectedColour()
        Catch exc As Exception

        End Try
    End Sub

	
	Private Sub frmAddTrendLine_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim pBox As PictureBox
        Dim lbl As Label
        Try
            ' The Tag set below numbers each swatch from 0 to 11, but the click handler reads only
            ' BackColor.
            picColour = New PictureBox() {Me._picColour_0, Me._picColour_1, Me._picColour_2, Me._picColour_3, Me._picColour_4, Me._picColour_5, Me._picColour_6, Me._picColour_7, Me._picColour_8, Me._picColour_9, Me._picColour_10, Me._picColour_11}

            Dim i As Integer = 0
            For Each pBox In picColour
                pBox.Tag = i
                AddHandler pBox.Click, AddressOf picColour_Click
                i = i + 1
            Next

            i = 0
            lblDate = New Label() {Me.lblDate_0, Me.lblDate_1}
            For Each lbl In lblDate
                lbl.Tag = i
                AddHandler lbl.Click, AddressOf lblDate_Click
                i = i + 1
            Next

            ' From here on the label text is the only record of each date. OK and lblDate_Click
            ' parse it back with DateValue, so this format must round-trip.
            lblDate(0).Text = clsShared.cDateSubs.ShortFormatDate(Date1)
            lblDate(1).Text = clsShared.cDateSubs.ShortFormatDate(Date2)
            txtPrice_0.Text = CStr(Price1)
            txtPrice_1.Text = CStr(Price2)
            ShowSelectedColour()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowSelectedColour()
        On Error GoTo Err_ShowSelectedColour
        Dim Inx As Integer
        For Inx = 0 To picColour.Length - 1
            ' Only a swatch whose BackColor equals SelectedColour gets a border. If none matches,
            ' every swatch is borderless.
            If SelectedColour = picColour(Inx).BackColor Then
                picColour(Inx).BorderStyle = BorderStyle.FixedSingle
            Else
                picColour(Inx).BorderStyle = BorderStyle.None
            End If
        Next

        Exit Sub

Err_ShowSelectedColour:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        ' After logging, the loop carries on with the next statement, so one failing swatch does
        ' not stop the others.
        Resume Next
    End Sub

    Private Sub lblDate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Try
            Dim lbl As Label = CType(eventSender, System.Windows.Forms.Label)
            Dim iTag As Integer = CInt(lbl.Tag)
            Dim workDate As Date = DateValue(lbl.Text)
            workDate = clsShared.cGetDate.GetDate("Choose date", workDate)
            ' A picked date whose OLE Automation value rounds to zero leaves the label unchanged.
            If CLng(workDate.ToOADate) <> 0 Then
                ' Keeps the first date no later than the last. For example, with the last date on
                ' 10 March, picking 12 March for the first date shows the message, and the label
                ' stays as it was.
                If iTag = 0 And workDate > DateValue(lblDate(1).Text) Then
                    MsgBox("First date must be less than or equal to last date")
                ElseIf iTag = 1 And workDate < DateValue(lblDate(0).Text) Then
                    MsgBox("Last date must be greater than or equal to first date")
                Else
                    lbl.Text = clsShared.cDateSubs.ShortFormatDate(workDate)
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub txtPrice_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
		CType(eventSender,TextBox).SelectAll()
	End Sub
End Class
