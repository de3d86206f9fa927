' Criteria for CreateFilter; zero or empty values mean no constraint.
Option Explicit On
Public Class clsFilterParam

	Public Rating As Integer
	Public WatchID As Integer
	Public SectorCode As String = ""

End Class
