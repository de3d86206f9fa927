''' <summary>
''' Holds three public strings shared across the program, which any code can reassign.
''' </summary>
Module modVar
    Public QT_HOST_FILE As String = ""
    Public QT_TEMP_FILE As String = ""
    Public QT_BACKUP_FILE As String = ""
End Module
