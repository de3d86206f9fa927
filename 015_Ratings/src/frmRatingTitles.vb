' Lets the user edit the four rating titles in a modal window. On load, the four labels and text
' boxes are gathered into arrays, and each box gets a handler that selects its text on entry. The
' boxes are then filled from the shared RatingTitle array after it is reloaded from settings. Save
' writes each box back to RatingTitle and to settings, then hides the window; Exit only hides it,
' so any edits are dropped.
Imports SJVars

Public Class frmRatingTitles

    ''' <summary>
    ''' Index 0 to 3 in both arrays matches RatingTitle and the settings keys RatingTitle1 to
    ''' RatingTitle4.
    ''' </summary>
    Dim lblRatings() As Label
    Dim txtRatings() As TextBox

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        ' Hiding ends ShowDialog in RenameRatings without saving, so RatingTitle keeps the values
        ' loaded when the window opened.
        Me.Hide()

    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        clsShared.cHelp.ShowHelp()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        SaveRatingTitles()

        Me.Hide()

    End Sub

    Private Sub frmRatingTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            ' Later steps index these arrays, so if building them fails, the following blocks
            ' throw and the errors are only logged.
            lblRatings = New Label() {lblRating0, lblRating1, lblRating2, lblRating3}
            txtRatings = New TextBox() {txtRating0, txtRating1, txtRating2, txtRating3}
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try

            For Each ctl As TextBox In txtRatings
                AddHandler ctl.Enter, AddressOf txtRatings_Enter
            Next

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try

            lblRatings(0).Text = "(1)"
            lblRatings(1).Text = "(2)"
            lblRatings(2).Text = "Ex-(1)"
            lblRatings(3).Text = "Ex-(2)"

            LoadTitles()

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub LoadTitles()

        Try

            LoadRatingTitles()

            For i As Integer = 0 To 3
                txtRatings(i).Text = RatingTitle(i)
            Next

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub SaveRatingTitles()

        Try

            For i As Integer = 0 To 3
                ' A blank or space-only entry is reset to that index's default before it is
                ' stored, so this method never saves an empty title; for example, a box left as "
                ' " at index 2 saves ex-(1) under RatingTitle3.
                If Trim(txtRatings(i).Text) = "" Then
                    Select Case i
                        Case 0 : txtRatings(i).Text = "(1)"
                        Case 1 : txtRatings(i).Text = "(2)"
                        Case 2 : txtRatings(i).Text = "ex-(1)"
                        Case 3 : txtRatings(i).Text = "ex-(2)"
                    End Select
                End If
                RatingTitle(i) = txtRatings(i).Text
                clsShared.cSettings.sSet("RatingTitle" & (i + 1), RatingTitle(i))
            Next

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub txtRatings_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try
            Dim TextBox As TextBox = CType(eventSender, System.Windows.Forms.TextBox)

            TextBox.SelectAll()

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

End Class
