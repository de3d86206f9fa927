Imports Spacejock
Imports System.Runtime.InteropServices

''' <summary>
''' Holds registration details that are read once, at construction, from a details file or from a
''' zip holding one, and exposes them as read-only properties. The constructor throws when reading
''' fails, so every instance has passed ReadRego's check for at least eight fields.
''' </summary>
Public Class clsDetails
#Region "Declarations"
    Private cLog As clsLog
    Private cFile As clsFile

    ''' <summary>
    ''' Username and Addr1 have no initial value, so they stay Nothing when the file lacks fields 1
    ''' or 2. The other strings start empty, which lets the field 4 check call Trim on mvarAddr2
    ''' safely.
    ''' </summary>
    Private mvarUsername As String
    Private mvarAddr1 As String
    Private mvarAddr2 As String = ""
    Private mvarAddr3 As String = ""
    Private mvarPhone As String = ""
    Private mvarCompany As String = ""
    Private mvarCountry As String = ""
    Private mvarEmail As String = ""
    Private mvarFlags As Integer = 0
    Private mvarExpires As Date
#End Region
    Public Sub New(ByRef LoggingClass As clsLog)
        Try
            cLog = LoggingClass
            cFile = New clsFile(cLog)


            Dim cFindSettings As New clsFindSettingsFolder(cLog)
            Dim settingsfolder As String = cFindSettings.FindSettingsFolder("Details.ini", False)

            'hack to get details from a zip file where the /quote number zip file is in the directory
            If (Not My.Computer.FileSystem.FileExists(IO.Path.Combine(settingsfolder, "Details.ini"))) Then
                ' If the first folder found has no Details.ini, the folder is looked up again by
                ' the zip pattern. ReadRego then looks for a matching zip inside whichever folder
                ' is returned.
                settingsfolder = cFindSettings.FindSettingsFolder("Details*.zip", False)
            End If

            ' Throwing here means a caller never receives an object whose fields failed to load.
            If ReadRego(settingsfolder) = False Then Throw New Exception("Unable to load registration details")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#Region "Properties"
    Public ReadOnly Property Username() As String
        Get
            Username = mvarUsername
        End Get
    End Property

    Public ReadOnly Property Addr1() As String
        Get
            Addr1 = mvarAddr1
        End Get
    End Property

    Public ReadOnly Property Addr2() As String
        Get
            Addr2 = mvarAddr2
        End Get
    End Property

    Public ReadOnly Property Addr3() As String
        Get
            Addr3 = mvarAddr3
        End Get
    End Property

    Public ReadOnly Property Phone() As String
        Get
            Phone = mvarPhone
        End Get
    End Property

    Public ReadOnly Property Email() As String
        Get
            Email = mvarEmail
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Company = mvarCompany
        End Get
    End Property

    Public ReadOnly Property Country() As String
        Get
            Country = mvarCountry
        End Get
    End Property

    Public ReadOnly Property Expires() As Date
        Get
            Expires = mvarExpires
        End Get
    End Property

    Public ReadOnly Property Flags() As Integer
        Get
            Flags = mvarFlags
        End Get
    End Property
#End Region

    Private Function ReadRego(ByVal Datapath As String) As Boolean
        Dim success As Boolean = False
        Try
            ' The '?' becomes "" on a single-byte default code page and "W" otherwise. The other
            ' name is kept as conversionfile so the zip path can fall back to it.
            Dim filename As String = "Details?.ini"
            Dim bAscii As Boolean = System.Text.Encoding.Default.IsSingleByte
            Dim conversionfile As String
            If bAscii Then
                filename = filename.Replace("?", "")
                conversionfile = filename.Replace("Details", "DetailsW")
            Else
                filename = filename.Replace("?", "W")
                conversionfile = filename.Replace("DetailsW", "Details")
            End If
            Dim cDecrypt As New clsDecrypt(cLog)
            Dim cEncrypt As New clsEncrypt(cLog)


            Dim strRegoFile As String = IO.Path.Combine(Datapath, filename)
            Dim usingzip As Boolean = False
            ' Zips are only considered when the plain ini is absent. Only names beginning "Details
            ' -" qualify, and the first one collected is used, since a VB Collection is indexed
            ' from 1.
            If Not My.Computer.FileSystem.FileExists(strRegoFile) Then
                Dim unicodenames As New Collection
                Dim allzips As New Collection
                cFile.FillFiles(Datapath, "*.zip", allzips)
                For Each name As String In allzips
                    If name.StartsWith("Details -") Then
                        unicodenames.Add(name)
                    End If
                Next
                If unicodenames.Count >= 1 Then
                    usingzip = True
                    strRegoFile = IO.Path.Combine(Datapath, unicodenames(1))
                End If
            End If

            If My.Computer.FileSystem.FileExists(strRegoFile) Then
                Dim strEncryptedData As String
                If usingzip Then
                    Dim cUnzip As New SJZip.clsUnzipToString
                    strEncryptedData = cUnzip.UnzipToString(strRegoFile, filename)
                    ' An empty result means the zip lacks the entry for this code page, so the
                    ' other entry is tried. bAscii is flipped so that every later decode matches
                    ' the variant actually read.
                    If strEncryptedData = "" Then
                        bAscii = Not bAscii
                        strEncryptedData = cUnzip.UnzipToString(strRegoFile, conversionfile)
                    End If
                Else
                    strEncryptedData = My.Computer.FileSystem.ReadAllText(strRegoFile, System.Text.Encoding.Default)
                End If

                ' The data is unwrapped in a fixed order: base64 decode, then cEncrypt's XOR
                ' routine with the fixed key, then cDecrypt's unwrap. The same bAscii flag is
                ' passed to all three steps.
                strEncryptedData = Decode(bAscii, strEncryptedData)
                strEncryptedData = cEncrypt.CryptStringWithXOR(bAscii, strEncryptedData, "InvalidUserNameError")

                Dim strDetails As String = cDecrypt.DecryptWithUnwrap(bAscii, strEncryptedData)

                ' Records are normally space separated. If splitting yields at most one piece, the
                ' text is split on Chr(160), a non-breaking space, instead.
                Dim taEachLine() As String = Split(strDetails, " ", , )
                If taEachLine.Length <= 1 Then
                    taEachLine = Split(strDetails, Chr(160), , )
                End If
                Dim totalfields As Integer = 0
                For Each line As String In taEachLine
                    Dim strLine As String = line
                    Dim lineNPos As Integer
                    ' Each record is itself encoded, so it is decoded separately and must then be
                    ' "number<tab>value". For example, "6" & vbTab & "a@b" sets Email.
                    If strLine.Trim = "" Then Continue For
                    strLine = Decode(bAscii, strLine)
                    Dim taDetail() As String = Split(strLine, vbTab, , )
                    If taDetail.Length = 2 Then
                        ' The number is converted implicitly from text, so a non-numeric tag
                        ' throws. The outer Catch then logs it and the method returns False.
                        lineNPos = taDetail(0)
                        Dim fieldvalue As String = taDetail(1)
                        totalfields += 1
                        ' Tags outside 0 to 10 are still counted in totalfields but are otherwise
                        ' ignored. A repeated tag overwrites the earlier value.
                        Select Case lineNPos
                            Case 1
                                mvarUsername = fieldvalue
                            Case 2
                                mvarAddr1 = fieldvalue
                            Case 3
                                mvarAddr2 = fieldvalue
                            Case 4
                                ' Field 4 fills Addr2 when it is still blank, otherwise Addr3. For
                                ' example, "3 X" then "4 Y" gives Addr2=X and Addr3=Y, but if 3 is
                                ' empty or comes later, Y lands in Addr2 and may be overwritten.
                                If mvarAddr2.Trim = "" Then
                                    mvarAddr2 = fieldvalue
                                Else
                                    mvarAddr3 = fieldvalue
                                End If
                            Case 5
                                mvarPhone = fieldvalue
                            Case 6
                                mvarEmail = fieldvalue
                            Case 7
                                mvarFlags = CInt(fieldvalue)
                            Case 8
                                ' The value is an OLE Automation date. CLng rounds away any time
                                ' fraction, so 45000.7 becomes day 45001.
                                mvarExpires = Date.FromOADate(CLng(fieldvalue))
                            Case 9
                                mvarCompany = fieldvalue
                            Case 10
                                mvarCountry = fieldvalue
                            ' Tag 0 aborts the whole read through the Catch below. Fields already
                            ' assigned keep their values, but the result is False.
                            Case 0
                                Throw New Exception("Error in registration file")
                        End Select
                    Else
                        ' lineNPos is declared inside the loop without an initializer, so VB keeps
                        ' its value from the previous record. This message therefore shows the
                        ' last good tag, or 0 on the first record.
                        cLog.AddAction("Error in registration file UBAL (" & UBound(taDetail) & ") : LN (" & lineNPos & ")", "", "")
                    End If
                Next
                ' Success needs eight two-part records, whatever their tags, so it does not prove
                ' that fields 1 to 10 were all present.
                If totalfields >= 8 Then
                    success = True
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        Return success
    End Function
    Private Function Decode(ByVal Ascii As Boolean, ByVal strEncoded As String) As String
        If Ascii Then
            ' True selects the byte-to-ANSI decoder and False selects the wide one, matching the
            ' code page variant chosen in ReadRego.
            Return Decode(strEncoded)
        Else
            Return DecodeW(strEncoded)
        End If
    End Function
    Private Function Decode(ByVal strEncoded As String) As String
        ' Text starting with "@" passes through unchanged. On bad base64, "" is returned after
        ' logging, and ReadRego carries on with that empty string.
        If strEncoded.StartsWith("@") Then Return strEncoded

        Try
            Dim bytes() As Byte = Convert.FromBase64String(strEncoded)
            Dim sb As New System.Text.StringBuilder()
            For count As Integer = 0 To bytes.Length - 1
                ' Chr maps each byte through the current ANSI code page, one character per byte.
                sb.Append(Chr(bytes(count)))
            Next
            Return sb.ToString
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            Return ""
        End Try
    End Function
    Private Function DecodeW(ByVal strEncoded As String) As String
        If strEncoded.StartsWith("@") Then Return strEncoded

        Try
            Dim bytes() As Byte = Convert.FromBase64String(strEncoded)
            Dim sb As New System.Text.StringBuilder()
            For count As Integer = 0 To bytes.Length - 1
                ' Zero bytes are dropped and each other byte becomes the character with that code.
                ' So UTF-16LE bytes 41 00 42 00 come out as "AB", which keeps text intact for
                ' characters below 256.
                If bytes(count) <> 0 Then
                    sb.Append(ChrW(bytes(count)))
                End If
            Next
            Return sb.ToString
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            Return ""
        End Try
    End Function
End Class
