Imports System.Reflection

''' <summary>
''' Logs an error and tells the user of it.
''' </summary>
Public Class clsShowError
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    ''' <summary>
    ''' Logs the error with the method it came from and shows its description, naming the help
    ''' page that covers it.
    ''' </summary>
    Public Sub ShowErrObj(ByVal Err As ErrObject, ByVal Method As MethodBase, ByVal HelpTopic As String)
        Dim Message As String = Err.Description
        cLog.AddAction(Err, Method)
        MsgBox("Error in " & Method.Name & ": " & Message & vbCrLf & "See help: " & HelpTopic, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Logs the exception with the method it came from and shows it.
    ''' </summary>
    Public Sub ShowErr(ByVal ex As Exception, ByVal Method As MethodBase)
        cLog.AddAction(ex, Method)
        MsgBox("Error in " & Method.Name & ": " & ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' As above, with a message that says what was being done.
    ''' </summary>
    Public Sub ShowErrObj(ByVal Err As ErrObject, ByVal Message As String, ByVal Method As MethodBase)
        cLog.AddAction(Err, Method)
        MsgBox(Message & vbCrLf & Err.Description, MsgBoxStyle.Exclamation)
    End Sub
End Class
