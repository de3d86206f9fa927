''' <summary>
''' The program's folders and file names, set from the database's folder when it is opened.
''' </summary>
Public Module FCVar
    Public DATAPATH As String = ""
    Public EOD_PRICE_PATH As String = ""
    Public INTRADAY_PRICE_PATH As String = ""
    Public XML_COMPANY_FILENAME As String = ""
    Public NEWS_PATH_AND_FILE As String = ""
    Public NEW_TICKER_FILE As String = ""
    Public FORMULA_DB_FILE As String = ""
    Public UDI_DB_FILE As String = ""
    Public DB_SETTINGS_FILEWITHPATH As String = ""
    Public TEMP_DATA_PATH As String = ""
    Public OUTPUT_PATH As String = ""
    Public WATCHLIST_FILE As String = ""
    ''' <summary>
    ''' Whether a chart reports the price under the mouse.
    ''' </summary>
    Public ShowPriceAtMouse As Boolean = True
    ''' <summary>
    ''' The program's own settings (window places and the like), apart from the database's.
    ''' </summary>
    Public cProgramSettings As New Spacejock.clsSettings(SJVars.clsShared.cLog)
    ''' <summary>
    ''' The program's settings folder and file (CurrentSettingsFile in it), and the database's other folders.
    ''' </summary>
    Public APPLICATION_DATA_FOLDER As String = ""
    Public SETTINGS_FILE_WITH_PATH As String = ""
    Public CurrentSettingsFile As String = ""
    Public LAYOUT_PATH As String = ""
    Public SCAN_RESULTS_PATH As String = ""
    Public NEW_TICKER_FOLDER As String = ""
    Public MSDATAPATH As String = ""
    Public AUTOBACKUPFOLDER As String = ""
    Public XML_SECTORS_FILENAME As String = ""
End Module
