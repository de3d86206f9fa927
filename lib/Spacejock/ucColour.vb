''' <summary>
''' Picks a colour: a row of swatches, a "More..." button for any colour, and a "Default" button.
''' The chosen colour is shown in the preview and raised as ChangedColour.
''' </summary>
Public Class ucColour
    Inherits UserControl

    Public Event ChangedColour(ByVal NewColour As Color)
    Public Event SetToDefaults()

    ''' <summary>
    ''' The preview panel's BackColor is the control's only record of the current colour, and
    ''' CurrentColour reads it straight back from there.
    ''' </summary>
    Private ReadOnly picPreview As New Panel With {.BorderStyle = BorderStyle.FixedSingle, .Location = New Point(250, 4), .Size = New Size(72, 60)}
    Private ReadOnly cmdMore As New Button With {.Text = "More...", .Location = New Point(4, 76), .Size = New Size(80, 24)}
    Private ReadOnly cmdDefault As New Button With {.Text = "Default", .Location = New Point(90, 76), .Size = New Size(80, 24)}
    ''' <summary>
    ''' This is set only by SetForeground. Until that is called it holds Color.Empty, the
    ''' structure's default, and the Default button paints the preview with that.
    ''' </summary>
    Private mvarDefault As Color

    Public Sub New()
        Dim swatches() As Color = {Color.Black, Color.White, Color.Red, Color.DarkRed, Color.Green, Color.DarkGreen, Color.Blue, Color.Navy,
                                   Color.Yellow, Color.Orange, Color.Purple, Color.Magenta, Color.Cyan, Color.Teal, Color.Gray, Color.Silver}
        For i As Integer = 0 To swatches.Length - 1
            ' The swatches sit eight to a row on a 30-pixel pitch, with a 4-pixel gap between the
            ' 26-pixel squares. For example, i = 10 (Orange) gives column 10 Mod 8 = 2 and row 10
            ' \ 8 = 1, so it sits at (64, 34). The two rows end at x = 240, left of the preview at
            ' 250.
            Dim swatch As New Panel With {.BackColor = swatches(i), .BorderStyle = BorderStyle.FixedSingle,
                                          .Location = New Point(4 + (i Mod 8) * 30, 4 + (i \ 8) * 30), .Size = New Size(26, 26)}
            ' The handler reads the colour from the clicked panel itself, so it doesn't need to
            ' capture the loop variable i.
            AddHandler swatch.Click, Sub(sender, e) Choose(CType(sender, Panel).BackColor)
            Controls.Add(swatch)
        Next
        AddHandler cmdMore.Click, AddressOf cmdMore_Click
        AddHandler cmdDefault.Click, AddressOf cmdDefault_Click
        Controls.AddRange(New Control() {picPreview, cmdMore, cmdDefault})
        Size = New Size(328, 106)
    End Sub

    ''' <summary>
    ''' Shows CurrentColour, and keeps DefaultColour for the Default button.
    ''' </summary>
    Public Sub SetForeground(ByVal DefaultColour As Color, ByVal CurrentColour As Color)
        ' Setting the colours here raises neither event, so a caller can load saved values without
        ' its own ChangedColour handler firing.
        mvarDefault = DefaultColour
        picPreview.BackColor = CurrentColour
    End Sub

    Public ReadOnly Property CurrentColour() As Color
        Get
            Return picPreview.BackColor
        End Get
    End Property

    ''' <summary>
    ''' Both the swatches and the More dialog come through here, so the preview and ChangedColour
    ''' always agree.
    ''' </summary>
    Private Sub Choose(ByVal NewColour As Color)
        picPreview.BackColor = NewColour
        RaiseEvent ChangedColour(NewColour)
    End Sub

    Private Sub cmdMore_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New ColorDialog With {.Color = picPreview.BackColor, .FullOpen = True}
            ' The dialog opens on the current colour. Cancelling it leaves the preview unchanged
            ' and raises nothing.
            If dlg.ShowDialog(Me) = DialogResult.OK Then Choose(dlg.Color)
        End Using
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Only SetToDefaults is raised here, not ChangedColour, so a listener that tracks the
        ' colour has to handle both events.
        picPreview.BackColor = mvarDefault
        RaiseEvent SetToDefaults()
    End Sub
End Class
