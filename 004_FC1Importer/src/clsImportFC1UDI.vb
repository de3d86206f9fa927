Imports FCGlobals.FCVar
Imports System.IO
Imports System.Drawing
Public Class clsImportFC1UDI
    Public Function ImportUDI(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim bFish As Boolean
        Dim DefaultDataPath As String
        Dim bShowSelector As Boolean
        Dim DataPath As String
        Dim LSFile As String

        'ask(if no prev setting) where to find fcharts1 ini file
        DefaultDataPath = Path.Combine(SJVars.clsShared.cSpecialFolders.MyDocsFolder, "FCharts")

        bShowSelector = False

        DataPath = cProgramSettings.sGet("FCharts1DataFolder", DefaultDataPath)

        ' Removes "\Prices" anywhere in the path, ignoring case. For example,
        ' "C:\Docs\FCharts\Prices" becomes "C:\Docs\FCharts".
        DataPath = Replace(DataPath, "\Prices", "", , , CompareMethod.Text) 'prices is one level deeper than the other files

        LSFile = ""
        If OnlyAskIfPrevBlank Then
            If DataPath = "" Then
                bShowSelector = True
            ElseIf SJVars.clsShared.cFile.FolderExists(DataPath) = False Then
                bShowSelector = True
            Else
                LSFile = Path.Combine(DataPath, "FCharts.ini")
            End If
        Else
            bShowSelector = True
        End If

        If bShowSelector = True Then
            LSFile = SJVars.clsShared.cFileSel.GetFileWithFilter(DataPath, "FCharts.ini", "Select your FCharts1 'FCharts.ini' file", "*.ini", "FCharts 1.x INI file|FCharts.ini")
        End If

        ' The folder is saved only when the chosen file is named FCharts.ini.
        If SJVars.clsShared.cFile.FileOnly(LSFile).ToLower = "fcharts.ini" Then
            Call cProgramSettings.sSet("FCharts1DataFolder", SJVars.clsShared.cFile.PathOnly(LSFile))
        End If

        bFish = ImportUDI(LSFile)

        Return bFish
    End Function

    Public Function ImportUDI(ByVal FChartsINIFile As String) As Boolean
        'This function will import the User Definable Indicators
        'from the FCharts.ini file

        'UV#Formula from ID #1
        'UDI#Colour = to #100 (can be integer want to store as integer)
        Dim bFish As Boolean
        Dim UD1DI As Formulae.clsUDI
        Dim Formula As String
        Dim iClr As Integer
        Dim UDIColour As Color
        Dim cIniFile As Spacejock.clsSettings
        Dim i As Integer

        Try
            cIniFile = New Spacejock.clsSettings(SJVars.clsShared.cLog)
            Call cIniFile.LoadSettings(FChartsINIFile)

            ' Scans slots 1 to 100. Empty formulas are skipped, so gaps in numbering are fine.
            For i = 1 To 100
                Formula = cIniFile.sGet("UV" & i & "Formula", "")
                If Formula <> "" Then
                    iClr = cIniFile.sGet("UDI" & i & "Colour", -1)
                    If iClr <> -1 Then
                        UDIColour = Color.FromArgb(iClr)
                    Else
                        UDIColour = Color.Empty
                    End If


                    UD1DI = New Formulae.clsUDI
                    ' ID and Name both use the slot number, for example "UDI7".
                    UD1DI.ID = "UDI" & i
                    UD1DI.Name = "UDI" & i
                    UD1DI.LineColour = UDIColour
                    UD1DI.Text = Formula

                    Call Formulae.clsShared.UDIDB.AddUDI(UD1DI)
                End If
            Next
            ' Returns True only if every slot was read without an exception.
            bFish = True
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return bFish
    End Function

End Class
