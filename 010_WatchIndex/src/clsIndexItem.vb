' Pairs an index title with its code, set at construction.
Option Explicit On
Public Class clsIndexItem

  Public Title As String
  Public Code As String

  Public Sub New(ByVal sTitle As String, ByVal sCode As String)
    Title = sTitle
    Code = sCode
  End Sub

End Class
