' Stands in for the control arrays of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6): the forms' controls kept by index, their events
' raised once for the whole array with the control as sender.
Imports System.ComponentModel

Public MustInherit Class BaseControlArray(Of T As Control)
    Inherits Component
    Implements ISupportInitialize

    Private mvarControls As New Dictionary(Of Short, T)

    Public Sub New(ByVal Container As IContainer)
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As T
        Get
            Return mvarControls(Index)
        End Get
    End Property

    Public Sub SetIndex(ByVal Ctl As T, ByVal Index As Short)
        mvarControls(Index) = Ctl
        HookEvents(Ctl)
    End Sub

    Public Function GetIndex(ByVal Ctl As T) As Short
        For Each KV As KeyValuePair(Of Short, T) In mvarControls
            If KV.Value Is Ctl Then Return KV.Key
        Next
        Return -1
    End Function

    Protected Overridable Sub HookEvents(ByVal Ctl As T)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' In this stub TextBoxArray, LabelArray and GroupBoxArray re-raise no events, and the other three
''' re-raise one each. The compatibility library's arrays instead re-raise many of their controls'
''' events, with the control as sender.
''' </summary>
Public Class TextBoxArray
    Inherits BaseControlArray(Of TextBox)
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
End Class

Public Class LabelArray
    Inherits BaseControlArray(Of Label)
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
End Class

Public Class GroupBoxArray
    Inherits BaseControlArray(Of GroupBox)
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
End Class

Public Class CheckBoxArray
    Inherits BaseControlArray(Of CheckBox)
    Public Event CheckStateChanged As EventHandler
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
    Protected Overrides Sub HookEvents(ByVal Ctl As CheckBox)
        AddHandler Ctl.CheckStateChanged, Sub(s, e) RaiseEvent CheckStateChanged(s, e)
    End Sub
End Class

Public Class RadioButtonArray
    Inherits BaseControlArray(Of RadioButton)
    Public Event CheckedChanged As EventHandler
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
    Protected Overrides Sub HookEvents(ByVal Ctl As RadioButton)
        AddHandler Ctl.CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
    End Sub
End Class

Public Class ButtonArray
    Inherits BaseControlArray(Of Button)
    Public Event Click As EventHandler
    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub
    Protected Overrides Sub HookEvents(ByVal Ctl As Button)
        AddHandler Ctl.Click, Sub(s, e) RaiseEvent Click(s, e)
    End Sub
End Class
