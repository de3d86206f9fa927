' Exposes the indicator periods and the RSI mode as read-only properties that query the settings
' store on every access. Each property falls back to the same default the setup form uses, so
' values the form saves are seen on the next read.
Imports SJVars

Public Module modPeriods

	'public vars used when calculating indi's

    Public ReadOnly Property MACD1Period() As Integer
		Get
			MACD1Period = clsShared.cSettings.sGet("MACD1PERIOD", 13)
		End Get
	End Property

    Public ReadOnly Property MACD2Period() As Integer
		Get
			MACD2Period = clsShared.cSettings.sGet("MACD2PERIOD", 21)
		End Get
	End Property

    Public ReadOnly Property MACDSignalPeriod() As Integer
		Get
			MACDSignalPeriod = clsShared.cSettings.sGet("MACDSignalPeriod", 8)
		End Get
	End Property

    ''' <summary>
    ''' The setup form clamps this value to 1..3 before storing it.
    ''' </summary>
    Public ReadOnly Property MACDHistExagg() As Integer
		Get
			MACDHistExagg = clsShared.cSettings.sGet("MACDHistExagg", 1)
		End Get
	End Property

    Public ReadOnly Property MOM1Period() As Integer
		Get
			MOM1Period = clsShared.cSettings.sGet("MOM1PERIOD", 10)
		End Get
	End Property

    Public ReadOnly Property RSIPeriod() As Integer
		Get
			RSIPeriod = clsShared.cSettings.sGet("RSIPERIOD", 9)
		End Get
	End Property

    Public ReadOnly Property MARSIPeriod() As Integer
		Get
			MARSIPeriod = clsShared.cSettings.sGet("MARSIPERIOD", 14)
		End Get
	End Property

    Public ReadOnly Property UseCalculatedRSI() As Boolean
		Get
			UseCalculatedRSI = clsShared.cSettings.sGet("UseCalculatedRSI", True)
		End Get
	End Property

End Module
