' Stands in for Excel automation (the "Excel.Application" COM server), which can't be had here.
' CreateObject("Excel.Application") reaches this class by its ProgId. It keeps the cells it is
' given and saves each workbook as comma separated text: at SaveAs, and again at Quit.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application
    Public Visible As Boolean
    Public ReadOnly Workbooks As New Workbooks

    Public Sub Quit()
        For Each book As Workbook In Workbooks.Books
            If book.FullName <> "" Then book.Save()
        Next
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Books As New List(Of Workbook)

    Public Function Add() As Workbook
        Dim book As New Workbook
        Books.Add(book)
        Return book
    End Function
End Class

Public Class Workbook
    Public ReadOnly ActiveSheet As New Worksheet
    Public FullName As String = ""

    Public Sub SaveAs(ByVal Filename As String)
        FullName = Filename
        Save()
    End Sub

    ''' <summary>
    ''' Writes the sheet's rows, one line each, its cells joined by commas.
    ''' </summary>
    Public Sub Save()
        File.WriteAllLines(FullName, ActiveSheet.Rows)
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly Cells As New Dictionary(Of String, Range)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' One cell by its address, "A1" to "Z999".
    ''' </summary>
    Public Function Range(ByVal Address As String) As Range
        If Not Cells.ContainsKey(Address) Then Cells(Address) = New Range
        Return Cells(Address)
    End Function

    Friend Function Rows() As String()
        Dim lastRow As Integer = 0, lastCol As Integer = 0
        For Each address As String In Cells.Keys
            lastCol = Math.Max(lastCol, Asc(UCase(address)(0)) - 64)
            lastRow = Math.Max(lastRow, CInt(address.Substring(1)))
        Next
        Dim lines(lastRow - 1) As String
        For r As Integer = 1 To lastRow
            Dim values(lastCol - 1) As String
            For c As Integer = 1 To lastCol
                Dim cell As Range = Nothing
                If Cells.TryGetValue(Chr(64 + c) & r, cell) AndAlso cell.Value IsNot Nothing Then
                    values(c - 1) = If(TypeOf cell.Value Is Date, CDate(cell.Value).ToString("yyyy-MM-dd"), CStr(cell.Value))
                End If
            Next
            lines(r - 1) = String.Join(",", values)
        Next
        Return lines
    End Function
End Class

Public Class Range
    Public Value As Object
End Class
