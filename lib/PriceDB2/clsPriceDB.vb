Imports System.IO
Imports System.Globalization
Imports SJVars

''' <summary>
''' A ticker's prices held in date order, read from and written to the ticker's price file. The
''' file is plain text, a line a bar: date and time, open, high, low, close, volume, open interest.
''' Files sit in a folder per first letter of the ticker: PricePath\B\BHP.fcp.
''' </summary>
Public MustInherit Class clsPriceDB
    Implements IEnumerable

    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    Private mvarPrices As New SortedList(Of Date, clsPrice)
    Private mvarTicker As String = ""
    Private Const FILE_EXT As String = ".fcp"
    Private Const LETTERS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

    Protected MustOverride ReadOnly Property PricePath() As String
    Protected MustOverride ReadOnly Property IsIntraday() As Boolean

    Public ReadOnly Property Count() As Integer
        Get
            Return mvarPrices.Count
        End Get
    End Property

    ''' <summary>
    ''' 0 is the oldest price, Count - 1 the latest.
    ''' </summary>
    Public ReadOnly Property PriceByIndex(ByVal Index As Integer) As clsPrice
        Get
            Return mvarPrices.Values(Index)
        End Get
    End Property

    ''' <summary>
    ''' Nothing when no price is held for that date.
    ''' </summary>
    Public ReadOnly Property PriceByDate(ByVal DateOfTrade As Date) As clsPrice
        Get
            Dim cPrice As clsPrice = Nothing
            mvarPrices.TryGetValue(DateOfTrade, cPrice)
            Return cPrice
        End Get
    End Property

    Public Function PriceExistsInRam(ByVal DateOfTrade As Date) As Boolean
        Return mvarPrices.ContainsKey(DateOfTrade)
    End Function

    Public Function ContainsDate(ByVal DateOfTrade As Date) As Boolean
        Return PriceExistsInRam(DateOfTrade)
    End Function

    ''' <summary>
    ''' The latest price held, or of Ticker's file when one is given; a blank price when there is
    ''' none.
    ''' </summary>
    Public Function LatestPrice(Optional ByVal Ticker As String = "") As clsPrice
        If Ticker <> "" Then LoadPriceFile(Ticker, True)
        If mvarPrices.Count = 0 Then Return New clsPrice
        Return mvarPrices.Values(mvarPrices.Count - 1)
    End Function

    ''' <summary>
    ''' The latest of Ticker's prices dated on or before OnOrBefore; a blank price when there is
    ''' none.
    ''' </summary>
    Public Function FirstPriceOnOrBefore(ByVal Ticker As String, ByVal OnOrBefore As Date) As clsPrice
        LoadPriceFile(Ticker, True)
        For I As Integer = mvarPrices.Count - 1 To 0 Step -1
            If mvarPrices.Keys(I) <= OnOrBefore Then Return mvarPrices.Values(I)
        Next
        Return New clsPrice
    End Function

    Public Function ReadPricesAfter(ByVal Ticker As String, ByVal AfterDate As Date) As Collection
        Dim colPrices As New Collection
        LoadPriceFile(Ticker, True)
        For Each cPrice As clsPrice In mvarPrices.Values
            If cPrice.DateOfTrade > AfterDate Then colPrices.Add(cPrice)
        Next
        Return colPrices
    End Function

    Public Sub Clear()
        mvarPrices.Clear()
        mvarTicker = ""
    End Sub

    ''' <summary>
    ''' Creates the price folder.
    ''' </summary>
    Public Sub SetupDB()
        Try
            Directory.CreateDirectory(PricePath)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Public Function BuildPath(ByVal Letter As String) As String
        Return Path.Combine(PricePath, Letter)
    End Function

    ''' <summary>
    ''' The folder letters run 0-9 then A-Z; after Z comes "".
    ''' </summary>
    Public Function NextLetter(ByVal Letter As String) As String
        Dim I As Integer = LETTERS.IndexOf(Letter.ToUpper)
        If I < 0 OrElse I = LETTERS.Length - 1 Then Return ""
        Return LETTERS.Substring(I + 1, 1)
    End Function

    Public Function PriceFileWithPath(ByVal Ticker As String) As String
        Ticker = Ticker.Trim.ToUpper
        Dim Letter As String = If(Ticker = "", "0", Ticker.Substring(0, 1))
        If LETTERS.IndexOf(Letter) < 0 Then Letter = "0"
        Return Path.Combine(BuildPath(Letter), Ticker & FILE_EXT)
    End Function

    ''' <summary>
    ''' Replaces the prices held with Ticker's file. False when there is no file.
    ''' </summary>
    Public Function LoadPriceFile(ByVal Ticker As String, Optional ByVal Quiet As Boolean = False) As Boolean
        mvarTicker = Ticker.Trim.ToUpper
        mvarPrices = ReadFile(mvarTicker)
        If Not Quiet Then RaiseEvent Progress("Loaded " & mvarTicker, mvarPrices.Count, mvarPrices.Count)
        Return File.Exists(PriceFileWithPath(mvarTicker))
    End Function

    ''' <summary>
    ''' Loads Ticker's file and keeps only its latest NumberToLoad prices (all when 0 or less).
    ''' </summary>
    Public Function LoadNPrices(ByVal Ticker As String, ByVal NumberToLoad As Integer) As Integer
        LoadPriceFile(Ticker)
        If NumberToLoad > 0 Then
            While mvarPrices.Count > NumberToLoad
                mvarPrices.RemoveAt(0)
            End While
        End If
        Return mvarPrices.Count
    End Function

    ''' <summary>
    ''' Writes the prices held to Ticker's file, or to the file they were loaded from.
    ''' </summary>
    Public Function SavePriceFile(Optional ByVal Ticker As String = "") As Boolean
        If Ticker = "" Then Ticker = mvarTicker
        RaiseEvent Progress("Saving " & Ticker, mvarPrices.Count, mvarPrices.Count)
        Return WriteFile(Ticker, mvarPrices)
    End Function

    ''' <summary>
    ''' Adds a price to those held; one already held on that date is replaced only when
    ''' Overwrite is set.
    ''' </summary>
    Public Function AddPriceToRam(ByVal cPrice As clsPrice, ByVal Overwrite As Boolean) As Boolean
        If cPrice.Deleted Then Return False
        If mvarPrices.ContainsKey(cPrice.DateOfTrade) AndAlso Not Overwrite Then Return False
        mvarPrices(cPrice.DateOfTrade) = cPrice
        Return True
    End Function

    ''' <summary>
    ''' Writes a price straight into the file of its ticker (or of the ticker loaded); the prices
    ''' held are left as they are.
    ''' </summary>
    Public Function AddPriceToDisk(ByVal cPrice As clsPrice, ByVal Overwrite As Boolean) As Boolean
        Dim Ticker As String = If(cPrice.Ticker = "", mvarTicker, cPrice.Ticker)
        Dim colFile As SortedList(Of Date, clsPrice) = ReadFile(Ticker)
        If colFile.ContainsKey(cPrice.DateOfTrade) AndAlso Not Overwrite Then Return False
        colFile(cPrice.DateOfTrade) = cPrice
        Return WriteFile(Ticker, colFile)
    End Function

    Public Sub DeletePriceFromRam(ByVal DateOfTrade As Date)
        mvarPrices.Remove(DateOfTrade)
    End Sub

    Public Function DeletePriceOn(ByVal Ticker As String, ByVal DateOfTrade As Date) As Boolean
        Return DeleteWhere(Ticker, Function(p) p.DateOfTrade = DateOfTrade)
    End Function

    Public Sub DeletePricesBefore(ByVal Ticker As String, ByVal BeforeDate As Date)
        DeleteWhere(Ticker, Function(p) p.DateOfTrade.Date <= BeforeDate.Date)
    End Sub

    Public Sub DeletePricesAfter(ByVal Ticker As String, ByVal AfterDate As Date)
        DeleteWhere(Ticker, Function(p) p.DateOfTrade.Date >= AfterDate.Date)
    End Sub

    ''' <summary>
    ''' Erases prices with no volume whose close is below MaxPrice.
    ''' </summary>
    Public Sub DeleteZeroVolumes(ByVal Ticker As String, ByVal MaxPrice As Double)
        DeleteWhere(Ticker, Function(p) p.Volume = 0 AndAlso p.Close < MaxPrice)
    End Sub

    ''' <summary>
    ''' Erases prices whose open, high, low or close is zero.
    ''' </summary>
    Public Sub DeleteZeroPrices(ByVal Ticker As String)
        DeleteWhere(Ticker, Function(p) p.Open = 0 OrElse p.High = 0 OrElse p.Low = 0 OrElse p.Close = 0)
    End Sub

    ''' <summary>
    ''' Loads Ticker's file, drops the prices that match and saves it when any went.
    ''' </summary>
    Protected Function DeleteWhere(ByVal Ticker As String, ByVal Match As Func(Of clsPrice, Boolean)) As Boolean
        Dim Deleted As Boolean
        LoadPriceFile(Ticker, True)
        For I As Integer = mvarPrices.Count - 1 To 0 Step -1
            If Match(mvarPrices.Values(I)) Then
                mvarPrices.RemoveAt(I)
                Deleted = True
            End If
        Next
        If Deleted Then SavePriceFile()
        Return Deleted
    End Function

    ''' <summary>
    ''' Erases Ticker's price file.
    ''' </summary>
    Public Sub DeleteDB(ByVal Ticker As String)
        Try
            If File.Exists(PriceFileWithPath(Ticker)) Then File.Delete(PriceFileWithPath(Ticker))
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Adds OldTicker's prices to NewTicker's file; NewTicker's own prices win on a shared date.
    ''' </summary>
    Public Sub MergeWithFile(ByVal OldTicker As String, ByVal NewTicker As String)
        LoadPriceFile(NewTicker)
        For Each cPrice As clsPrice In ReadFile(OldTicker).Values
            cPrice.Ticker = mvarTicker
            AddPriceToRam(cPrice, False)
        Next
        SavePriceFile()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mvarPrices.Values.GetEnumerator
    End Function

    Private Function ReadFile(ByVal Ticker As String) As SortedList(Of Date, clsPrice)
        Dim colFile As New SortedList(Of Date, clsPrice)
        Dim Filename As String = PriceFileWithPath(Ticker)
        Try
            If Not File.Exists(Filename) Then Return colFile
            For Each Line As String In File.ReadAllLines(Filename)
                Dim F() As String = Line.Split(","c)
                If F.Length < 7 Then Continue For
                Dim cPrice As New clsPrice
                cPrice.Ticker = Ticker.Trim.ToUpper
                cPrice.DateOfTrade = Date.ParseExact(F(0), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                cPrice.Open = Double.Parse(F(1), CultureInfo.InvariantCulture)
                cPrice.High = Double.Parse(F(2), CultureInfo.InvariantCulture)
                cPrice.Low = Double.Parse(F(3), CultureInfo.InvariantCulture)
                cPrice.Close = Double.Parse(F(4), CultureInfo.InvariantCulture)
                cPrice.Volume = Double.Parse(F(5), CultureInfo.InvariantCulture)
                cPrice.OpenInt = Double.Parse(F(6), CultureInfo.InvariantCulture)
                cPrice.Intraday = IsIntraday
                colFile(cPrice.DateOfTrade) = cPrice
            Next
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return colFile
    End Function

    Private Function WriteFile(ByVal Ticker As String, ByVal colFile As SortedList(Of Date, clsPrice)) As Boolean
        Dim Filename As String = PriceFileWithPath(Ticker)
        Dim Text As New System.Text.StringBuilder
        Try
            For Each cPrice As clsPrice In colFile.Values
                Text.AppendLine(String.Join(",", cPrice.DateOfTrade.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                    cPrice.Open.ToString("R", CultureInfo.InvariantCulture), cPrice.High.ToString("R", CultureInfo.InvariantCulture),
                    cPrice.Low.ToString("R", CultureInfo.InvariantCulture), cPrice.Close.ToString("R", CultureInfo.InvariantCulture),
                    cPrice.Volume.ToString("R", CultureInfo.InvariantCulture), cPrice.OpenInt.ToString("R", CultureInfo.InvariantCulture)))
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(Filename))
            File.WriteAllText(Filename, Text.ToString)
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
