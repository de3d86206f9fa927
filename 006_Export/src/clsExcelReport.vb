Option Strict Off
Option Explicit On
''' <summary>
''' Drives Excel through late-bound COM calls. CreateWorkbook must run before InsertRow, because it
''' opens the workbook and resets the row counter.
''' </summary>
Friend Class clsExcelReport

    Private m_objExcel As Object
    Private m_objWorkbook As Object
    Private RowNumber As Integer

    Sub CreateWorkbook(ByRef strName As String, ByRef fSave As Boolean)

        On Error GoTo PROC_ERR

        ' Any file already at strName is erased before Excel is started.
        SJVars.clsShared.cFile.EraseFile(strName)

        StartExcel(True)

        ' Rows restart at 1 for each new workbook, and InsertRow moves down one row per call.
        RowNumber = 1
        m_objWorkbook = m_objExcel.Workbooks.Add

        If fSave Then
            m_objWorkbook.SaveAs(strName)
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Raise(Err.Number)
        MsgBox("Error: " & CStr(Err.Number) & ". " & Err.Description, MsgBoxStyle.OkOnly, "CreateWorkbook")
        Resume PROC_EXIT

    End Sub

    Sub CloseExcel()

        On Error GoTo PROC_ERR

        m_objExcel.Quit()
        m_objExcel = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error: " & CStr(Err.Number) & ". " & Err.Description, MsgBoxStyle.OkOnly, "CloseExcel")
        Resume PROC_EXIT

    End Sub

    Sub InsertRow(ByRef strRow As String)

        Dim iIndex As Integer
        Dim strCell As String

        Dim strValues() As String

        ' Extract values from comma delimited string

        strValues = Split(strRow, ",")

        ' Store in array, starting at A:x

        strCell = "A"

        For iIndex = 0 To UBound(strValues)
            InsertValue(strCell & CStr(RowNumber), strValues(iIndex))
            ' Column letters follow the column number, so values go to A, B, C ... Z, AA, AB and
            ' so on across the row.
            strCell = ColumnLetters(iIndex + 2)
        Next iIndex

        strCell = "A"

        RowNumber = RowNumber + 1

    End Sub

    Private Function ColumnLetters(ByVal iColumn As Integer) As String

        Dim strLetters As String = ""

        Do While iColumn > 0
            strLetters = Chr(Asc("A") + (iColumn - 1) Mod 26) & strLetters
            iColumn = (iColumn - 1) \ 26
        Loop

        Return strLetters

    End Function

    Private Sub InsertValue(ByRef strRange As String, ByRef varValue As Object)

        On Error GoTo PROC_ERR

        ' Any value containing "/" is treated as a date and converted with DateValue; all other
        ' values are stored unchanged.
        If InStr(Format(varValue, ""), "/") > 0 Then
            m_objWorkbook.ActiveSheet.Range(strRange).Value = DateValue(varValue)
        Else
            m_objWorkbook.ActiveSheet.Range(strRange).Value = varValue
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Raise(Err.Number)
        MsgBox("Error: " & CStr(Err.Number) & ". " & Err.Description, MsgBoxStyle.OkOnly, "InsertValue")
        Resume PROC_EXIT

    End Sub

    Private Sub StartExcel(ByRef fVisible As Boolean)

        On Error GoTo PROC_Err

        ' Try and hook to an already running copy of Excel
        m_objExcel = GetObject(, "Excel.Application")

        ' If can't find it, start a new one
        If m_objExcel Is Nothing Then
            m_objExcel = CreateObject("Excel.Application")
        End If

        m_objExcel.Visible = fVisible

PROC_EXIT:
        Exit Sub

PROC_Err:
        ' Error 429 comes from GetObject when no Excel instance is running (Mono reports it as 5).
        ' Resuming at the next line leaves m_objExcel as Nothing, so a new instance is created.
        If Err.Number = 429 Or Err.Number = 5 Then
            Resume Next
        End If
        MsgBox("Error: " & CStr(Err.Number) & ". " & Err.Description, MsgBoxStyle.OkOnly, "StartExcel")
        Resume PROC_EXIT

    End Sub

End Class
