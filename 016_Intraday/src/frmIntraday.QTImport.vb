' Fetches last quotes from a local HTTP feed for the selected portfolio and hands them to the
' shared importer. It also drains queued trades from MKTColl in fixed batches. ReadQT builds the
' request from the portfolio's ticker list and the port box, and checks the reply for an "OK"
' prefix. It then passes the remainder to ImportQTPrices, which adds the time offset from
' GetOffset and sets NewData. ImportStoredTrades disables TimerImport, optionally registers
' unknown tickers, then removes up to 250 queued entries and updates TotalMKTPending.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports Spacejock
Imports CompanyDB2
Imports SJVars.clsShared
Imports WatchIndex.clsShared
Imports PriceDB2.clsShared
Imports CompanyDB2.clsShared
Imports FCGlobals.clsShared
Imports Spacejock.clsShared
Imports Importer.clsShared

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

#Region "Global"

#End Region

#Region "IMPORT - MarketDepth"

    ''' <summary>
    ''' Returns how many entries were removed from MKTColl in this call, counting ones skipped
    ''' because their ticker is still unknown.
    ''' </summary>
    Private Function ImportStoredTrades() As Integer
        On Error GoTo PROC_ERR

        Dim CID As Integer
        Dim i As Integer
        Dim sTicker As String

        ' The import timer is switched off here and is not re-enabled anywhere in this method.
        Me.TimerImport.Enabled = False

        Const BatchSize As Integer = 250

        ' Scans only the same first 250 entries that the loop below drains, so new companies exist
        ' before UpdatePriceRecord runs.
        If Not DoNotAddNewCompanies Then
            For i = 1 To BatchSize
                If i > MKTColl.Count Then Exit For

                sTicker = MKTColl(i).Ticker

                If Not cCo.TickerExists(sTicker) Then
                    cT.AddToList(sTicker)
                End If

            Next i

            cDelay.RegularDoEvents()
            cCo.AddNewCompaniesFromcTickers(cT)

        End If

        ' Always reads and removes index 1, so the queue shrinks from the front; with 600 queued,
        ' three calls drain 250, 250, then 100.
        For i = 1 To BatchSize
            If MKTColl.Count = 0 Then Exit For
            If cCo.TickerExists(MKTColl(1).Ticker) Then
                UpdatePriceRecord(MKTColl(1), True)

            End If
            MKTColl.Remove(1)
            ImportStoredTrades += 1
        Next i

        Me.TotalMKTPending = MKTColl.Count

PROC_EXIT:
        Exit Function

PROC_ERR:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        ' Resume Next continues after the failing line, so one bad entry is still removed and the
        ' batch goes on.
        Resume Next
    End Function
#End Region

#Region "QT Interface"

   Private Sub ReadQT()
        On Error GoTo PROC_ERR
        Me.tssStatus.Text = "Checking feed"
        cDelay.DoEvents()

        Dim TickerList As String = ""
        Dim PFID As String
        Dim QTData As String
        Dim URLData As String
        Dim QTHttpCode As String

        ' Form ticker list for QT - this function gets them from the DB
        If Me.cmbQTPortfolio.SelectedIndex < 0 Then
            Me.tssStatus.Text = "Please select a portfolio"
            Exit Sub
        End If

        PFID = DirectCast(cmbQTPortfolio.SelectedItem, clsQTPF).ID
        TickerList = ReadTickerList(PFID)

        ' With an empty ticker list no request is sent and the status stays at "Checking feed".
        If TickerList <> "" Then
            URLData = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?getLastQuote(" & TickerList & ")"  ' E.g. "http://127.0.0.1:30000/req?getLastQuote(amzn v hpq ge)"
            QTData = cQT.DownloadToString(BlankSettings, URLData)

            If DebugMode Then MsgBox("Data from feed:" & vbCr & QTData)

            If QTData.StartsWith("OK") Then
                Me.tssStatus.Text = "Importing"
                cDelay.DoEvents()
                ' Mid is 1-based, so starting at 5 drops the first four characters: "OK" and the
                ' two after it.
                QTData = Mid(QTData, 5)
                QTHttpCode = "OK"

                ImportQTPrices(QTData)
                Me.tssStatus.Text = "Last Update: " & VB6.Format(Now, "HH:MM:SS") & " " & QTHttpCode
                Me.Text = "Live data " & VB6.Format(Now, "HH:MM:SS")

            Else
                QTHttpCode = QTData
                Select Case QTHttpCode
                    ' An empty reply means nothing came back from the feed.
                    Case ""
                        Me.tssStatus.Text = "NO DATA. Ensure QT is running, and that you enabled the HTTP interface. Click Help for information."
                    Case Else
                        Me.tssStatus.Text = VB6.Format(Now, "HH:MM:SS") & " - " & QTHttpCode
                End Select
            End If
            Exit Sub
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        Me.tssStatus.Text = Err.Description
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        cDelay.DoEvents()
        Resume Next
    End Sub

#End Region

#Region "Manage Prices from QT"
    Private Sub ImportQTPrices(ByVal QTData As String)
        On Error GoTo PROC_ERR
        Dim DoPrintReport As Boolean

        ' Under Option Strict Off any nonzero CheckState, Checked or Indeterminate, turns logging
        ' on.
        If chkLogIncoming.CheckState Then DoPrintReport = True

        QTImport.ImportQTPrices(QTData, GetOffset, Me.QTUpdateEOD, DoPrintReport)
        Me.NewData = True

PROC_EXIT:
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Function GetOffset() As Double
        Try
            ' The offset is a fraction of a day, so 2 hours 30 minutes gives 2.5/24, about 0.1042;
            ' if this throws, the result stays 0.
            GetOffset = TimeSerial(Me.HourOffset, Me.MinuteOffset, 0).ToOADate
        Catch ex As Exception
            'Type error - may not have been able to set time
        End Try

    End Function
#End Region


End Class
