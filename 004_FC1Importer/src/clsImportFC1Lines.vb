' Loads a company's saved chart drawings and chart comments from text files in one folder and
' attaches them to the company object. LoadLines first clears the company's existing lines. It
' then reads the ticker's plain file and its "CMT_" file as Japanese-candle drawings, followed by
' any "ticker_suffix" files whose suffix gives the chart type. Every file goes through
' LoadLinesOrComments, which parses one comma-separated record per text line, maps a mode word to
' a line mode and hands finished lines to cCompany.AddLine. Failures are logged per file, so one
' bad file does not stop the others.
Imports System.IO
Imports System.Drawing

Public Class clsImportFC1Lines
    Public Sub LoadLines(ByVal LinesPath As String, ByRef cCompany As CompanyDB2.clsCompany)
        Dim Filename As String
        Dim FilenameCMT As String
        Dim Ticker As String

        ' Clearing first means the company ends up holding only what these files contain, not a
        ' merge with lines it already had.
        cCompany.ClearLines()
        ' The cleaned code is used only to build and match file names; the stored lines take the
        ' raw cCompany.Ticker.
        Ticker = FCGlobals.FCSubs.CleanStockCode(cCompany.Ticker)

        Filename = Path.Combine(LinesPath, Ticker + ".txt")
        FilenameCMT = Path.Combine(LinesPath, "CMT_" + Ticker + ".txt")

        Try
            If SJVars.clsShared.cFile.FileExists(Filename) Then
                LoadLinesOrComments(cCompany, Filename, FCGlobals.eChartTypes.ctJapaneseCandle)
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(Filename, "", "")
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Try
            If SJVars.clsShared.cFile.FileExists(FilenameCMT) Then
                LoadLinesOrComments(cCompany, FilenameCMT, FCGlobals.eChartTypes.ctJapaneseCandle)
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(FilenameCMT, "", "")
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            'Custom Charts
            Dim FileArray As Collection
            FileArray = New Collection
            SJVars.clsShared.cFile.FillFiles(LinesPath, "*.txt", FileArray)
            Dim FileOnlyNoExt As String
            Dim I As Integer
            Dim ChartType As FCGlobals.eChartTypes
            'remove all but lines relating to the current ticker
            For I = FileArray.Count To 1 Step -1
                Filename = FileArray.Item(I)
                If Filename.ToLower.Contains(Ticker.ToLower) = False Then
                    FileArray.Remove(I)
                ElseIf SJVars.clsShared.cFile.FileOnly(Filename).ToLower.StartsWith(Ticker.ToLower + "_") = False Then
                    FileArray.Remove(I)
                End If
            Next
            For I = FileArray.Count To 1 Step -1
                Filename = FileArray.Item(I)
                FileOnlyNoExt = SJVars.clsShared.cFile.FileOnly(Filename)
                FileOnlyNoExt = SJVars.clsShared.cFile.FileWithoutExt(FileOnlyNoExt)
                Dim p As Integer
                ' The chart type is the text after the last underscore. For example, "ABC_3.txt"
                ' gives "ABC_3", p = 4 and suffix "3". A ticker that itself contains underscores
                ' still works because only the last underscore counts.
                p = InStrRev(FileOnlyNoExt, "_")
                If p > 0 Then
                    Filename = Path.Combine(LinesPath, Filename)
                    Try
                        ' The suffix string is converted implicitly to the enum. A suffix that is
                        ' not a number throws here, and only that file is skipped and logged.
                        ChartType = Mid(FileOnlyNoExt, p + 1)
                        LoadLinesOrComments(cCompany, Filename, ChartType)
                    Catch ex As Exception
                        SJVars.clsShared.cLog.AddAction(Filename, "", "")
                        SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                    End Try
                End If
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Each text line is one record: x1 and x2 as OLE Automation dates, y1 and y2, then mode and
    ''' colour for line files, or colour and text for "CMT_" files. Any exception ends parsing of
    ''' this file, but lines already passed to AddLine stay on the company.
    ''' </summary>
    Private Sub LoadLinesOrComments(ByRef cCompany As CompanyDB2.clsCompany, ByVal LinesFile As String, ByVal ChartType As FCGlobals.eChartTypes)
        Dim Temp As String
        Dim Line As Lines.clsLine
        Dim Vals() As String
        Dim Vals2() As String
        Dim Item As String
        Dim x1 As DateTime
        Dim x2 As DateTime
        Dim y1 As Double
        Dim y2 As Double
        Dim lColours As Collection
        Dim bCMT As Boolean
        Dim IsAPF As Boolean
        Dim LineColour As Color
        Dim Mode As String

        Try
            Temp = ""
            Line = New Lines.clsLine
            lColours = New Collection
            ' This case-sensitive prefix test selects the comment layout for the whole file.
            If SJVars.clsShared.cFile.FileOnly(LinesFile).StartsWith("CMT_") Then bCMT = True
            SJVars.clsShared.cFile.LoadTextFile(LinesFile, Temp, False)
            Line.ChartType = ChartType
            Vals = Split(Temp, vbCrLf)
            IsAPF = False
            For Each Item In Vals
                If bCMT Then
                    ' A limit of six fields keeps any commas inside the comment text as part of
                    ' the sixth field.
                    Vals2 = Split(Item, ",", 6)
                Else
                    Vals2 = Split(Item, ",")
                End If
                ' Text lines with fewer than five fields are skipped, such as the empty piece
                ' after a final CRLF.
                If Vals2.Length >= 5 Then
                    ' While an APF drawing is half-built, the same object is kept so the next
                    ' record can complete it.
                    If IsAPF = False Then
                        Line = New Lines.clsLine
                        Line.Tickercode = cCompany.Ticker
                        Line.ChartType = ChartType
                    End If
                    ' The string fields convert implicitly to Double before FromOADate; the
                    ' fractional part is the time of day, so .5 is noon.
                    x1 = DateTime.FromOADate(Vals2(0))
                    x2 = DateTime.FromOADate(Vals2(1))
                    y1 = Val(Vals2(2))
                    y2 = Val(Vals2(3))

                    If bCMT Then
                        Line.Mode = Lines.eLineModes.eComment
                        Line.Desc = If(Vals2.Length > 5, Vals2(5), "")
                        LineColour = Color.FromArgb(Vals2(4))
                        Mode = "COMMENT"
                    Else
                        Mode = Vals2(4).ToUpper
                        ' When a line record has only five fields, the colour defaults to "0".
                        LineColour = Color.FromArgb(If(Vals2.Length > 5, Vals2(5), "0"))
                    End If

                    ' An ARGB of 0 is fully transparent black, so it is replaced with opaque black
                    ' to keep the drawing visible.
                    If LineColour.ToArgb = 0 Then LineColour = Color.Black
                    Line.Colour = LineColour

                    ' On the second APF record, points 0 and 1 from the first record are left
                    ' intact; the new values go into points 2 and 3 below.
                    If IsAPF = False Then
                        Line.cX(0) = x1
                        Line.cX(1) = x2
                        Line.cY(0) = y1
                        Line.cY(1) = y2
                    End If

                    ' Unknown modes, including "APF", fall through to ePlain here. APF is set
                    ' separately below.
                    Select Case Mode
                        Case "TRUE"
                            Line.Mode = Lines.eLineModes.eInfinite
                        Case "HFIB"
                            Line.Mode = Lines.eLineModes.eHFib
                        Case "BOX"
                            Line.Mode = Lines.eLineModes.eBox
                        Case "FAN"
                            Line.Mode = Lines.eLineModes.eFan
                        Case "PARALLEL"
                            Line.Mode = Lines.eLineModes.eParallel
                        Case "ARC"
                            Line.Mode = Lines.eLineModes.eArc
                        Case "CIRCLE"
                            Line.Mode = Lines.eLineModes.eCircle
                        Case "ELLIPSE"
                            Line.Mode = Lines.eLineModes.eEllipse
                        Case "FALSE"
                            Line.Mode = Lines.eLineModes.ePlain
                        Case "COMMENT"
                            Line.Mode = Lines.eLineModes.eComment
                        Case Else
                            Line.Mode = Lines.eLineModes.ePlain
                    End Select

                    ' An APF drawing spans two consecutive records. The first stores points 0 and
                    ' 1 and is held back; the second supplies points 2 and 3 and triggers AddLine.
                    ' If the file ends after the first record, that drawing is not added. The
                    ' second record's colour replaces the first's.
                    If IsAPF = False Then
                        If Mode = "APF" Then
                            IsAPF = True
                            Line.Mode = Lines.eLineModes.eAPF
                        Else
                            cCompany.AddLine(Line)
                        End If
                    Else
                        'this is next part of the APF line
                        Line.cX(2) = x1
                        Line.cX(3) = x2
                        Line.cY(2) = y1
                        Line.cY(3) = y2
                        ' Set again because the Select above turned the second record's mode word
                        ' into ePlain.
                        Line.Mode = Lines.eLineModes.eAPF
                        IsAPF = False
                        cCompany.AddLine(Line)
                    End If
                End If
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
