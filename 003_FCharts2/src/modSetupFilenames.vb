' Builds the program's data, output and lookup locations from the database file's folder and
' stores them in shared global path variables. It then creates the folders that must exist and
' runs setup on an end-of-day and an intraday price database. Finally it logs both price folders.
Imports PriceDB2
Imports SJVars.clsShared
Imports FCGlobals.FCVar
Module modSetupFilenames
    Sub SetDatabasePaths(ByVal DBFile As String)
        'Moving everything to the database file location
        On Error GoTo L0
        DATAPATH = cFile.PathOnly(DBFile)

        TEMP_DATA_PATH = IO.Path.Combine(DATAPATH, "FC2Temp")
        LAYOUT_PATH = IO.Path.Combine(DATAPATH, "Layouts")
        OUTPUT_PATH = IO.Path.Combine(DATAPATH, "FC2Output")
        SCAN_RESULTS_PATH = IO.Path.Combine(DATAPATH, "Scan Results")
        FORMULA_DB_FILE = IO.Path.Combine(DATAPATH, "Formulae.xml")
        UDI_DB_FILE = IO.Path.Combine(DATAPATH, "UDI.xml")
        NEW_TICKER_FOLDER = IO.Path.Combine(DATAPATH, "New Tickers")
        ' This must come after NEW_TICKER_FOLDER is assigned, because the file name is built
        ' inside that folder.
        NEW_TICKER_FILE = IO.Path.Combine(NEW_TICKER_FOLDER, "New Tickers @ .txt")

        EOD_PRICE_PATH = IO.Path.Combine(DATAPATH, "EOD")
        INTRADAY_PRICE_PATH = IO.Path.Combine(DATAPATH, "Intraday")

        MSDATAPATH = IO.Path.Combine(TEMP_DATA_PATH, "MSData")

        AUTOBACKUPFOLDER = IO.Path.Combine(DATAPATH, "Autobackups")

        XML_COMPANY_FILENAME = IO.Path.Combine(DATAPATH, "FC2Co.xml")
        XML_SECTORS_FILENAME = IO.Path.Combine(DATAPATH, "FC2Sectors.xml")
        WATCHLIST_FILE = IO.Path.Combine(DATAPATH, "Watchlists.xml")
        NEWS_PATH_AND_FILE = IO.Path.Combine(DATAPATH, "News.xml")

        'Paths that need to exist
        cFile.MkMissingDir(EOD_PRICE_PATH)
        cFile.MkMissingDir(INTRADAY_PRICE_PATH)
        cFile.MkMissingDir(TEMP_DATA_PATH)
        cFile.MkMissingDir(SCAN_RESULTS_PATH)
        cFile.MkMissingDir(OUTPUT_PATH)
        cFile.MkMissingDir(LAYOUT_PATH)
        cFile.MkMissingDir(NEW_TICKER_FOLDER)
        ' MSDATAPATH lies inside TEMP_DATA_PATH, which is created a few lines earlier.
        cFile.MkMissingDir(MSDATAPATH)
        cFile.MkMissingDir(AUTOBACKUPFOLDER)

        ' This runs only after the folders exist; each price database type gets SetupDB once, then
        ' the reference is released.
        Dim DB As clsPriceDB
        DB = New clsEODDB
        DB.SetupDB()
        DB = New clsIntradayDB
        DB.SetupDB()
        DB = Nothing

        cLog.AddAction("EOD price folder set to: " & EOD_PRICE_PATH)
        cLog.AddAction("Intraday price folder set to: " & INTRADAY_PRICE_PATH)

        Exit Sub
L0:
        cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
End Module
