''' <summary>
''' Holds registration details in a plain data class, and checks a trial code against a remote
''' server in a second class. The caller sets FirstCheck, calls TrialExpired with the code, then
''' reads Daysleft and the public flags, which the method sets as side effects. TrialExpired sends
''' the code, the app version and a random eight-digit key as query parameters, and strips HTML from
''' the reply. It treats the code as live only if the reply echoes the code, the version and a
''' rearranged form of the key. Warnings and the order-page prompt are shown to the user from inside
''' the check.
''' </summary>
Public Class clsRegData
    Public Valid As Boolean
    Public Addr1 As String = ""
    Public Addr2 As String = ""
    Public Addr3 As String = ""
    Public Phone As String = ""
    Public Email As String = ""
    Public Expires As DateTime
    Public RNumber As String = ""
    Public Features As String = ""
    Public Username As String = ""
End Class

Public Class clsTrialVer

    ''' <summary>
    ''' Created anew on each call that has a non-blank code.
    ''' </summary>
    Private WithEvents cInternet As Spacejock.clsInternet
    Private Const RegoURL As String = "http://www.trialcheck.example/protrial/checktrialFC2.php"
    ''' <summary>
    ''' Only ever set to True here; nothing in this class resets it, so the caller must clear it
    ''' between checks.
    ''' </summary>
    Public CouldNotConnect As Boolean
    ''' <summary>
    ''' Written only when the code is accepted, so after any other outcome it keeps its earlier
    ''' value.
    ''' </summary>
    Public Daysleft As Integer
    Public TooManyReg As Boolean
    Public BadCode As Boolean
    ''' <summary>
    ''' Read by TrialExpired to add fc=1 to the request, so it must be set before the call.
    ''' </summary>
    Public FirstCheck As Boolean

    Function TrialExpired(ByVal TrialCode As String) As Boolean
        '***** Returns true if trial expired based on a trial code
        '***** Returns false if no trial code (therefore no trial to expire)
        '***** Also can set TooManyReg or CouldNotConnect properties

        Dim result As Boolean
        Dim rego As String
        Dim randKey As String
        Dim s As String

        ' Starts as expired, so every path that does not reach the accepted branch returns True.
        ' This includes a blank or whitespace-only code.
        result = True

        If Trim(TrialCode) = "" Then
            '***** No code - therefore not a trial version
        Else
            '***** Check through internet
            cInternet = New Spacejock.clsInternet(SJVars.clsShared.cLog)
            If Me.FirstCheck Then
                s = "&fc=1"
            Else
                s = ""
            End If

            ' Line breaks are removed so the code can be matched against the reply text and placed
            ' in the query string intact.
            TrialCode = Trim(TrialCode)
            TrialCode = Replace(TrialCode, Chr(13), "")
            TrialCode = Replace(TrialCode, Chr(10), "")

            Dim rngBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(rngBytes)
            End Using
            ' Four random bytes become a UInt32 reduced below ten million, then padded to eight
            ' digits. For example, 3000123456 gives 123456, which is formatted as 00123456.
            randKey = Format(BitConverter.ToUInt32(rngBytes, 0) Mod 10000000UI, "00000000")

            rego = cInternet.DownloadToString(SJVars.clsShared.cSettings, RegoURL & "?trialcode=" & TrialCode & "&ver=" & SJVars.clsShared.cSubs.AppVersion & "&k=" & randKey & s)

            '***** Replace any HTML break characters with VbCrLf before stripping remaining HTML
            rego = Replace(rego, "<BR>", vbCrLf)
            SJVars.clsShared.cHtml.StripHTML(rego)

            ' A reply without this phrase, in any case, is taken as a failed connection and the
            ' result stays True.
            If InStr(1, rego, "trial version", vbTextCompare) = 0 Then
                '***** Didn't connect
                CouldNotConnect = True
            Else

                ' These flags are reset only when the server reply was recognised.
                TooManyReg = False
                BadCode = False

                ' If the reply does not mention this code, the result stays expired and no message
                ' is shown.
                If SJVars.clsShared.cText.StringContains(rego, TrialCode) Then
                    '***** We have a result for the correct code - expired?
                    If InStr(rego, "RegoOK") > 0 Then
                        If Not SJVars.clsShared.cText.StringContains(rego, SJVars.clsShared.cSubs.AppVersion()) Then
                            '*****Version isn't correct (OEMs could try to use this code to keep trial going longer)
                            result = True
                        ElseIf Not SJVars.clsShared.cText.StringContains(rego, Right(randKey, 3) & randKey & Left(randKey, 3)) Then
                            ' Reached when the reply lacks the key wrapped by its own last and
                            ' first three digits. With key 00123456, the reply must contain
                            ' 45600123456001.
                            result = True
                        Else
                            '***** Has key code - not expired
                            result = False
                            If SJVars.clsShared.cText.StringContains(rego, "regwarning") Then
                                MsgBox("Your trial code has been used to activate several copies of the program." & _
                                       Chr(13) & Chr(10) & _
                                       "If it is used to activate any more, all of them will be cancelled automatically." & _
                                       Chr(13) & Chr(10) & _
                                       "Please keep your trial code secret to avoid this problem." & _
                                       Chr(13) & Chr(10) & _
                                       "If you feel you are getting this message by mistake, please email trial@vendor.example")
                            ElseIf SJVars.clsShared.cText.StringContains(rego, "toomanyreg") Then
                                MsgBox("I'm afraid your trial code has been used to unlock too many copies of the program, and can no longer be used." & _
                                       Chr(13) & Chr(10) & _
                                       "If you feel you are getting this message by mistake, please email trial@vendor.example")
                                TooManyReg = True
                                ' Forcing True here sends flow into the order-page prompt below
                                ' instead of reading the day count.
                                result = True   '***** Force expired result
                            End If
                            If result = False Then
                                '***** Not already forced expired
                                rego = Mid(rego, InStr(rego, "RegoOK") + 6)
                                ' Val reads the number right after RegoOK. For example, " 12 days"
                                ' gives 12, which the next line caps to 7.
                                Daysleft = CInt(Val(rego))
                                If Daysleft > 7 Then Daysleft = 7
                            Else
                                '***** Use is trying to put in a bogus code
                                If MsgBox("Your free trial has finished. Would you like to open the FCharts Pro order page?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    SJVars.clsShared.cWWW.WebSiteVisit("http://www.vendor.example/PROOrder.html")
                                End If
                            End If
                        End If
                    Else
                        '***** Code present but not recognised
                        result = True
                        ' The code was echoed without RegoOK, so the result is already expired.
                        ' Only the message and the flag differ by reply text.
                        If SJVars.clsShared.cText.StringContains(rego, "toomanyreg") Then
                            MsgBox("I'm afraid your trial code has been used to unlock too many copies of the program, and can no longer be used." & _
                                      Chr(13) & Chr(10) & _
                                      "If you feel you are getting this message by mistake, please email trial@vendor.example")
                            TooManyReg = True
                        ElseIf SJVars.clsShared.cText.StringContains(rego, "(bad code)") Then
                            MsgBox("Trial code '" & TrialCode & "' not recognised. Please check the code and try again.")
                            BadCode = True
                        Else
                            If MsgBox("Your free trial has finished. Would you like to open the FCharts Pro order page?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                SJVars.clsShared.cWWW.WebSiteVisit(0L, "http://www.vendor.example/PROOrder.html")
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The function always returns the computed result, and a successful check leaves result
        ' False.
        TrialExpired = result

    End Function

End Class
