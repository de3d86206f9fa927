' Writes the shared company collection cCo out to text files in five layouts: a fixed fundamentals
' CSV, a header-tagged export whose values are read by property name, sector and code pairs,
' title/ticker/bourse lines, and a plain list of codes. Every export follows the same sequence:
' show the busy cursor, open a writer through CreateOutputFile, loop over cCo raising Progress
' with a running count, close the writer, raise a final Progress with counts 1 and 1, then restore
' the cursor at PROC_EXIT. The two fundamentals exports re-raise errors to the caller, while the
' other three show them to the user.
Option Strict Off
Option Explicit On

Imports CompanyDB2.clsShared

Public Class clsExportOther

    ''' <summary>
    ''' Inside the loops Status is empty and only the counts change. The closing call carries the
    ''' result message with 1 of 1, so a listener can show completion. TotalCount is cCo.Count,
    ''' which includes deleted companies, so where those are skipped CurrentCount can stop below
    ''' TotalCount.
    ''' </summary>
    Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    ''' <summary>
    ''' Writes one line per non-deleted company with twelve fields in a fixed order and no header
    ''' row.
    ''' </summary>
    Public Sub ExportFundamentals(ByVal Filename As String)

        Dim Cp As CompanyDB2.clsCompany
        Dim iCount As Integer
        Dim iTotal As Integer
        Dim sw As System.IO.StreamWriter

        On Error GoTo ERR_HANDLER

        SJVars.clsShared.cSubs.BusyMouse()

        sw = SJVars.clsShared.cFile.CreateOutputFile(Filename)

        If sw IsNot Nothing Then

            iTotal = cCo.Count

            For Each Cp In cCo

                If Not Cp.Deleted Then
                    iCount = iCount + 1
                    RaiseEvent Progress("", iCount, iTotal)

                    sw.Write(Cp.Ticker & ",")
                    ' The title is quoted and its commas are turned into spaces, so the field can
                    ' never split the record into extra columns.
                    sw.Write("""" & Replace(SJVars.clsShared.cText.TrimcTrim(Cp.Title), ",", " ") & """,")
                    sw.Write(Format(Cp.ROE) & ",")
                    sw.Write(Format(Cp.EPSGrowth) & ",")
                    sw.Write(Format(Cp.NTA) & ",")
                    ' This value is the zero point of an OLE Automation date. It is written as 0
                    ' rather than as a date; any other date becomes eight digits, year then month
                    ' then day.
                    If Cp.ExDivDate = #12/30/1899# Then
                        sw.Write("0,")
                    Else
                        sw.Write(Format(Cp.ExDivDate, "yyyyMMdd") & ",")
                    End If
                    sw.Write(Format(Cp.Earnings) & ",")
                    sw.Write(Format(Cp.PE) & ",")
                    sw.Write(Format(Cp.Dividend) & ",")
                    sw.Write(Format(Cp.Yield) & ",")

                    sw.Write(Format(Cp.LastNTA) & ",")

                    ' The last field uses WriteLine, so the record ends without a trailing comma.
                    sw.WriteLine(Format(Cp.DebtEquity))

                End If
            Next

            sw.Close()

            RaiseEvent Progress("Exported to " & SJVars.clsShared.cFile.FileExPath(Filename), 1, 1)

        Else

            RaiseEvent Progress("Unable to create output file", 1, 1)

        End If

PROC_EXIT:

        SJVars.clsShared.cSubs.NormalMouse()

        Exit Sub

' The cursor is restored and the writer closed first, because Err.Raise leaves the method and
' PROC_EXIT is never reached. The method name is passed as the error source for the caller.
ERR_HANDLER:

        SJVars.clsShared.cSubs.NormalMouse()
        Cp = Nothing
        If sw IsNot Nothing Then
            sw.Close()
        End If

        Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)

    End Sub

    ''' <summary>
    ''' Writes a header of property names in angle brackets, then one row per company. Deleted
    ''' companies are included here, and each value is read by name through CallByName.
    ''' </summary>
    Public Sub NewExportFundamentals(ByVal Filename As String)

        Dim Cp As CompanyDB2.clsCompany
        Dim iCount As Integer
        Dim iCol As Integer
        Dim iTotal As Integer
        Dim Cols As Collection
        Dim sw As System.IO.StreamWriter

        On Error GoTo ERR_HANDLER

        SJVars.clsShared.cSubs.BusyMouse()

        sw = SJVars.clsShared.cFile.CreateOutputFile(Filename)

        If sw IsNot Nothing Then

            iTotal = cCo.Count

            ' The order of this collection fixes the column order of both the header and the data
            ' rows. Each name must match a readable member of clsCompany for CallByName to fetch
            ' it.
            Cols = New Collection
            Cols.Add("TICKER")
            Cols.Add("DebtEquity")
            Cols.Add("Dividend")
            Cols.Add("Dividend2")
            Cols.Add("Earnings")
            Cols.Add("EPSGrowth")
            Cols.Add("ExDivDate")
            Cols.Add("ExDivDate2")
            Cols.Add("Held")
            Cols.Add("ImportFile")
            Cols.Add("IssuedShares")
            Cols.Add("LastImported")
            Cols.Add("LastNTA")
            Cols.Add("NTA")
            Cols.Add("OptionsExercise")
            Cols.Add("OptionsExpiry")
            Cols.Add("OptionsIssued")
            Cols.Add("OptionsType")
            Cols.Add("PE")
            Cols.Add("ROE")
            Cols.Add("Sector")
            Cols.Add("SizerPositionSize")
            Cols.Add("Title")
            Cols.Add("Yield")
            Cols.Add("CGVI")

            ' Collection indexes start at 1. The first Count-1 names are written with a trailing
            ' comma, and the last is written by WriteLine so the line ends cleanly.
            For iCol = 1 To Cols.Count - 1
                sw.Write("<" & Cols(iCol) & ">,")
            Next
            sw.WriteLine("<" & Cols(Cols.Count) & ">")

            For Each Cp In cCo

                iCount = iCount + 1
                RaiseEvent Progress("", iCount, iTotal)

                For iCol = 1 To Cols.Count - 1
                    ' Data values are separated by a comma and a space, while the header uses a
                    ' bare comma.
                    sw.Write(CallByName(Cp, Cols(iCol), CallType.Get) & ", ")
                Next
                ' When the For loop ends, iCol equals Cols.Count, so this reads the last column.
                ' With 25 names, the loop runs from 1 to 24 and this line reads column 25.
                sw.WriteLine(CallByName(Cp, Cols(iCol), CallType.Get))

            Next

            sw.Close()

            RaiseEvent Progress("Exported to " & SJVars.clsShared.cFile.FileExPath(Filename), 1, 1)

        Else

            RaiseEvent Progress("Unable to create output file", 1, 1)

        End If

PROC_EXIT:

        SJVars.clsShared.cSubs.NormalMouse()

        Exit Sub

ERR_HANDLER:

        ' For error 449 a 0 placeholder is written. Resume Next then continues after the statement
        ' that failed, so the rest of the row is still written.
        If Err.Number = 449 Then
            sw.Write("0,")
            Resume Next
        End If

        If sw IsNot Nothing Then
            sw.Close()
        End If
        SJVars.clsShared.cSubs.NormalMouse()
        Cp = Nothing

        Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)

    End Sub

    ''' <summary>
    ''' Writes the sector and stock code of each non-deleted company to MySectors.txt in DATAPATH.
    ''' The clsCompany created here is replaced by the loop variable.
    ''' </summary>
    Public Sub ExportSectors()

        Dim Cp As CompanyDB2.clsCompany
        Dim iCount As Integer
        Dim iTotal As Integer
        Dim sw As System.IO.StreamWriter

        On Error GoTo ERR_HANDLER

        Cp = New CompanyDB2.clsCompany

        SJVars.clsShared.cSubs.BusyMouse()

        sw = SJVars.clsShared.cFile.CreateOutputFile(System.IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "MySectors.txt"))

        If sw IsNot Nothing Then

            iTotal = cCo.Count

            For Each Cp In cCo

                If Not Cp.Deleted Then
                    iCount = iCount + 1
                    RaiseEvent Progress("", iCount, iTotal)

                    ' Blank sectors and a lone "-" are skipped. The comparison trims the sector,
                    ' but the sector is written untrimmed.
                    If Trim(Cp.Sector) <> "" And Trim(Cp.Sector) <> "-" Then
                        sw.Write(Cp.Sector & ",")
                        sw.WriteLine(Cp.StockCode)
                    End If

                End If

            Next

            sw.Close()

            RaiseEvent Progress("Sectors exported to 'MySectors.txt'", 1, 1)

        Else

            RaiseEvent Progress("Unable to create output file", 1, 1)

        End If

PROC_EXIT:

        SJVars.clsShared.cSubs.NormalMouse()

        Exit Sub

ERR_HANDLER:

        If sw IsNot Nothing Then
            sw.Close()
        End If
        ' Errors are shown to the user, not raised. Resume PROC_EXIT then ends the export
        ' once the error has been shown.
        SJVars.clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Writes title, ticker and the given bourse name for each non-deleted company to AllTitles.sym
    ''' in DATAPATH.
    ''' </summary>
    Public Sub ExportTitles(ByVal CurrentBourse As String)

        Dim Cp As CompanyDB2.clsCompany
        Dim iCount As Integer
        Dim iTotal As Integer
        Dim sw As System.IO.StreamWriter

        On Error GoTo ERR_HANDLER

        Cp = New CompanyDB2.clsCompany

        SJVars.clsShared.cSubs.BusyMouse()

        sw = SJVars.clsShared.cFile.CreateOutputFile(System.IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "AllTitles.sym"))

        If sw IsNot Nothing Then

            iTotal = cCo.Count

            For Each Cp In cCo

                If Not Cp.Deleted Then
                    iCount = iCount + 1
                    RaiseEvent Progress("", iCount, iTotal)

                    ' Commas in the title become spaces, so every line keeps exactly three fields.
                    sw.Write(Replace(SJVars.clsShared.cText.TrimcTrim(Cp.Title), ",", " ") & ",")
                    sw.Write(Cp.Ticker & ",")
                    sw.WriteLine(CurrentBourse)

                End If

            Next

            sw.Close()

            Cp = Nothing

            RaiseEvent Progress("Titles exported to 'AllTitles.sym'", 1, 1)

        Else

            RaiseEvent Progress("Unable to create output file", 1, 1)

        End If

PROC_EXIT:

        SJVars.clsShared.cSubs.NormalMouse()

        Exit Sub

ERR_HANDLER:

        If sw IsNot Nothing Then
            sw.Close()
        End If
        SJVars.clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume PROC_EXIT


    End Sub

    ''' <summary>
    ''' Writes only the stock code of each non-deleted company, one per line, to Allcodes.csv in
    ''' DATAPATH.
    ''' </summary>
    Public Sub ExportTickers()

        Dim Cp As CompanyDB2.clsCompany
        Dim iCount As Integer
        Dim iTotal As Integer
        Dim sw As System.IO.StreamWriter

        On Error GoTo ERR_HANDLER

        Cp = New CompanyDB2.clsCompany

        SJVars.clsShared.cSubs.BusyMouse()

        sw = SJVars.clsShared.cFile.CreateOutputFile(System.IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "Allcodes.csv"))

        If sw IsNot Nothing Then

            iTotal = cCo.Count

            For Each Cp In cCo

                If Not Cp.Deleted Then
                    iCount = iCount + 1
                    RaiseEvent Progress("", iCount, iTotal)

                    sw.WriteLine(Cp.StockCode)

                End If

            Next

            sw.Close()

            RaiseEvent Progress("Tickers exported to 'AllCodes.csv'", 1, 1)

        Else

            RaiseEvent Progress("Unable to create output file", 1, 1)

        End If

PROC_EXIT:

        SJVars.clsShared.cSubs.NormalMouse()

        Exit Sub

ERR_HANDLER:

        If sw IsNot Nothing Then
            sw.Close()
        End If
        SJVars.clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume PROC_EXIT


    End Sub

End Class
