' Copies user formulae from an FCharts 1.x FCharts.ini file into the shared formula database. The
' Boolean overload of ImportFormulae finds the ini file, either from the saved data folder or
' through a file dialog, and saves its folder. It then hands the path to the String overload,
' which reads numbered formula entries and adds each one to Formulae.clsShared.FormulaDB.
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports SJVars.clsShared

Public Class clsImportFC1Formulae


#Region "Convert Formulae"

    Public Function ImportFormulae(OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim DefPath As String = IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts")
        Dim FC1DataFolder As String = FCVar.cProgramSettings.sGet("FCharts1DataFolder", DefPath)

        Dim GotFolder As Boolean

        Dim FChartsINIFile As String = ""
        If OnlyAskIfPrevBlank Then
            If FC1DataFolder = "" Then
                GotFolder = True
            Else
                If Not cFile.FolderExists(FC1DataFolder) Then
                    GotFolder = True
                Else
                    FChartsINIFile = IO.Path.Combine(FC1DataFolder, "FCharts.ini")
                End If
            End If
        Else
            GotFolder = True
        End If

        If GotFolder Then
            FChartsINIFile = cFileSel.GetFileWithFilter(FC1DataFolder, "FCharts.ini", "Select your FCharts1 'FCharts.ini' file", "*.ini", "FCharts 1.x INI file|FCharts.ini")
        End If

        'Does our selected file exist?
        If cFile.FileOnly(FChartsINIFile).ToLower = "fcharts.ini" Then
            FCVar.cProgramSettings.sSet("FCharts1DataFolder", cFile.PathOnly(FChartsINIFile))


        End If
        ' The String overload runs even when the file name check above fails, such as after a
        ' cancelled dialog. Any error raised there is logged, and the call returns False.
        ImportFormulae = ImportFormulae(FChartsINIFile)

    End Function

    Public Function ImportFormulae(FChartsINIFile As String) As Boolean
        Dim retval As Boolean = False
        Dim FormulaText As String
        Dim fc1 As Spacejock.clsSettings
        Try

            Dim cForm As Formulae.clsFormula
            fc1 = New Spacejock.clsSettings(cLog)
            fc1.LoadSettings(FChartsINIFile)

            ' Keys FormulaText1 to FormulaText100 are scanned. An empty text skips that slot
            ' without ending the scan, so gaps are allowed, and the result is True even when no
            ' formula was found.
            For fc As Integer = 1 To 100
                FormulaText = fc1.sGet("FormulaText" & fc, "")
                If FormulaText <> "" Then
                    cForm = New Formulae.clsFormula()
                    cForm.Text = FormulaText
                    cForm.Desc = fc1.sGet("FormulaDesc" & fc, "")
                    cForm.Name = fc1.sGet("FormulaName" & fc, "")
                    Formulae.clsShared.FormulaDB.AddFormula(cForm)
                End If
            Next
            retval = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return retval
    End Function

#End Region

End Class
