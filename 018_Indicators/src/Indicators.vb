Option Strict Off
Option Explicit On

Imports FCGlobals
Imports SJVars
Imports PriceDB2

''' <summary>
''' Accumulation/distribution line, stored with one value per input bar.
''' </summary>
Public Class clsAD

	Implements Indicator

	Private mvarAD() As Double

	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarAD
		End Get
	End Property
	Public ReadOnly Property AD() As Double()
		Get
			Return mvarAD
		End Get
	End Property
	''' <summary>
	''' Returns False after logging if any step throws, and mvarAD may then be only partly filled.
	''' </summary>
	Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double, ByRef Volumes() As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim MoneyFlow As Double
		Dim High As Double
		Dim Low As Double
		Dim Close As Double
		Dim Total As Double
		Dim NumBars As Integer
		Dim i As Integer
		Dim Volume As Double

		Try

			FirstPrice = FirstPriceRequired(FirstPrice, 120)

			' The result has one slot per close. Highs, Lows and Volumes must reach at least
			' LastPrice.
			ReDim mvarAD(UBound(Closes))
			NumBars = Closes.Length()
			MoneyFlow = 0
			Total = 0
			For i = FirstPrice To LastPrice
				High = Highs(i)
				Low = Lows(i)
				Close = Closes(i)
				' A bar with no range adds nothing and avoids dividing by zero.
				If High = Low Then
					MoneyFlow = 0
				Else
					' Close location value times volume in millions. For example, H=10, L=8,
					' C=9.5, volume 2,000,000 gives (1.5 - 0.5) / 2 * 2 = 1.0.
					MoneyFlow = Close - Low - (High - Close)
					MoneyFlow = MoneyFlow / (High - Low)
					Volume = Volumes(i) / 1000000
					MoneyFlow = MoneyFlow * Volume
				End If
				' Running sum from FirstPrice. Entries outside FirstPrice..LastPrice stay 0.
				mvarAD(i) = Total + MoneyFlow
				Total = Total + MoneyFlow
			Next

			Calc = True

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

	End Function

End Class
''' <summary>
''' Counts up, down and unchanged days across all companies that are not deleted, with their volume.
''' </summary>
Public Class clsAdvanceDecline

    Public Event Started()
    Public Event Progress(ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
    Public Event Finished()

    ''' <summary>
    ''' Ratios needs a row for each calendar day, row 1 for StartDate, and columns up to 4, and
    ''' Volumes needs index 2.
    ''' Counts are added to what the arrays already hold. Returns False after logging any error.
    ''' </summary>
    Public Function CalcAD(ByRef Ratios(,) As Integer, ByRef Volumes() As Long, ByVal NumberDays As Integer, ByVal StartDate As Date, ByVal EndDate As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

        '****************************************************************************************************
        '2 - number of up days in current run
        '3 - number of down days in current run
        '4 - number of rangeless days in current run
        '=================================================================================================
        Dim Dblo As New PriceDB2.clsEODDB
        Dim i As Integer
        Dim j As Integer
        Dim Price As clsPrice
        Dim LastClose As Decimal
        Dim PrevClose As Decimal
        Dim CompList As Collection
        Dim Comp As CompanyDB2.clsCompany
        Dim Ticker As String
        Dim NumberOfCompanies As Integer

        Try

            NumberOfCompanies = CompanyDB2.clsShared.cCo.Count()
            CompList = New Collection

            i = 0
            For Each Comp In CompanyDB2.clsShared.cCo
                j = 0
                LastClose = 0
                i += 1
                If Not Comp.Deleted Then
                    Ticker = Trim(Comp.Ticker)
                    ' Earlier prices too, so the first day in range has the close before it.
                    CompList = Dblo.ReadPricesAfter(Ticker, Date.MinValue)
                    For Each Price In CompList
                        Dim tmpDate As Date = Price.DateOfTrade
                        If tmpDate <= EndDate Then
                            PrevClose = LastClose
                            LastClose = Price.Close
                            ' A previous close of 0 means there is nothing to compare with, so
                            ' this day is not counted. Row j is the calendar day, 1 for StartDate.
                            j = (tmpDate - StartDate).Days + 1
                            If PrevClose <> 0 And j >= 1 Then
                                If LastClose > PrevClose Then
                                    Ratios(j, 2) = Ratios(j, 2) + 1
                                    ' Volume is added in full. Slot 1 holds up and unchanged
                                    ' volume, and slot 2 holds down volume.
                                    Volumes(1) = Volumes(1) + Price.Volume
                                ElseIf LastClose < PrevClose Then
                                    Ratios(j, 3) = Ratios(j, 3) + 1
                                    Volumes(2) = Volumes(2) + Price.Volume
                                Else
                                    Ratios(j, 4) = Ratios(j, 4) + 1
                                    Volumes(1) = Volumes(1) + Price.Volume
                                End If
                            End If
                        End If
                        RaiseEvent Progress(i, NumberOfCompanies)
                    Next
                End If
            Next

            Return True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            Return False
        End Try

    End Function

End Class
''' <summary>
''' Intraday bars whose outputs are indexed from 0, one entry per bar, the last one in progress.
''' </summary>
Public Class clsCalcIntraday

	Implements Indicator

	Private mvarOpen(1) As Double
	Private mvarHigh() As Double
	Private mvarLow() As Double
	Private mvarClose() As Double
	Private mvarVolume() As Double
	Private mvarDate() As Date

	''' <summary>
	''' Builds bars that end when the gap between prices reaches the interval for Freq. Returns
	''' False after logging on error.
	''' </summary>
	Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer, ByVal Freq As eFrequency) As Boolean

		Dim Col As Collection
		Dim Price As clsPrice
		Dim BarIndex As Integer
		Dim EndOfBarDate As Date
		Dim High As Double
		Dim Low As Double
		Dim Close As Double
		Dim PriceCount As Integer
		Dim BarDate As Date
		Dim OldBar As Integer
		Dim i As Integer
		Dim Volume As Long

		Try

			FirstPrice = FirstPriceRequired(FirstPrice, 1)

			Price = New clsPrice
			Col = New Collection
			OldBar = FirstPrice
			For i = FirstPrice To LastPrice
				BarDate = Dates(i)
				If i > FirstPrice Then
					If NewBar(BarDate, EndOfBarDate, Freq) Then
						' The open comes from the first price of the bar, which OldBar records.
						Price.Open = Opens(OldBar)
						Price.High = High
						Price.Low = Low
						Price.Close = Close
						Price.DateOfTrade = EndOfBarDate
						Price.Volume = Volume
						Price.OpenInt = 0
						Col.Add(Price)
						Price = New clsPrice
						Low = 0
						High = 0
						Volume = 0
						OldBar = i
					End If
				End If
				' Low is reset to 0 at each new bar, so 0 means no low yet and the first price's
				' low seeds the minimum.
				If Low = 0 Then Low = Lows(i)
				Low = cMath.SetToMin(Low, Lows(i))
				High = cMath.SetToMax(High, Highs(i))
				Volume = Volume + Volumes(i)
				Close = Closes(i)
				EndOfBarDate = BarDate
			Next i

			' The last period, finished or not, is a bar of its own.
			If LastPrice >= FirstPrice Then
				Price.Open = Opens(OldBar)
				Price.High = High
				Price.Low = Low
				Price.Close = Close
				Price.DateOfTrade = EndOfBarDate
				Price.Volume = Volume
				Col.Add(Price)
			End If

			PriceCount = Col.Count

			' With no prices in the range, PriceCount - 1 is -1 and ReDim leaves zero-length arrays.
			ReDim mvarOpen(PriceCount - 1)
			ReDim mvarHigh(PriceCount - 1)
			ReDim mvarLow(PriceCount - 1)
			ReDim mvarClose(PriceCount - 1)
			ReDim mvarVolume(PriceCount - 1)
			ReDim mvarDate(PriceCount - 1)

			BarIndex = 0
			For Each Price In Col
				mvarOpen(BarIndex) = Price.Open
				mvarHigh(BarIndex) = Price.High
				mvarLow(BarIndex) = Price.Low
				mvarClose(BarIndex) = Price.Close
				mvarVolume(BarIndex) = Price.Volume
				mvarDate(BarIndex) = Price.DateOfTrade
				BarIndex = BarIndex + 1
			Next

			Calc = True

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

	End Function
	''' <summary>
	''' True when FirstDate is at least the interval for Freq after SecondDate.
	''' </summary>
	Private Function NewBar(ByVal FirstDate As Date, ByVal SecondDate As Date, ByVal Freq As eFrequency) As Boolean

		Dim MinsInterval As Integer
		Dim DateDiff As TimeSpan

		' Any frequency not listed below keeps this one-minute interval.
		MinsInterval = 1
		Select Case Freq
			Case eFrequency.OneMinute
				MinsInterval = 1
			Case eFrequency.TwoMinute
				MinsInterval = 2
			Case eFrequency.ThreeMinute
				MinsInterval = 3
			Case eFrequency.FiveMinute
				MinsInterval = 5
			Case eFrequency.TenMinute
				MinsInterval = 10
			Case eFrequency.FifteenMinute
				MinsInterval = 15
			Case eFrequency.HalfHour
				MinsInterval = 30
			Case eFrequency.HourlyUK
				MinsInterval = 60
			Case eFrequency.TwoHourlyUK
				MinsInterval = 120
			Case eFrequency.TwelveHourlyUK
				MinsInterval = 720
		End Select

		' The gap is measured from the previous price's time, not from the bar's first price. With
		' FiveMinute, 10:00 followed by 10:05 gives 5 >= 5, so a new bar starts.
		DateDiff = FirstDate.Subtract(SecondDate)
		If DateDiff.TotalMinutes >= MinsInterval Then NewBar = True

	End Function
	Public ReadOnly Property Open() As Double()
		Get
			Return mvarOpen
		End Get
	End Property
	Public ReadOnly Property High() As Double()
		Get
			Return mvarHigh
		End Get
	End Property
	Public ReadOnly Property Low() As Double()
		Get
			Return mvarLow
		End Get
	End Property
	Public ReadOnly Property Close() As Double()
		Get
			Return mvarClose
		End Get
	End Property
	Public ReadOnly Property Volume() As Double()
		Get
			Return mvarVolume
		End Get
	End Property
	Public ReadOnly Property Dates() As Date()
		Get
			Return mvarDate
		End Get
	End Property
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarClose
		End Get
	End Property
End Class
Public Class clsCalcMonthly

	Implements Indicator

	Private mvarMonthlyOpen() As Double
	Private mvarMonthlyHigh() As Double
	Private mvarMonthlyLow() As Double
	Private mvarMonthlyClose() As Double
	Private mvarMonthlyVolume() As Double
	Private mvarMonthlyDate() As Date
	Private mvarMonthlyOI() As Integer

	''' <summary>
	''' Groups daily prices into monthly bars. Returns False after logging on error.
	''' </summary>
	Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim Col As Collection
		Dim Price As clsPrice
		Dim BarIndex As Integer
		Dim EndOfBarDate As Date
		Dim High As Double
		Dim Low As Double
		Dim Close As Double
		Dim PriceCount As Integer
		Dim BarDate As Date
		Dim OldBar As Integer
		Dim i As Integer
		Dim Volume As Long

		Try

			FirstPrice = FirstPriceRequired(FirstPrice, 1)

			Price = New clsPrice
			Col = New Collection
			OldBar = FirstPrice
			For i = FirstPrice To LastPrice
				BarDate = Dates(i)
				If i > FirstPrice Then
					' A day of month lower than the previous price's starts a new month. For
					' example, 31 Jan followed by 2 Feb closes the January bar.
					If BarDate.Day < EndOfBarDate.Day Then
						Price.Open = Opens(OldBar)
						Price.High = High
						Price.Low = Low
						Price.Close = Close
						Price.DateOfTrade = EndOfBarDate
						Price.Volume = Volume
						Price.OpenInt = 0
						Col.Add(Price)
						Price = New clsPrice
						Low = 0
						High = 0
						Volume = 0
						OldBar = i
					End If
				End If
				If Low = 0 Then Low = Lows(i)
				Low = cMath.SetToMin(Low, Lows(i))
				High = cMath.SetToMax(High, Highs(i))
				Volume = Volume + Volumes(i)
				Close = Closes(i)
				EndOfBarDate = BarDate
			Next i

			' The last period, finished or not, is a bar of its own.
			If LastPrice >= FirstPrice Then
				Price.Open = Opens(OldBar)
				Price.High = High
				Price.Low = Low
				Price.Close = Close
				Price.DateOfTrade = EndOfBarDate
				Price.Volume = Volume
				Col.Add(Price)
			End If

			PriceCount = Col.Count

			ReDim mvarMonthlyOpen(PriceCount - 1)
			ReDim mvarMonthlyHigh(PriceCount - 1)
			ReDim mvarMonthlyLow(PriceCount - 1)
			ReDim mvarMonthlyClose(PriceCount - 1)
			ReDim mvarMonthlyVolume(PriceCount - 1)
			ReDim mvarMonthlyDate(PriceCount - 1)
			ReDim mvarMonthlyOI(PriceCount - 1)

			BarIndex = 0
			For Each Price In Col
				mvarMonthlyOpen(BarIndex) = Price.Open
				mvarMonthlyHigh(BarIndex) = Price.High
				mvarMonthlyLow(BarIndex) = Price.Low
				mvarMonthlyClose(BarIndex) = Price.Close
				mvarMonthlyVolume(BarIndex) = Price.Volume
				mvarMonthlyDate(BarIndex) = Price.DateOfTrade
				mvarMonthlyOI(BarIndex) = 0
				BarIndex = BarIndex + 1
			Next

			Calc = True

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

	End Function

	Public ReadOnly Property MonthlyOpen() As Double()
		Get
			Return mvarMonthlyOpen
		End Get
	End Property
	Public ReadOnly Property MonthlyHigh() As Double()
		Get
			Return mvarMonthlyHigh
		End Get
	End Property
	Public ReadOnly Property MonthlyLow() As Double()
		Get
			Return mvarMonthlyLow
		End Get
	End Property
	Public ReadOnly Property MonthlyClose() As Double()
		Get
			Return mvarMonthlyClose
		End Get
	End Property
	Public ReadOnly Property MonthlyVolume() As Double()
		Get
			Return mvarMonthlyVolume
		End Get
	End Property
	Public ReadOnly Property MonthlyDate() As Date()
		Get
			Return mvarMonthlyDate
		End Get
	End Property
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarMonthlyClose
		End Get
	End Property
End Class
Public Class clsCalcWeekly

	Implements Indicator

	Private mvarWeeklyOpen(1) As Double
	Private mvarWeeklyHigh() As Double
	Private mvarWeeklyLow() As Double
	Private mvarWeeklyClose() As Double
	Private mvarWeeklyVolume() As Double
	Private mvarWeeklyDate() As Date
	Private mvarWeeklyOI() As Integer

	''' <summary>
	''' Groups daily prices into weekly bars. Returns False after logging on error.
	''' </summary>
	Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

		Dim Col As Collection
		Dim Price As clsPrice
		Dim BarIndex As Integer
		Dim EndOfBarDate As Date
		Dim High As Double
		Dim Low As Double
		Dim Close As Double
		Dim PriceCount As Integer
		Dim BarDate As Date
		Dim OldBar As Integer
		Dim i As Integer
		Dim Volume As Long

		Try

			FirstPrice = FirstPriceRequired(FirstPrice, 1)

			Price = New clsPrice
			Col = New Collection
			OldBar = FirstPrice
			For i = FirstPrice To LastPrice
				BarDate = Dates(i)
				If i > FirstPrice Then
                    ' DayOfWeek runs Sunday = 0 to Saturday = 6, so a day number lower than the
                    ' previous price's starts a new week. For example, Friday (5) followed by
                    ' Monday (1) closes the bar.
                    If BarDate.DayOfWeek < EndOfBarDate.DayOfWeek Then
                        Price.Open = Opens(OldBar)
						Price.High = High
						Price.Low = Low
						Price.Close = Close
						Price.DateOfTrade = EndOfBarDate
						Price.Volume = Volume
						Price.OpenInt = 0
						Col.Add(Price)
						Price = New clsPrice
						Low = 0
						High = 0
						Volume = 0
						OldBar = i
					End If
				End If
				If Low = 0 Then Low = Lows(i)
				Low = cMath.SetToMin(Low, Lows(i))
				High = cMath.SetToMax(High, Highs(i))
				Volume = Volume + Volumes(i)
				Close = Closes(i)
				EndOfBarDate = BarDate
			Next i

			' The last period, finished or not, is a bar of its own.
			If LastPrice >= FirstPrice Then
				Price.Open = Opens(OldBar)
				Price.High = High
				Price.Low = Low
				Price.Close = Close
				Price.DateOfTrade = EndOfBarDate
				Price.Volume = Volume
				Col.Add(Price)
			End If

			PriceCount = Col.Count

			ReDim mvarWeeklyOpen(PriceCount - 1)
			ReDim mvarWeeklyHigh(PriceCount - 1)
			ReDim mvarWeeklyLow(PriceCount - 1)
			ReDim mvarWeeklyClose(PriceCount - 1)
			ReDim mvarWeeklyVolume(PriceCount - 1)
			ReDim mvarWeeklyDate(PriceCount - 1)
			ReDim mvarWeeklyOI(PriceCount - 1)

			BarIndex = 0
			For Each Price In Col
				mvarWeeklyOpen(BarIndex) = Price.Open
				mvarWeeklyHigh(BarIndex) = Price.High
				mvarWeeklyLow(BarIndex) = Price.Low
				mvarWeeklyClose(BarIndex) = Price.Close
				mvarWeeklyVolume(BarIndex) = Price.Volume
				' Each weekly date is moved forward to the Friday on or after the last price in
				' that week. A bar ending Thursday is dated the next day, and one ending Saturday
				' is dated six days later.
				Do While Price.DateOfTrade.DayOfWeek <> DayOfWeek.Friday
					Price.DateOfTrade = Price.DateOfTrade.AddDays(1)
                Loop
                mvarWeeklyDate(BarIndex) = Price.DateOfTrade
                mvarWeeklyOI(BarIndex) = 0
				BarIndex = BarIndex + 1
			Next

			Calc = True

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

	End Function

	Public ReadOnly Property WeeklyOpen() As Double()
		Get
			Return mvarWeeklyOpen
		End Get
	End Property
	Public ReadOnly Property WeeklyHigh() As Double()
		Get
			Return mvarWeeklyHigh
		End Get
	End Property
	Public ReadOnly Property WeeklyLow() As Double()
		Get
			Return mvarWeeklyLow
		End Get
	End Property
	Public ReadOnly Property WeeklyClose() As Double()
		Get
			Return mvarWeeklyClose
		End Get
	End Property
	Public ReadOnly Property WeeklyVolume() As Double()
		Get
			Return mvarWeeklyVolume
		End Get
	End Property
	Public ReadOnly Property WeeklyDate() As Date()
		Get
			Return mvarWeeklyDate
		End Get
	End Property
	Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
		Get
			Return mvarWeeklyClose
		End Get
	End Property
End Class
