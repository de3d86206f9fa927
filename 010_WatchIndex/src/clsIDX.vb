' A record of ID, title and count. TitleWithCount shows, for example, "Tech (12)", while ToString
' gives only the title.
Option Explicit On
Public Class clsIDX

  Public ID As Integer
  Public Title As String = ""
  Public Count As Integer

  Public ReadOnly Property TitleWithCount() As String
    Get
      Return Title & " (" & CStr(Count) & ")"
    End Get
  End Property

  Public Overrides Function ToString() As String
    Return Title
  End Function

End Class
