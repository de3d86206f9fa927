' Shared index titles and codes by slot, plus watchlist and index collections built once.
Option Explicit On
Public Class clsGlobals

	Public Shared IndexTitle(11) As String
	Public Shared IndexCode(11) As String
	Public Shared cWLs As clsWatchListItems
	Public Shared cIDXs As clsIndexItems

	Shared Sub New()
		cWLs = New clsWatchListItems
		cIDXs = New clsIndexItems
	End Sub

End Class
