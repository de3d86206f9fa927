Imports SJVars

''' <summary>
''' The further indicators' periods, read from the settings on every access with the setup form's
''' defaults.
''' </summary>
Public Module modPeriods

    ''' <summary>
    ''' Each property reads the settings on every access with no caching, so a newly saved period
    ''' takes effect on the next read. Here 14 is used when nothing is stored.
    ''' </summary>
    Public ReadOnly Property ATRPeriod() As Integer
        Get
            Return clsShared.cSettings.sGet("ATRPeriod", 14)
        End Get
    End Property

    Public ReadOnly Property OBVMAPeriod() As Integer
        Get
            Return clsShared.cSettings.sGet("OBVMAPeriod", 14)
        End Get
    End Property

    Public ReadOnly Property OBVTriggerPeriod() As Integer
        Get
            Return clsShared.cSettings.sGet("OBVTriggerPeriod", 14)
        End Get
    End Property

    Public ReadOnly Property MFIPeriod() As Integer
        Get
            Return clsShared.cSettings.sGet("MFIPeriod", 14)
        End Get
    End Property

    Public ReadOnly Property RSIVolPeriod() As Integer
        Get
            ' The key is written "RSIVOLPeriod" and must match exactly what the setup form saves.
            Return clsShared.cSettings.sGet("RSIVOLPeriod", 14)
        End Get
    End Property

    Public ReadOnly Property MARSIVolPeriod() As Integer
        Get
            ' Unlike the other periods, this one defaults to 5.
            Return clsShared.cSettings.sGet("MARSIVOLPeriod", 5)
        End Get
    End Property

End Module
