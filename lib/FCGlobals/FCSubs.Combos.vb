''' <summary>
''' The span and frequency lists of the chart windows, and the menu and key helpers they use.
''' </summary>
Partial Public Module FCSubs
    ''' <summary>
    ''' End-of-day spans, eSpan.MONTH first: SpanNames(Span - 1).
    ''' </summary>
    Public ReadOnly SpanNames() As String = {"1 Month", "2 Months", "3 Months", "4 Months", "5 Months", "6 Months", "9 Months", "10 Months",
        "1 Year", "18 Months", "2 Years", "3 Years", "5 Years", "7 Years", "10 Years", "All", "50 Bars", "100 Bars", "250 Bars", "500 Bars", "750 Bars", "1200 Bars"}

    ''' <summary>
    ''' Intraday spans, the one after eSpan.Minutes10 first: IntraDaySpanNames(Span - Minutes10 - 1).
    ''' </summary>
    Public ReadOnly IntraDaySpanNames() As String = {"1 Day", "2 Days", "3 Days", "1 Week", "All"}

    ''' <summary>
    ''' End-of-day frequencies by their value; entry 0 switches the list to intraday.
    ''' </summary>
    Public ReadOnly FreqNames() As String = {"Intraday...", "Daily", "Weekly", "Monthly", "Yearly"}

    ''' <summary>
    ''' Intraday frequencies, eFrequency.OneMinute at 1: IntradayFreqNames(Frequency - OneMinute + 1);
    ''' entry 0 switches the list back to end of day.
    ''' </summary>
    Public ReadOnly IntradayFreqNames() As String = {"End of day...", "1 Minute", "2 Minutes", "3 Minutes", "5 Minutes", "10 Minutes",
        "15 Minutes", "30 Minutes", "1 Hour", "2 Hours", "12 Hours"}

    Public Sub FillSpanCombo(ByVal cmb As ComboBox, ByVal Intraday As Boolean)
        cmb.Items.Clear()
        cmb.Items.AddRange(If(Intraday, IntraDaySpanNames, SpanNames))
    End Sub

    Public Sub SelectSpanInCombo(ByVal cmb As ComboBox, ByVal Intraday As Boolean, ByVal Span As eSpan)
        Dim Index As Integer = If(Intraday, Span - eSpan.Minutes10 - 1, Span - 1)
        If Index >= 0 And Index < cmb.Items.Count Then cmb.SelectedIndex = Index
    End Sub

    ''' <summary>
    ''' The span picked in a list filled by FillSpanCombo; NotSet when none is picked.
    ''' </summary>
    Public Function GetSpan(ByVal Intraday As Boolean, ByVal cmb As ComboBox) As eSpan
        If cmb.SelectedIndex < 0 Then Return eSpan.NotSet
        Return If(Intraday, eSpan.Minutes10 + 1 + cmb.SelectedIndex, eSpan.MONTH + cmb.SelectedIndex)
    End Function

    Public Sub FillFrequency(ByVal cmb As ComboBox, ByVal Intraday As Boolean)
        cmb.Items.Clear()
        cmb.Items.AddRange(If(Intraday, IntradayFreqNames, FreqNames))
    End Sub

    Public Sub SelectFrequencyInCombo(ByVal cmb As ComboBox, ByVal Freq As eFrequency)
        Dim Index As Integer = If(IntradayFrequency(Freq), Freq - eFrequency.OneMinute + 1, Freq)
        If Index >= 0 And Index < cmb.Items.Count Then cmb.SelectedIndex = Index
    End Sub

    ''' <summary>
    ''' The frequency picked in a list filled by FillFrequency: 0 (NotSet) for the entry that
    ''' switches lists; Daily or OneMinute when none is picked.
    ''' </summary>
    Public Function GetFrequency(ByVal Intraday As Boolean, ByVal cmb As ComboBox) As eFrequency
        If cmb.SelectedIndex < 0 Then Return If(Intraday, eFrequency.OneMinute, eFrequency.Daily)
        If cmb.SelectedIndex = 0 Then Return eFrequency.NotSet
        Return If(Intraday, eFrequency.OneMinute + cmb.SelectedIndex - 1, CType(cmb.SelectedIndex, eFrequency))
    End Function

    ''' <summary>
    ''' Marks the menu items that the edition switches off as " (Pro only)", in submenus too, and
    ''' takes the mark off items that are on again.
    ''' </summary>
    Public Sub MarkProMenuItems(ByVal Items As ToolStripItemCollection)
        Const Mark As String = " (Pro only)"
        For Each Item As ToolStripItem In Items
            If TypeOf Item Is ToolStripSeparator Then Continue For
            If Not Item.Enabled And Not Item.Text.EndsWith(Mark) Then Item.Text &= Mark
            If Item.Enabled And Item.Text.EndsWith(Mark) Then Item.Text = Item.Text.Substring(0, Item.Text.Length - Mark.Length)
            If TypeOf Item Is ToolStripMenuItem Then MarkProMenuItems(CType(Item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub

    Public Function AltKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Alt) = Keys.Alt
    End Function
End Module
