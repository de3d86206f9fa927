' Indexes, stores and shares the company lists. clsCompanyIndex keeps a sorted array of every
' company's Ticker for case-insensitive lookup and wrap-around stepping by 0-based position, and
' CreateIndex must run before its other members. clsCXML loads and saves a clsCompanies collection
' as XML text, logging errors and carrying on where it can. clsShared exposes the process-wide
' company collections and their readers and writers as shared fields.
Imports FCGlobals
Imports Spacejock
Imports SJVars.clsShared

Public Class clsCompanyIndex

    Private TickerIndex() As String
    ''' <summary>
    ''' Lowercased target read by MatchTicker, because the FindIndex predicate receives only the
    ''' element.
    ''' </summary>
    Private LookForTicker As String = ""

    Public Sub CreateIndex()
        ' Includes deleted companies; the array is sized to the full count and sorted with the
        ' default string comparer.
        ReDim TickerIndex(clsShared.cCo.Count - 1)
        Dim X As Integer
        Dim CurrentCompany As clsCompany
        For Each CurrentCompany In clsShared.cCo
            TickerIndex(X) = CurrentCompany.Ticker
            X += 1
        Next
        Array.Sort(TickerIndex)
    End Sub

    ''' <summary>
    ''' Linear, case-insensitive search that returns the 0-based position, or -1 when absent.
    ''' </summary>
    Public Function FindTicker(ByVal Ticker As String) As Integer
        LookForTicker = Ticker.ToLower
        FindTicker = Array.FindIndex(TickerIndex, AddressOf MatchTicker)
    End Function

    Private Function MatchTicker(ByVal S As String) As Boolean
        If S.ToLower = LookForTicker Then
            MatchTicker = True
        Else
            MatchTicker = False
        End If
    End Function

    Public Function PrevIndex(ByVal Index As Integer) As Integer
        ' For -1 the function exits with the Integer default, 0. Otherwise it wraps around: with
        ' five tickers, PrevIndex(0) is 4.
        If Index = -1 Then Exit Function
        If Index = 0 Then
            Return TickerIndex.Length - 1
        Else
            Return Index - 1
        End If
    End Function

    Public Function NextIndex(ByVal Index As Integer) As Integer
        ' With five tickers, NextIndex(4) wraps to 0; an input of -1 again returns 0.
        If Index = -1 Then Exit Function
        If Index = TickerIndex.Length - 1 Then
            Return 0
        Else
            Return Index + 1
        End If
    End Function

    Public Function TickerByIndex(ByVal Index As Integer) As String
        ' Any index outside the array returns an empty string through the catch.
        Try
            TickerByIndex = TickerIndex(Index)
        Catch ex As Exception
            TickerByIndex = ""
        End Try
    End Function

End Class

Public Class clsCXML

    Public Sub New()
    End Sub

    Public Function ReadDatabase(ByRef cC As clsCompanies, ByVal CompanyFilename As String) As Boolean

        Dim CurrentCompany As clsCompany
        Dim TempList() As String
        Dim X As Integer
        Dim CoData As String

        Try
            ' Clearing first means that a missing or unreadable file leaves cC empty.
            cC.Clear()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        If Not cFile.FileExists(CompanyFilename) Then
            cLog.AddAction("Company database " & CompanyFilename & " not found.", "", "")
            ' Returns False here, since the result has not yet been set.
            Exit Function
        End If

        ReadDatabase = True
        ' Starts as a one-element empty list, so the loop below adds nothing if extraction throws,
        ' yet the result stays True.
        ReDim TempList(0)
        CoData = ""

        Try
            If Not cFile.ReadTextAuto(CompanyFilename, CoData, True) Then
                ReadDatabase = False
                cLog.AddAction("Unable to load project file " & CompanyFilename, "", "")
                Exit Function
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            ReadDatabase = False
            Exit Function
        End Try

        Try
            cHtml.ExtractXMLArray(CoData, "<COMPANIES>", "</COMPANIES>", "</COMPANY>", TempList)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        For X = 0 To TempList.Length - 1
            Try
                ' Only pieces containing <COMPANY>, compared case-insensitively, are parsed. A
                ' record whose CreateFromXML fails or throws is dropped without changing the
                ' result.
                If InStr(1, TempList(X), "<COMPANY>", CompareMethod.Text) > 0 Then
                    CurrentCompany = New clsCompany
                    If CurrentCompany.CreateFromXML(TempList(X)) Then
                        cC.Add(CurrentCompany)
                    End If
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        Next

        TempList = Nothing

    End Function

    Public Function WriteDatabase(ByRef cC As clsCompanies, ByVal CompanyFilename As String) As Boolean
        Dim CurrentCompany As clsCompany
        Dim SaveText As New System.Text.StringBuilder
        ' Writes the layout ReadDatabase looks for: company XML inside <COMPANIES>, wrapped in an
        ' <FCHARTS2> root.
        SaveText.AppendLine(cHtml.XMLHeader)
        SaveText.AppendLine("<FCHARTS2>")
        SaveText.AppendLine("<COMPANIES>")
        For Each CurrentCompany In cC
            ' Deleted companies are not written, so they are gone after the next load; a company
            ' whose XML throws is logged and left out.
            If CurrentCompany.Deleted Then Continue For
            Try
                SaveText.AppendLine(CurrentCompany.DataAsXML)
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        Next
        SaveText.AppendLine("</COMPANIES>")
        SaveText.AppendLine("</FCHARTS2>")
        Try
            ' If writing throws, the result stays at its default, False.
            WriteDatabase = cFile.WriteTextFile(CompanyFilename, SaveText.ToString, True)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

End Class

Public Class clsShared
    Inherits SJVars.clsShared

    ''' <summary>
    ''' Master company list that clsTickers and clsCompanyIndex iterate.
    ''' </summary>
    Public Shared cCo As New clsCompanies
    Public Shared CoDB As New clsCXML

    ' companies with securities
    Public Shared cSec As New clsCompanies
    ''' <summary>
    ''' Separate reader and writer for the cSec list.
    ''' </summary>
    Public Shared CSecDB As New clsCXML


End Class
