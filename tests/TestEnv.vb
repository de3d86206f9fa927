Imports System.IO

''' <summary>
''' A fresh temporary folder with empty settings in it, as the program has on a new database.
''' </summary>
Public Module TestEnv
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fctest_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        SJVars.clsShared.cSettings.LoadSettings(Path.Combine(folder, "settings.ini"))
        Return folder
    End Function
End Module
