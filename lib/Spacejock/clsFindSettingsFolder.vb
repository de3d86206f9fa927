Imports System.IO

''' <summary>
''' Finds the folder that holds a settings file: the program's own folder when the file is there,
''' else the program's folder under the user's application data.
''' </summary>
Public Class clsFindSettingsFolder
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    Public Function FindSettingsFolder(ByVal SettingsFile As String, ByVal CreateFolder As Boolean) As String
        Dim programFolder As String = AppDomain.CurrentDomain.BaseDirectory
        If Directory.GetFiles(programFolder, SettingsFile).Length > 0 Then Return programFolder
        Dim appName As String = Path.GetFileNameWithoutExtension(If(Reflection.Assembly.GetEntryAssembly()?.Location, "FCharts2"))
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), appName)
        If CreateFolder Then Directory.CreateDirectory(folder)
        Return folder
    End Function
End Class
