' Asks a quote server on the local host over HTTP, on the port typed in txtQTPort, for its
' portfolio list or one portfolio's symbols. A reply starting with OK is returned without its
' first four characters; any other reply is shown in the status bar and the empty string is
' returned. The rest of the file refills the watchlist and portfolio combo on request and routes
' menu items to help, form exit and other windows. Modal dialogs are made new for each showing,
' while the live scanner is one window that is reused.
Partial Public Class frmIntraday

    Inherits System.Windows.Forms.Form

    Private Class clsQTPF
        Public Property Title() As String
        Public Property ID() As String
    End Class
    ''' <summary>
    ''' Each feed kind has an explicit number, so the values stay the same if members are reordered.
    ''' </summary>
    Private Enum eFeeds
        NOFEED = 0
        QTFEED = 1
        MKFEED = 2
        XLFEED = 3
        DDEFEED = 4
        QCFEED = 5
        IBFEED = 6
        FileFeed = 7
        NQFEED = 8
        YHFEED = 9
    End Enum

    Private Function ReadQTPortfolios() As String
        Dim strCommand As String
        Dim strResult As String

        ReadQTPortfolios = ""
        strCommand = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?enumports" '/req?enumports 
        strResult = ""
        Try
            strResult = cQT.DownloadToString(BlankSettings, strCommand)
            If strResult.StartsWith("OK") Then
                ' Substring(4) drops the OK status and the two characters after it. A reply of
                ' just "OK" makes Substring throw; the Catch logs that and the result stays empty.
                ReadQTPortfolios = strResult.Substring(4)
            Else
                tssStatus.Text = strResult
                ReadQTPortfolios = ""
            End If
        Catch Ex As Exception
            ' Download and parsing failures are only logged, so the caller gets the empty string
            ' set at the start.
            SJVars.clsShared.cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function
    Private Function ReadTickerList(ByVal ID As String) As String
        Dim strCommand As String
        Dim strResult As String

        strCommand = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?enumportsymbols(" & ID & ")"
        ' There is no Try here, so a failed download goes up to the caller instead of being
        ' logged.
        strResult = cQT.DownloadToString(BlankSettings, strCommand)
        ReadTickerList = ""
        If strResult.StartsWith("OK") Then
            ' Mid is 1-based, so Mid(…, 5) skips the same four characters as Substring(4) in
            ' ReadQTPortfolios.
            ReadTickerList = Mid(strResult, 5)
        Else
            tssStatus.Text = strResult
            ReadTickerList = ""
        End If
    End Function
    Public Sub RefreshSettings()
        ' The lists are refilled only while the feed is not connected, and only once Load has
        ' read the quote server's host (before the first Show, Load fills them itself).
        If QTConnected = False And Created Then
            FillQTWatchlist()
            FillQTPortfolioCombo()
        End If


    End Sub


    Private Sub cmdRescanQTPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRescanQTPF.Click
        ' Unlike RefreshSettings, the button refills both lists even while the feed is connected.
        FillQTWatchlist()
        FillQTPortfolioCombo()
    End Sub


    Private Sub IntradayHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntradayHelpToolStripMenuItem.Click
        SJVars.clsShared.cHelp.ShowHelp("Intraday.html")
    End Sub


    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ExitForm()
    End Sub
    Private Sub TimeAndDayFiltersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeAndDayFiltersToolStripMenuItem.Click
        Dim f As New frmIntradayTimeFilters

        ' ShowDialog does not dispose the form when it closes, so it is disposed after it returns.
        f.ShowDialog()
        f.Dispose()
    End Sub


    Private Sub AudioAlertsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioAlertsToolStripMenuItem.Click
        Dim f As New frmAudioAlerts

        f.ShowDialog()
    End Sub

    Private Sub LiveScannerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveScannerToolStripMenuItem.Click
        ' A disposed form cannot be shown again, so a new scanner is made only before first use or
        ' after the old one was closed.
        If fLiveScan Is Nothing OrElse fLiveScan.IsDisposed Then
            fLiveScan = New Scanner.frmIntradayScanner
        End If
        fLiveScan.Show()
    End Sub

    Private Sub IntradaySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntradaySettingsToolStripMenuItem.Click
        Dim f As New frmIntradaySettings

        f.ShowDialog()
        f.Dispose()
    End Sub
End Class
