' Holds the chart's drawing appearance as program-wide module fields: a colour, and for many line
' series a DashStyle and pen thickness, for each price series and indicator. Most active colour
' fields have a matching Default field, set at initialisation from the cColours palette or from
' System.Drawing colours. LoadColours fills the active fields by calling cSettings.sGet with a key
' string and a fallback. The fallback is a Default field, the field's own current value, 0 for a
' style or 1 for a thickness. Errors during loading are logged and skipped, and fields with no
' initializer stay Color.Empty or 0 until LoadColours has run.
Imports SJVars.clsShared

''' <summary>
''' As a Module, every field here has one shared copy that any code in the project can reach by
''' name. A change made by any caller is seen by everything that reads the field afterwards.
''' </summary>
Public Module modColours
    ''' <summary>
    ''' In VB.NET a single As clause at the end of a comma list types every name in the list, so all
    ''' three are Color. With no initializer, each starts as Color.Empty.
    ''' </summary>
    Public SMA1Colour, SMA2Colour, SMA3Colour As Color
    

    ''' <summary>
    ''' Thickness fields with no initializer start at 0. LoadColours sets them with a fallback of 1.
    ''' </summary>
    Public SMA1Thickness As Integer
    Public SMA2Thickness As Integer
    Public SMA3Thickness As Integer

    ''' <summary>
    ''' Uses the same comma-list typing as the SMA colours. LoadColours fills these from the EMA and
    ''' WMA keys.
    ''' </summary>
    Public EMA1Colour, EMA2Colour, EMA3Colour As Color
     Public WMA1Colour, WMA2Colour, WMA3Colour As Color
    ''' <summary>
    ''' The histogram has one general colour plus separate up and down colours. LoadColours reads
    ''' all five from keys that match the field names.
    ''' </summary>
    Public MACDLineColour, MACDHistColour, MACDHistUpColour, MACDHistDownColour, MACDSignalColour As Color
    Public AroonUColour, AroonDColour, AroonOColour As Color
    

    ''' <summary>
    ''' Loaded with a fallback of 1 when the store holds no value.
    ''' </summary>
    Public MACDLineThickness As Integer
    Public MACDSignalThickness As Integer

    ''' <summary>
    ''' Filled from the CompareToColour key, with DefaultCompareToColour as the fallback.
    ''' </summary>
    Public CompareToColour As Color
    Public CompareToThickness As Integer

    Public GridLinesColour, LineChartColour, CommentsColour  As Color
        Public DarvasColour, DarvasUpperColour, DarvasLowerColour As Color
        Public MOM1Colour, MOM2Colour, MOM3Colour As Color
    Public pBandColour, nBandColour, cBandColour As Color
    ''' <summary>
    ''' Band styles are read with a fallback of 0, which is Solid in the DashStyle enumeration.
    ''' </summary>
    Public pBandStyle, nBandStyle, cBandStyle As System.Drawing.Drawing2D.DashStyle
    ''' <summary>
    ''' Each band's thickness falls back to 1.
    ''' </summary>
    Public pBandThickness, nBandThickness, cBandThickness As Integer
    Public LowMAColour, HighMAColour As Color
    Public LowMAStyle, HighMAStyle As System.Drawing.Drawing2D.DashStyle
    Public LowMAThickness, HighMAThickness As Integer
    Public TRColour, ATRColour As Color
    Public TRStyle, ATRStyle As System.Drawing.Drawing2D.DashStyle
    Public TRThickness, ATRThickness As Integer
    Public SARInLongColour, SARInShortColour As Color
    Public CandleUpColour, CandleDownColour, OHLCUpColour, OHLCDownColour As Color
    Public VolumeUpColour, VolumeDownColour As Color
    Public MAVolColour, VolumeOverlayColour, VolumeMAOverlayColour As Color
    Public VolumeOverlayUpColour, VolumeOverlayDownColour As Color
    Public ForegroundColour, BackgroundColour As Color
    Public RSIColour, MARSIColour As Color
    Public RSIStyle, MARSIStyle As System.Drawing.Drawing2D.DashStyle
    Public RSIThickness, MARSIThickness As Integer
    Public OBVColour, OBVMAColour, OBVTriggerColour As Color
    Public OBVStyle, OBVMAStyle, OBVTriggerStyle As System.Drawing.Drawing2D.DashStyle
    Public OBVThickness, OBVMAThickness, OBVTriggerThickness As Integer
    Public PercentDColour, PercentKColour As Color
    Public PercentDStyle, PercentKStyle As System.Drawing.Drawing2D.DashStyle
    Public PercentDThickness, PercentKThickness As Integer
 
    Public FiColour, Fima1Colour, Fima2Colour As Color
    Public ADxColour, MDIColour, PDIColour As Color

    ''' <summary>
    ''' These shorthand DashStyle values are public fields rather than constants, so code can
    ''' reassign them at run time. LoadColours does not read them.
    ''' </summary>
    Public Solid As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Public Dot As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Dot
        Public Dash As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Dash
        Public DashDot As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.DashDot
    ''' <summary>
    ''' LoadColours reads these three styles with a fallback of 0 (Solid) and their thicknesses with
    ''' a fallback of 1.
    ''' </summary>
    Public ADxStyle, MDIStyle , PDIStyle As System.Drawing.Drawing2D.DashStyle
    Public ADxThickness, MDIThickness, PDIThickness As Integer
    Public CVOLColour, CVOLMAColour As Color
    Public CVOLStyle, CVOLMAStyle As System.Drawing.Drawing2D.DashStyle
    Public CVOLThickness, CVOLMAThickness As Integer
    Public CCIColour, CCI2Colour As Color
    Public CCIStyle, CCI2Style As System.Drawing.Drawing2D.DashStyle
    Public CCIThickness, CCI2Thickness As Integer
    ''' <summary>
    ''' Holds 1, the same value LoadColours passes as a literal thickness fallback. LoadColours does
    ''' not read this field, so changing it leaves loaded thicknesses unchanged.
    ''' </summary>
    Public DefaultThickness As Integer = 1
    Public GannUpColour, GannDownColour As Color
    Public BollLowerColour, BollMidColour, BollUpperColour As Color
    Public BollLowerStyle, BollMidStyle, BollUpperStyle As System.Drawing.Drawing2D.DashStyle
    Public BollLowerThickness, BollMidThickness, BollUpperThickness As Integer
    Public LSQRColour As Color
    Public LSQRStyle As System.Drawing.Drawing2D.DashStyle
    Public LSQRThickness As Integer
    ''' <summary>
    ''' Bull and bear get only a colour setting, with no style or thickness.
    ''' </summary>
    Public BullColour, BearColour As Color
        Public PFUpColour, PFDownColour As Color

    ''' <summary>
    ''' Each DefaultX field is the fallback LoadColours passes for the matching active field X when
    ''' the store has no value under that key.
    ''' </summary>
    Public DefaultSMA1Colour As Color = Spacejock.cColours.RedInk
    Public DefaultSMA2Colour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultSMA3Colour As Color = Spacejock.cColours.BlueInk
    ''' <summary>
    ''' Unlike most styles, the SMA styles are passed to LoadColours as their own fallback. This
    ''' DashDotDot initializer is therefore the effective default, and a value loaded earlier
    ''' survives a later reload that finds no stored value.
    ''' </summary>
    Public SMA1Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
    Public SMA2Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
    Public SMA3Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot

    Public DefaultEMA1Colour As Color = Spacejock.cColours.RedInk
    Public DefaultEMA2Colour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultEMA3Colour As Color = Spacejock.cColours.BlueInk
    ''' <summary>
    ''' The EMA styles default to Solid through the same self-fallback pattern.
    ''' </summary>
    Public EMA1Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    Public EMA2Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    Public EMA3Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    ''' <summary>
    ''' LoadColours overwrites these using a literal fallback of 1, so the initializer only matters
    ''' before loading.
    ''' </summary>
    Public EMA1Thickness As Integer = 1
    Public EMA2Thickness As Integer = 1
    Public EMA3Thickness As Integer = 1

    Public DefaultWMA1Colour As Color = Spacejock.cColours.RedInk
    Public DefaultWMA2Colour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultWMA3Colour As Color = Spacejock.cColours.BlueInk
    ''' <summary>
    ''' The WMA styles default to DashDot through the self-fallback in LoadColours.
    ''' </summary>
    Public WMA1Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
    Public WMA2Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
    Public WMA3Style As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
    Public WMA1Thickness As Integer = 1
    Public WMA2Thickness As Integer = 1
    Public WMA3Thickness As Integer = 1  'MACD
    Public DefaultMACDLineColour As Color = Spacejock.cColours.BlueInk
    Public DefaultMACDHistColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultMACDHistUpColour As Color = Spacejock.cColours.BlueInk
    Public DefaultMACDHistDownColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultMACDSignalColour As Color = Spacejock.cColours.RedInk
    ''' <summary>
    ''' The Aroon defaults use System.Drawing named colours rather than the cColours palette.
    ''' </summary>
    Public DefaultAroonUColour As Color = Color.Green
    Public DefaultAroonDColour As Color = Color.Red
    Public DefaultAroonOColour As Color = Color.Black
    ''' <summary>
    ''' These initializers do not act as defaults, because LoadColours reads both MACD styles with a
    ''' fallback of 0. That value is also Solid, so the result matches.
    ''' </summary>
    Public MACDLineStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    Public MACDSignalStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

    Public DefaultCompareToColour As Color = Spacejock.cColours.RedInk
    Public CompareToStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
    ''' <summary>
    ''' Grid lines default to the Grey15 palette entry.
    ''' </summary>
    Public DefaultGridLinesColour As Color = Spacejock.cColours.Grey15
    Public DefaultLineChartColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultCommentsColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultDarvasColour As Color = Spacejock.cColours.BlueInk
    Public DefaultDarvasUpperColour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultDarvasLowerColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultMOM1Colour As Color = Spacejock.cColours.BlueInk
    Public DefaultMOM2Colour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultMOM3Colour As Color = Spacejock.cColours.RedInk
    Public DefaultpBandColour As Color = Spacejock.cColours.GreenInk
    Public DefaultnBandColour As Color = Spacejock.cColours.RedInk
    Public DefaultcBandColour  = Spacejock.cColours.GreyInk
    Public DefaultLowMAColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultHighMAColour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultATRColour As Color = Spacejock.cColours.RedInk
    Public DefaultTRColour As Color = Spacejock.cColours.DarkGreenInk
    ''' <summary>
    ''' An upper bound of 12 gives 13 elements, indices 0 to 12, and each starts as Color.Empty.
    ''' LoadColours fills neither array.
    ''' </summary>
    Public DefaultMMAColour(12) As Color
    Public MMAColour(12) As Color

    Public DefaultSARInLongColour As Color = Spacejock.cColours.BlackInk
    Public DefaultSARInShortColour As Color = Spacejock.cColours.RedInk

    ''' <summary>
    ''' These four have fixed initial colours, with no Default companion and no key read in
    ''' LoadColours.
    ''' </summary>
    Public Supp1Colour As Color = Spacejock.cColours.GreenInk
    Public Supp2Colour As Color = Spacejock.cColours.DarkGreenInk
    Public Res1Colour As Color = Spacejock.cColours.RedInk
    Public Res2Colour As Color = Spacejock.cColours.DarkRedInk

    Public DefaultCandleUpColour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultCandleDownColour As Color = Spacejock.cColours.RedInk
    Public DefaultOHLCUpColour As Color = Spacejock.cColours.BlueInk
    Public DefaultOHLCDownColour As Color = Spacejock.cColours.RedInk
    Public DefaultVolumeUpColour As Color = Spacejock.cColours.GreenInk
    Public DefaultVolumeDownColour As Color = Spacejock.cColours.RedInk
    Public DefaultMAVolColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultVolumeOverlayColour As Color = Spacejock.cColours.Grey10
    Public DefaultVolumeOverlayUpColour As Color = Spacejock.cColours.FaintGreen
    Public DefaultVolumeOverlayDownColour As Color = Spacejock.cColours.FaintRed
    ''' <summary>
    ''' Serves as the fallback for VolumeMAOverlayColour when loading, even though the two names put
    ''' their words in a different order.
    ''' </summary>
    Public DefaultMAVolumeOverlayColour As Color = Spacejock.cColours.PaleGreyInk
Public DefaultForegroundColour As Color = Spacejock.cColours.BlackInk
Public DefaultBackgroundColour As Color = Spacejock.cColours.WhiteInk


  Public DefaultRSIColour As Color = Spacejock.cColours.RedInk
  Public DefaultMARSIColour As Color = Spacejock.cColours.GreenInk
  Public DefaultOBVColour As Color = Spacejock.cColours.BlackInk
    Public DefaultOBVMAColour As Color = Spacejock.cColours.GreenInk
    Public DefaultOBVTriggerColour As Color = Spacejock.cColours.BlueInk
    Public DefaultPercentDColour As Color = Spacejock.cColours.BlueInk
    Public DefaultPercentKColour As Color = Spacejock.cColours.RedInk
    Public DefaultFiColour As Color = Spacejock.cColours.LightBlueInk
    Public         DefaultFima1Colour As Color = Spacejock.cColours.RedInk
    Public DefaultFima2Colour As Color = Spacejock.cColours.BlueInk
    Public DefaultADxColour As Color = Spacejock.cColours.BlackInk
    Public DefaultMDIColour As Color = Spacejock.cColours.RedInk
    Public DefaultPDIColour As Color = Spacejock.cColours.BlueInk
    Public DefaultCVOLColour As Color = Spacejock.cColours.LightGreyInk
    Public DefaultCVOLMAColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultCCIColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultCCI2Colour As Color = Spacejock.cColours.BlueInk
    Public DefaultGannUpColour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultGannDownColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultBollLowerColour As Color = Spacejock.cColours.DarkRedInk
    Public DefaultBollMidColour As Color = Spacejock.cColours.BlueInk
    Public DefaultBollUpperColour As Color = Spacejock.cColours.DarkGreenInk
    Public DefaultLSQRColour As Color = Spacejock.cColours.PurpleInk

    Public DefaultBullColour As Color = Spacejock.cColours.PurpleInk
    Public DefaultBearColour As Color = Spacejock.cColours.OrangeInk
    Public DefaultPFUpColour As Color = Spacejock.cColours.BlueInk
    Public DefaultPFDownColour As Color = Spacejock.cColours.RedInk
    ''' <summary>
    ''' Reads each stored colour, style and thickness it lists into the active fields, using one
    ''' sGet call per field. Colours fall back to Default fields, the SMA, EMA and WMA styles fall
    ''' back to themselves, and other styles and thicknesses fall back to the literals 0 and 1. On a
    ''' reload, any field whose key is missing and whose fallback is a literal is reset.
    ''' </summary>
    Public Sub LoadColours()
        ' A run-time error jumps to FailProc, which logs it and resumes at the next statement. One
        ' bad value leaves only its own field unchanged, and the remaining fields still load.
        On Error GoTo FailProc
        'MovingAverages
        EMA1Colour = cSettings.sGet("EMA1Colour", DefaultEMA1Colour)
        EMA2Colour = cSettings.sGet("EMA2Colour", DefaultEMA2Colour)
        EMA3Colour = cSettings.sGet("EMA3Colour", DefaultEMA3Colour)
        ' Passing the field as its own fallback keeps its current value when the key is absent; on
        ' a first call, that value is the initializer.
        EMA1Style = cSettings.sGet("EMA1Style", EMA1Style)
        EMA2Style = cSettings.sGet("EMA2Style", EMA2Style)
        EMA3Style = cSettings.sGet("EMA3Style", EMA3Style)
        ' The thickness fallback is the literal 1, not DefaultThickness and not the field's
        ' initializer.
        EMA1Thickness = cSettings.sGet("EMA1Thickness", 1)
        EMA2Thickness = cSettings.sGet("EMA2Thickness", 1)
        EMA3Thickness = cSettings.sGet("EMA3Thickness", 1)
        SMA1Colour = cSettings.sGet("SMA1Colour", DefaultSMA1Colour)
        SMA2Colour = cSettings.sGet("SMA2Colour", DefaultSMA2Colour)
        SMA3Colour = cSettings.sGet("SMA3Colour", DefaultSMA3Colour)
        SMA1Style = cSettings.sGet("SMA1Style", SMA1Style)
        SMA2Style = cSettings.sGet("SMA2Style", SMA2Style)
        SMA3Style = cSettings.sGet("SMA3Style", SMA3Style)
        SMA1Thickness = cSettings.sGet("SMA1Thickness", 1)
        SMA2Thickness = cSettings.sGet("SMA2Thickness", 1)
        SMA3Thickness = cSettings.sGet("SMA3Thickness", 1)
        WMA1Colour = cSettings.sGet("WMA1Colour", DefaultWMA1Colour)
        WMA2Colour = cSettings.sGet("WMA2Colour", DefaultWMA2Colour)
        WMA3Colour = cSettings.sGet("WMA3Colour", DefaultWMA3Colour)
        WMA1Style = cSettings.sGet("WMA1Style", WMA1Style)
        WMA2Style = cSettings.sGet("WMA2Style", WMA2Style)
        WMA3Style = cSettings.sGet("WMA3Style", WMA3Style)
        WMA1Thickness = cSettings.sGet("WMA1Thickness", 1)
        WMA2Thickness = cSettings.sGet("WMA2Thickness", 1)
        WMA3Thickness = cSettings.sGet("WMA3Thickness", 1)

        'Momentums
        MOM1Colour = cSettings.sGet("MOM1Colour", DefaultMOM1Colour)
        MOM2Colour = cSettings.sGet("MOM2Colour", DefaultMOM2Colour)
        MOM3Colour = cSettings.sGet("MOM3Colour", DefaultMOM3Colour)
        BollUpperColour = cSettings.sGet("BollUpperColour", DefaultBollUpperColour)
        BollLowerColour = cSettings.sGet("BollLowerColour", DefaultBollLowerColour)
        BollMidColour = cSettings.sGet("BollMidColour", DefaultBollMidColour)
        ' The style fallback 0 is DashStyle.Solid. For example, with no BollUpperStyle stored the
        ' field becomes Solid, while a stored 4 gives DashDotDot.
        BollUpperStyle = cSettings.sGet("BollUpperStyle", 0)
        BollLowerStyle = cSettings.sGet("BollLowerStyle", 0)
        BollMidStyle = cSettings.sGet("BollMidStyle", 0)
        BollUpperThickness = cSettings.sGet("BollUpperThickness", 1)
        BollLowerThickness = cSettings.sGet("BollLowerThickness", 1)
        BollMidThickness = cSettings.sGet("BollMidThickness", 1)
        ' All five MACD colours load from keys spelled like their fields, each with its Default
        ' fallback.
        MACDHistColour = cSettings.sGet("MACDHistColour", DefaultMACDHistColour)
        MACDHistUpColour = cSettings.sGet("MACDHistUpColour", DefaultMACDHistUpColour)
        MACDHistDownColour = cSettings.sGet("MACDHistDownColour", DefaultMACDHistDownColour)
        MACDLineColour = cSettings.sGet("MACDLineColour", DefaultMACDLineColour)
        MACDSignalColour = cSettings.sGet("MACDSignalColour", DefaultMACDSignalColour)
        MACDLineStyle = cSettings.sGet("MACDLineStyle", 0)
        MACDSignalStyle = cSettings.sGet("MACDSignalStyle", 0)
        MACDLineThickness = cSettings.sGet("MACDLineThickness", 1)
        MACDSignalThickness = cSettings.sGet("MACDSignalThickness", 1)
        AroonDColour = cSettings.sGet("AroonDColour", DefaultAroonDColour)
        AroonUColour = cSettings.sGet("AroonUColour", DefaultAroonUColour)
        AroonOColour = cSettings.sGet("AroonOColour", DefaultAroonOColour)
        ' Keys are passed exactly as written, for example "nbandColour" for nBandColour. Changing
        ' a key string means values already stored under the old string are no longer asked for.
        nBandColour = cSettings.sGet("nbandColour", DefaultnBandColour)
        pBandColour = cSettings.sGet("pbandColour", DefaultpBandColour)
        cBandColour = cSettings.sGet("cbandColour", DefaultcBandColour)
        nBandStyle = cSettings.sGet("nbandStyle", 0)
        pBandStyle = cSettings.sGet("pbandStyle", 0)
        cBandStyle = cSettings.sGet("cbandStyle", 0)
        nBandThickness = cSettings.sGet("nbandThickness", 1)
        pBandThickness = cSettings.sGet("pbandThickness", 1)
        cBandThickness = cSettings.sGet("cbandThickness", 1)
        PFUpColour = cSettings.sGet("PFUpColour", DefaultPFUpColour)
        PFDownColour = cSettings.sGet("PFDownColour", DefaultPFDownColour)

        'TrendsOverlays
        HighMAColour = cSettings.sGet("highmaColour", DefaultHighMAColour)
        LowMAColour = cSettings.sGet("LowMAColour", DefaultLowMAColour)
        HighMAStyle = cSettings.sGet("highmaStyle", 0)
        LowMAStyle = cSettings.sGet("LowMAStyle", 0)
        HighMAThickness = cSettings.sGet("highmaThickness", 1)
        LowMAThickness = cSettings.sGet("LowMAThickness", 1)
        ' ATR and TR each get a colour, a style with fallback 0 (Solid) and a thickness with
        ' fallback 1.
        ATRColour = cSettings.sGet("ATRColour", DefaultATRColour)
        TRColour = cSettings.sGet("TRColour", DefaultTRColour)
        ATRStyle = cSettings.sGet("ATRStyle", 0)
        TRStyle = cSettings.sGet("TRStyle", 0)
        ATRThickness = cSettings.sGet("ATRThickness", 1)
        TRThickness = cSettings.sGet("TRThickness", 1)

        'Sar
        SARInLongColour = cSettings.sGet("SARInLongColour", DefaultSARInLongColour)
        SARInShortColour = cSettings.sGet("SARInshortColour", DefaultSARInShortColour)
    

        ' The volume and price-bar colours all fall back to their Default fields.
        MAVolColour = cSettings.sGet("MAVolColour", DefaultMAVolColour)
        VolumeOverlayColour = cSettings.sGet("VolumeoverlayColour", DefaultVolumeOverlayColour)
        VolumeOverlayUpColour = cSettings.sGet("VolumeOverlayUpColour", DefaultVolumeOverlayUpColour)
        VolumeOverlayDownColour = cSettings.sGet("VolumeOverlayDownColour", DefaultVolumeOverlayDownColour)
        VolumeMAOverlayColour = cSettings.sGet("VolumeMAOverlayColour", DefaultMAVolumeOverlayColour)
        VolumeUpColour = cSettings.sGet("VolumeUpColour", DefaultVolumeUpColour)
        VolumeDownColour = cSettings.sGet("VolumeDownColour", DefaultVolumeDownColour)
        CandleUpColour = cSettings.sGet("CandleUpColour", DefaultCandleUpColour)
        CandleDownColour = cSettings.sGet("CandleDownColour", DefaultCandleDownColour)
        OHLCUpColour = cSettings.sGet("OHLCUpColour", DefaultOHLCUpColour)
        OHLCDownColour = cSettings.sGet("OHLCDownColour", DefaultOHLCDownColour)
        GridLinesColour = cSettings.sGet("GridLinesColour", DefaultGridLinesColour)
        CommentsColour = cSettings.sGet("CommentsColour", DefaultCommentsColour)

        LineChartColour = cSettings.sGet("LineChartColour", DefaultLineChartColour)
        ' These load from "BackGroundColour" and "ForeGroundColour". If either sGet fails, the
        ' field keeps its previous value, which on a first call is Color.Empty because neither
        ' field has an initializer.
        BackgroundColour = cSettings.sGet("BackGroundColour", DefaultBackgroundColour)
        ForegroundColour = cSettings.sGet("ForeGroundColour", DefaultForegroundColour)

        'Other Potential Colours
        RSIColour = cSettings.sGet("RSIColour", DefaultRSIColour)
        MARSIColour = cSettings.sGet("MARSIColour", DefaultMARSIColour)
        RSIStyle = cSettings.sGet("RSIStyle", 0)
        MARSIStyle = cSettings.sGet("MARSIStyle", 0)
        RSIThickness = cSettings.sGet("RSIThickness", 1)
        MARSIThickness = cSettings.sGet("MARSIThickness", 1)
        OBVColour = cSettings.sGet("OBVColour", DefaultOBVColour)
        OBVMAColour = cSettings.sGet("OBVMAColour", DefaultOBVMAColour)
        OBVTriggerColour = cSettings.sGet("OBVTriggerColour", DefaultOBVTriggerColour)
        OBVStyle = cSettings.sGet("OBVStyle", 0)
        OBVMAStyle = cSettings.sGet("OBVMAStyle", 0)
        OBVTriggerStyle = cSettings.sGet("OBVTriggerStyle", 0)
        OBVThickness = cSettings.sGet("OBVThickness", 1)
        OBVMAThickness = cSettings.sGet("OBVMAThickness", 1)
        OBVTriggerThickness = cSettings.sGet("OBVTriggerThickness", 1)
        ' ADx, PDI and MDI are read in colour, style, thickness order, but no call depends on an
        ' earlier one.
        ADxColour = cSettings.sGet("ADxColour", DefaultADxColour)
        PDIColour = cSettings.sGet("PDIColour", DefaultPDIColour)
        MDIColour = cSettings.sGet("MDIColour", DefaultMDIColour)
        ADxStyle = cSettings.sGet("ADxStyle", 0)
        PDIStyle = cSettings.sGet("PDIStyle", 0)
        MDIStyle = cSettings.sGet("MDIStyle", 0)
        ADxThickness = cSettings.sGet("ADxThickness", 1)
        PDIThickness = cSettings.sGet("PDIThickness", 1)
        MDIThickness = cSettings.sGet("MDIThickness", 1)
        ' CompareToColour is loaded here, but this method does not read CompareToStyle or
        ' CompareToThickness.
        CompareToColour = cSettings.sGet("CompareToColour", DefaultCompareToColour)
        PercentDColour = cSettings.sGet("PercentDColour", DefaultPercentDColour)
        PercentKColour = cSettings.sGet("PercentKColour", DefaultPercentKColour)
        PercentDStyle = cSettings.sGet("PercentDStyle", 0)
        PercentKStyle = cSettings.sGet("PercentKStyle", 0)
        PercentDThickness = cSettings.sGet("PercentDThickness", 1)
        PercentKThickness = cSettings.sGet("PercentKThickness", 1)
        FiColour = cSettings.sGet("FiColour", DefaultFiColour)
        Fima1Colour = cSettings.sGet("Fima1Colour", DefaultFima1Colour)
        Fima2Colour = cSettings.sGet("Fima2Colour", DefaultFima2Colour)
        ' The CVOL keys are written "Cvol" and "Cvolma", not with the field names' capitals.
        CVOLColour = cSettings.sGet("CvolColour", DefaultCVOLColour)
        CVOLMAColour = cSettings.sGet("CvolmaColour", DefaultCVOLMAColour)
        ' Call order here does not matter. Each call reads one key into one field, and none uses
        ' another field this method loads.
        DarvasColour = cSettings.sGet("DarvasColour", DefaultDarvasColour)
        DarvasUpperColour = cSettings.sGet("DarvasUpperColour", DefaultDarvasUpperColour)
        DarvasLowerColour = cSettings.sGet("DarvasLowerColour", DefaultDarvasLowerColour)
        CVOLStyle = cSettings.sGet("CvolStyle", 0)
        CVOLMAStyle = cSettings.sGet("CvolmaStyle", 0)
        CVOLThickness = cSettings.sGet("CvolThickness", 1)
        CVOLMAThickness = cSettings.sGet("CvolmaThickness", 1)
        CCIColour = cSettings.sGet("CCIColour", DefaultCCIColour)
        CCI2Colour = cSettings.sGet("CCI2Colour", DefaultCCI2Colour)
        CCIStyle = cSettings.sGet("CCIStyle", 0)
        CCI2Style = cSettings.sGet("CCI2Style", 0)
        CCIThickness = cSettings.sGet("CCIThickness", 1)
        CCI2Thickness = cSettings.sGet("CCI2Thickness", 1)
        GannUpColour = cSettings.sGet("GannUpColour", DefaultGannUpColour)
        GannDownColour = cSettings.sGet("GannDownColour", DefaultGannDownColour)
        ' LSQR gets a colour, style and thickness, with fallbacks DefaultLSQRColour, Solid and 1.
        LSQRColour = cSettings.sGet("LSQRColour", DefaultLSQRColour)
        LSQRStyle = cSettings.sGet("LSQRStyle", 0)
        LSQRThickness = cSettings.sGet("LSQRThickness", 1)
        ' Bull and bear colours are the last values read before the normal exit.
        BullColour = cSettings.sGet("BullColour", DefaultBullColour)
        BearColour = cSettings.sGet("BearColour", DefaultBearColour)
' Ends the normal path so that control does not fall into the handler below.
Exit Sub
FailProc:
' Records the current Err object together with this method's reflection information.
cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
' Returns to the statement after the one that raised the error, so loading continues with the next
' field.
Resume Next
End Sub

    
End Module
