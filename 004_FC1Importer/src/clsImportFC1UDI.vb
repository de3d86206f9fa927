' Imports user-defined indicator formulas and their colours from an INI file into the indicator
' database. The Boolean overload finds the INI file from a saved data folder or a file picker,
' remembers that folder, then passes the file path to the String overload. That overload reads
' numbered formula and colour keys for slots 1 to 100 and adds each non-empty formula as a new
' indicator.
Imports FCGlobals.FCVar
Imports System.IO
Imports System.Drawing
Public Class clsImportFC1UDI
    Public Function ImportUDI(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim bImported As Boolean
        Dim DefaultDataPath As String
        Dim bShowSelector As Boolean
        Dim DataPath As String
        Dim FChartsINIFile As String

        'ask(if no prev setting) where to find fcharts1 ini file
        DefaultDataPath = Path.Combine(SJVars.clsShared.cSpecialFolders.MyDocsFolder, "FCharts")

        bShowSelector = False

        DataPath = cProgramSettings.sGet("FCharts1DataFolder", DefaultDataPath)

        ' A saved folder ending in a "\Prices" segment is trimmed to its parent, matching
        ' case-insensitively.
        DataPath = Replace(DataPath, "\Prices", "", , , CompareMethod.Text) 'prices is one level deeper than the other files

        FChartsINIFile = ""
        If OnlyAskIfPrevBlank Then
            If DataPath = "" Then
                bShowSelector = True
            ElseIf SJVars.clsShared.cFile.FolderExists(DataPath) = False Then
                bShowSelector = True
            Else
                FChartsINIFile = Path.Combine(DataPath, "FCharts.ini")
            End If
        Else
            bShowSelector = True
        End If

        If bShowSelector = True Then
            FChartsINIFile = SJVars.clsShared.cFileSel.GetFileWithFilter(DataPath, "FCharts.ini", "Select your FCharts1 'FCharts.ini' file", "*.ini", "FCharts 1.x INI file|FCharts.ini")
        End If

        ' The folder is saved only when the chosen file is named fcharts.ini, in any letter case.
        If SJVars.clsShared.cFile.FileOnly(FChartsINIFile).ToLower = "fcharts.ini" Then
            Call cProgramSettings.sSet("FCharts1DataFolder", SJVars.clsShared.cFile.PathOnly(FChartsINIFile))
        End If

        bImported = ImportUDI(FChartsINIFile)

        Return bImported
    End Function

    Public Function ImportUDI(ByVal FChartsINIFile As String) As Boolean
        'This function will import the User Definable Indicators
        'from the FCharts.ini file

        'UV#Formula from ID #1
        'UDI#Colour = to #100 (can be integer want to store as integer)
        Dim bImported As Boolean
        Dim cUDI As Formulae.clsUDI
        Dim Formula As String
        Dim iClr As Integer
        Dim UDIColour As Color
        Dim cIniFile As Spacejock.clsSettings
        Dim i As Integer

        Try
            cIniFile = New Spacejock.clsSettings(SJVars.clsShared.cLog)
            Call cIniFile.LoadSettings(FChartsINIFile)

            ' For i = 7, the keys read are "UV7Formula" and "UDI7Colour", and the indicator gets
            ' the ID and name "UDI7". Slots with an empty formula are skipped.
            For i = 1 To 100
                Formula = cIniFile.sGet("UV" & i & "Formula", "")
                If Formula <> "" Then
                    iClr = cIniFile.sGet("UDI" & i & "Colour", -1)
                    If iClr <> -1 Then
                        ' The stored integer is a full ARGB value with alpha in the top byte; for
                        ' example, 255 gives alpha 0 with blue 255.
                        UDIColour = Color.FromArgb(iClr)
                    Else
                        ' A missing colour key leaves Color.Empty rather than a default colour.
                        UDIColour = Color.Empty
                    End If


                    cUDI = New Formulae.clsUDI
                    cUDI.ID = "UDI" & i
                    cUDI.Name = "UDI" & i
                    cUDI.LineColour = UDIColour
                    cUDI.Text = Formula

                    Call Formulae.clsShared.UDIDB.AddUDI(cUDI)
                End If
            Next
            bImported = True
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return bImported
    End Function

End Class
