''' <summary>
''' Turns a form's controls on and off while it works.
''' </summary>
Public Class clsControls
    Public Sub EnableControls(ByVal Frm As Control)
        SetEnabled(Frm, True)
    End Sub

    Public Sub DisableControls(ByVal Frm As Control)
        SetEnabled(Frm, False)
    End Sub

    ''' <summary>
    ''' Buttons, option and check boxes, text boxes, lists and date pickers, in the frames too.
    ''' </summary>
    Private Sub SetEnabled(ByVal Parent As Control, ByVal Enabled As Boolean)
        For Each c As Control In Parent.Controls
            If TypeOf c Is ButtonBase OrElse TypeOf c Is TextBoxBase OrElse TypeOf c Is ListControl OrElse TypeOf c Is DateTimePicker Then
                c.Enabled = Enabled
            ElseIf c.HasChildren Then
                SetEnabled(c, Enabled)
            End If
        Next
    End Sub
End Class
