Imports Spacejock
Imports SJVars
Public Class frmColours

    Private mvarCurrentColour As Color

    Dim mvarDefaultColour As Color

    Private mvarNewLineStyle As Integer
    Private mvarNewThickness As Integer
    Private optThickness() As RadioButton
    Private Enum eScrollbars
        Red = 0
        Green = 1
        Blue = 2
        Alpha = 3
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Order matters: the thickness handler adds 1 to a button's position here, so index 0
        ' means thickness 1.
        Me.optThickness = New RadioButton() {optThickness1, optThickness2, optThickness3}
        ' A failure is only logged, so the form is still built and usable.
        If Not modSubs.InitArrays() Then
            clsShared.cLog.AddAction("Could not initialise arrays in frmColours", "", "")
        End If
    End Sub

    Public Sub SetColourAndStyle(ByRef cColour As clsColour)
        Try
            'the following code allows the shape style to be
            'passed to the form instance, and allow for restoration
            'of the default attributes
            mvarDefaultColour = cColour.DefaultColour
            mvarCurrentColour = cColour.Colour
            'This next property is the active var re changes
            mvarNewLineStyle = cColour.LineStyle
            mvarNewThickness = cColour.Thickness
            ' Line style is shown before thickness because checking a thickness above 1 forces
            ' Plain, which overwrites mvarNewLineStyle.
            DisplayLineStyle()
            DisplayThickness()
            UpdateUCColour()
            ' The frames are shown or hidden on every call, so a reused instance follows the
            ' current request.
            If cColour.HideLineChanges Then
                'Text Colours
                Me.FrameLineStyle.Visible = False
                Me.frameThick.Visible = False
            Else
                Me.FrameLineStyle.Visible = True
                Me.frameThick.Visible = True
            End If

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    ''' <summary>
    ''' Always hides the line options. The chosen colour is read from NewColour after the dialog
    ''' closes.
    ''' </summary>
    Public Function SetColour(ByVal DefaultColour As Color, ByVal CurrentColour As Color) As Color
        Try
            'the following code allows the shape style to be
            'passed to the form instance, and allow for restoration
            'of the default attributes
            mvarDefaultColour = DefaultColour
            mvarCurrentColour = CurrentColour
            UpdateUCColour()
            'Text Colours
            Me.FrameLineStyle.Visible = False
            Me.frameThick.Visible = False
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Hide rather than Close keeps the instance alive so NewColour, NewThickness and
        ' NewLineStyle can still be read.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub frmColours_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    Private Sub frmColours_FormClosing(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is turned into a Cancel and a hide, so the instance is not disposed; a modal
        ' showing ends. OK and Cancel have set DialogResult already. Other close reasons close normally.
        If e.CloseReason = CloseReason.UserClosing And Me.DialogResult = System.Windows.Forms.DialogResult.None Then
            e.Cancel = Not Me.Modal
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Hide()
            cDelay.DoEvents()
        End If
    End Sub


    Private Sub optDash_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDash.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = 3
    End Sub
    Private Sub optDashDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDashDot.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = 4
    End Sub
    Private Sub optDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDot.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = modColours.Dot
    End Sub

    Private Sub optSolid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSolid.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = modColours.Solid
    End Sub
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optThickness1.CheckedChanged, optThickness2.CheckedChanged, optThickness3.CheckedChanged
        'If a thicker line is chosen do not allow dash, dot lineStyles, since they do not subdivide evenly
        'dash or dot cannot be too small for a thick line
        ' The designer checks optThickness1 before New fills optThickness; that call is skipped.
        If eventSender.Checked AndAlso optThickness IsNot Nothing Then
            Dim Index As Integer = Array.IndexOf(optThickness, CType(eventSender, RadioButton))
            ' For example, optThickness3 at index 2 gives thickness 3.
            mvarNewThickness = Index + 1
            If Me.NewThickness > 1 Then
                optDash.Visible = False
                optDashDot.Visible = False
                optDot.Visible = False
                ' This fires optSolid_CheckedChanged, so any dashed style becomes Solid for thick
                ' lines.
                optSolid.Checked = True
            Else
                ' Only thickness 1 shows the patterned styles again. The Plain choice made above
                ' is kept.
                optDash.Visible = True
                optDashDot.Visible = True
                optDot.Visible = True
            End If
            cDelay.DoEvents()
        End If
    End Sub
    Private Sub DisplayLineStyle()
        'get current  shape style
        Select Case mvarNewLineStyle
            Case 0
                optSolid.Checked = True
            Case 2
                optDot.Checked = True
            Case 3
                optDash.Checked = True
            Case 4
                optDashDot.Checked = True
            Case Else
                optSolid.Checked = True
        End Select
    End Sub

    Private Sub DisplayThickness()
        ' Any value outside 1–3 is shown as thickness 1.
        Select Case mvarNewThickness
            Case 1
                Me.optThickness(0).Checked = True
            Case 2
                Me.optThickness(1).Checked = True
            Case 3
                Me.optThickness(2).Checked = True
            Case Else
                Me.optThickness(0).Checked = True
        End Select
    End Sub

    Public ReadOnly Property NewColour() As Color
        Get
            NewColour = mvarCurrentColour
        End Get
    End Property
    Public ReadOnly Property NewThickness() As Integer
        Get
            NewThickness = mvarNewThickness
        End Get
    End Property
    Public ReadOnly Property NewLineStyle() As Integer
        Get
            NewLineStyle = mvarNewLineStyle
        End Get
    End Property

    Private Sub UcColour1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcColour1.Load

    End Sub

    Private Sub UcColour1_ChangedColour(ByVal NewColour As System.Drawing.Color) Handles UcColour1.ChangedColour
        mvarCurrentColour = NewColour
    End Sub

    Private Sub UcColour1_SetToDefaults() Handles UcColour1.SetToDefaults
        ' Only the field is reset here. UpdateUCColour is not called.
        mvarCurrentColour = mvarDefaultColour
    End Sub
    Private Sub UpdateUCColour()

        Me.UcColour1.SetForeground(mvarDefaultColour, mvarCurrentColour)

    End Sub
End Class
