' Evaluates one user-defined indicator formula bar by bar over a price series and keeps one Double
' per bar in the array exposed by UDI. CalcUDI loads the indicator text into its own parser,
' resets parser variables, fills the requested index range and returns True on success; the array
' is replaced on every call.
Imports Formulae
Public Class clsCalcUDI
    Private cParser As clsParser

    Private mvarUDI() As Double

    Public Sub New(ByVal Description As String)
        MyBase.New()
        cParser = New clsParser(Description)
    End Sub

    Public ReadOnly Property UDI() As Double()
        Get
            Return mvarUDI
        End Get
    End Property

    Public Function CalcUDI(ByRef PriceData As clsPriceData, ByRef cUDI As clsUDI, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim bOK As Boolean = False
        Dim ErrorLocation As String
        Dim ErrorNumber As Integer
        Dim ErrorString As String = ""
        ErrorLocation = ""
        Dim NumberOfRecords As Integer
        Dim Price As Integer
        Dim sFormula As String
        Try
            NumberOfRecords = PriceData.Close.Length
            ' The upper bound is count minus one, so 5 close prices give indices 0 to 4; a
            ' LastPrice past that throws and the call returns False, and bars outside
            ' FirstPrice..LastPrice stay 0.
            ReDim mvarUDI(NumberOfRecords - 1)

            cParser.SetFormula(cUDI.Text)
            ErrorLocation = " in " & cUDI.Name

            cParser.ResetVariables()
            sFormula = cUDI.Text
            ' An empty formula skips evaluation but still returns True with every value 0.
            If sFormula <> "" Then
                For Price = FirstPrice To LastPrice
                    mvarUDI(Price) = cParser.Evaluate(PriceData, Price)
                Next Price
            End If
            bOK = True
        Catch ex As Exception
            ' Error 23500 is shown to the user with the indicator name appended, and any other
            ' error is only logged; either way bOK stays False.
            If Err.Number = 23500 Then
                ErrorNumber = 23500
                ErrorString = Err.Description & ErrorLocation
                MsgBox(ErrorString)
            Else
                SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            End If
        End Try
        Return bOK

    End Function

End Class
