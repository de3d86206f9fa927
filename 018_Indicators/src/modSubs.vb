Imports SJVars

Public Module modSubs

	''' <summary>
	''' Returns FirstRecord minus the longest period, never below 0. FirstRecord 50 with periods 13
	''' and 21 gives 29; FirstRecord 10 with period 21 gives 0.
	''' </summary>
	Function FirstPriceRequired(ByVal FirstRecord As Integer, ByVal ParamArray Periods() As Integer) As Integer
		'accepts the first available record, returning the first price needed to calc the next ma value
		'ie first price required may be negative if ma can be calculated using archived data

		'call is ma.firstpricerequred = firstpricerequired(firstavailablerecord,period,o-scpricelink.firstpricerequired)
		'where the ma can include scpricelink&comp as inputs

		Dim MaxPeriod As Integer
		Dim ArrayCount As Integer

		MaxPeriod = 0

		' With no periods, FirstRecord comes back unchanged after the message.
		If Periods.Length = 0 Then
            MsgBox("Fatal Error: period() array has no elements in FirstPriceRequired")
			Return FirstRecord
		End If

		Try
			MaxPeriod = Periods(0)
			For ArrayCount = 1 To Periods.Length - 1
				MaxPeriod = Math.Max(MaxPeriod, Periods(ArrayCount))
			Next ArrayCount
		Catch ex As Exception
			clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

		If MaxPeriod > FirstRecord Then
			Return 0
		Else
			Return FirstRecord - MaxPeriod
		End If


	End Function

	Public Sub SetLongestPeriod(ByVal NewLongest As Integer)

	End Sub

	Public Function LogOrNot(ByVal ValueToConvert As Double, ByVal Logscale As Boolean) As Double
		LogOrNot = ValueToConvert

	End Function

End Module
