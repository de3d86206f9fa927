Imports System.IO
Imports System.Reflection

''' <summary>
''' Appends the program's actions and errors to a log file, one timestamped line each.
''' </summary>
Public Class clsLog
    Private mvarLogFilename As String = Path.Combine(Path.GetTempPath(), "FCharts2log.txt")
    Private ReadOnly mvarPending As New List(Of String)
    Public NOLOGGING As Boolean

    Public ReadOnly Property CurrentLogFilename() As String
        Get
            Return mvarLogFilename
        End Get
    End Property

    Public Sub OverrideLogFilename(ByVal Filename As String)
        mvarLogFilename = Filename
    End Sub

    Public Sub AddAction(ByVal Message As String, Optional ByVal Source As String = "", Optional ByVal Extra As String = "")
        Write(Join(New String() {Message, Source, Extra}.Where(Function(s) s <> "").ToArray, " - "))
    End Sub

    Public Sub AddAction(ByVal Message As String, ByVal Method As MethodBase)
        Write(Message & " in " & MethodName(Method))
    End Sub

    Public Sub AddAction(ByVal ex As Exception, ByVal Method As MethodBase)
        Write("Error: " & ex.Message & " in " & MethodName(Method))
    End Sub

    Public Sub AddAction(ByVal Err As ErrObject, ByVal Method As MethodBase)
        Write("Error " & Err.Number & ": " & Err.Description & " in " & MethodName(Method))
    End Sub

    Public Sub AddError(ByVal Message As String, ByVal Method As MethodBase)
        AddAction(Message, Method)
    End Sub

    Public Sub AddError(ByVal ex As Exception, ByVal Method As MethodBase)
        AddAction(ex, Method)
    End Sub

    ''' <summary>
    ''' Logs an event; StartOfRun puts a blank line before it, so each run stands apart.
    ''' </summary>
    Public Sub LogEvent(ByVal Message As String, ByVal StartOfRun As Boolean)
        If StartOfRun Then Write("")
        Write(Message)
    End Sub

    Public Sub AddDebug(ByVal Message As String)
        Write("Debug: " & Message)
    End Sub

    ''' <summary>
    ''' Logs a minor error; the user is told only when ShowUser is set.
    ''' </summary>
    Public Sub ShowMinorError(ByVal ex As Exception, ByVal Method As MethodBase, ByVal ShowUser As Boolean)
        AddAction(ex, Method)
        If ShowUser Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Logs a minor error given as text.
    ''' </summary>
    Public Sub ShowMinorError(ByVal Message As String, ByVal Method As MethodBase)
        AddAction(Message, Method)
    End Sub

    ''' <summary>
    ''' Writes any lines kept back while the log file could not be opened.
    ''' </summary>
    Public Sub WriteActionsToLog()
        Write(Nothing)
    End Sub

    Private Shared Function MethodName(ByVal Method As MethodBase) As String
        If Method Is Nothing Then Return ""
        If Method.DeclaringType Is Nothing Then Return Method.Name
        Return Method.DeclaringType.Name & "." & Method.Name
    End Function

    Private Sub Write(ByVal Line As String)
        If NOLOGGING Then Return
        SyncLock mvarPending
            If Line IsNot Nothing Then mvarPending.Add(Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Line)
            Try
                File.AppendAllLines(mvarLogFilename, mvarPending)
                mvarPending.Clear()
            Catch
                ' Kept for the next write.
            End Try
        End SyncLock
    End Sub
End Class
