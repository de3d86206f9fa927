' Keeps exactly two chart settings, slot 0 for the simple chart and slot 1 for the advanced chart,
' and serializes them together inside a <Charts> block. The constructor sizes the array to two and
' fills it through Init. Clear, and so CreateFromXML, reuse Init, so every slot starts as a fresh
' clsChartSettings before saved data is applied.
Option Strict Off
Option Explicit On

Imports SJVars
Imports FCGlobals

Public Class clsCharts

    'holds the settings for the simple and advanced charts on the page

    'holds an array of clsChartSettings objects 0 is for simple and 1 is for advanced
    Private cChartSettings() As clsChartSettings

    ''' <summary>
    ''' Index must be 0 or 1, and any other value throws from the array. Storing Nothing in a slot
    ''' makes DataAsXML fail when it reaches that slot.
    ''' </summary>
    Default Public Property chSet(ByVal Index As Integer) As clsChartSettings
        Get
            Return cChartSettings(Index)
        End Get
        Set(ByVal Value As clsChartSettings)
            cChartSettings(Index) = Value
        End Set
    End Property

    Public Sub Clear()
        Init()
    End Sub

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        'created 1/11/04

        'restores this object from serialized data
        Dim rVal As Boolean = False
        Dim tArray() As String
        Dim newCS As clsChartSettings
        Dim tCount As Integer
        Dim dCount As Integer

        Try
            Call Clear()

            ReDim tArray(1)
            clsShared.cHtml.ExtractXMLArray(XMLData, "<Charts>", "</Charts>", "</Chart>", tArray)

            ' At most two blocks are used. With three chart blocks tCount is 2 and the third is
            ' ignored, and with a single block only slot 0 is replaced while slot 1 keeps its
            ' defaults.
            If tArray.Length >= 2 Then
                tCount = 2
            Else
                tCount = tArray.Length
            End If

            For dCount = 0 To tCount - 1
                ' The text compare matches <Chart> in any letter case, and a piece without it
                ' leaves that slot as the fresh default from Clear.
                If InStr(1, tArray(dCount), "<CHART>", CompareMethod.Text) > 0 Then
                    newCS = New clsChartSettings
                    Call newCS.CreateFromXML(tArray(dCount))
                    cChartSettings(dCount) = newCS
                End If
            Next dCount

            tArray = Nothing

            rVal = True
        Catch ex As Exception
            ' Errors are logged and the method returns False, while slots filled before the error
            ' keep their loaded values.
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return rVal
    End Function

    ''' <summary>
    ''' Writes slot 0 then slot 1, the same order in which CreateFromXML assigns them back.
    ''' </summary>
    Public Function DataAsXML() As String
        'created 1/12/04
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine(vbTab & "<Charts>")

        'add each collection item to the stringbuilder
        For Each chartSetting As clsChartSettings In cChartSettings
            sb.AppendLine(chartSetting.DataAsXML)
        Next chartSetting

        sb.Append(vbTab & "</Charts>")

        Return sb.ToString
    End Function

    Public Sub New()
        'created 1/11/04
        ReDim cChartSettings(1)
        Call Init()
    End Sub

    ''' <summary>
    ''' Replaces both slots with new objects, discarding any earlier settings.
    ''' </summary>
    Private Sub Init()
        Dim Count As Integer

        For Count = 0 To 1
            cChartSettings(Count) = New clsChartSettings
        Next Count
    End Sub

End Class
