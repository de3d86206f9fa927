''' <summary>
''' The program's about box: its name, version and web site, with a button for donations.
''' </summary>
Public Class frmAbout
    Inherits Form
    Private cLog As clsLog
    Private WithEvents cmdDonate As New Button With {.Text = "Donate", .AutoSize = True}
    Private WithEvents cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
        Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        Text = "About " & asm.GetName.Name
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(320, 120)
        Controls.Add(New Label With {.Text = asm.GetName.Name & " v" & App.Version, .AutoSize = True, .Location = New Point(15, 15)})
        cmdDonate.Location = New Point(15, 80)
        cmdOK.Location = New Point(230, 80)
        Controls.Add(cmdDonate)
        Controls.Add(cmdOK)
        AcceptButton = cmdOK
    End Sub

    ''' <summary>
    ''' Hides the donation button, for editions that are paid for.
    ''' </summary>
    Public Sub HideDonate()
        cmdDonate.Visible = False
    End Sub

    Private Sub cmdDonate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDonate.Click
        Dim cWWW As New clsWww(cLog)
        cWWW.VisitLorbetoCom("Donate.html")
    End Sub
End Class
