Option Strict Off
Option Explicit On


Public Class clsShared
    Inherits SJVars.clsShared
    ''' <summary>
    ''' One shared layout store for the whole process.
    ''' </summary>
    Public Shared cLayouts As New clsLayouts
    Public Sub New()

    End Sub
End Class
Friend Module modConst
    ''' <summary>
    ''' ClearAllOverlays(False) keeps overlay types up to and including this value and removes
    ''' the rest.
    ''' </summary>
    Public Const ProtectOverlaysBelow As Integer = 100
End Module
''' <summary>
''' Values are saved as numbers in layout text, so existing numbers must not change. Members
''' without an explicit value follow the one before: DATEAXIS is 2, EMA2OVERLAY is 102 and
''' SMA1OVERLAY is 160. Inserting a member inside such a run shifts every later value.
''' </summary>
Public Enum eOverlays
    '       Note: This placeholder should be used to ensure that all unprotected items are removed.
    '       Under previous system the main chart was always stored as a 1, so that's why there
    '       is a gap. Could be removed if all the layouts didn't need to be viewed.
    '       Note also that the Multis in the study file must be setup in the same order.
    PRICEAXIS = 1 'The Number here is only important for the info bars cut off point. This masquerades the correct number was.
    DATEAXIS
    GRIDLINESOVERLAY
    INDICATOR12OVERLAY = 10
    VOLUMEOVERLAY = 20
    VOLUMEMAOVERLAY
    VOLUMECOLOUROVERLAY
    VOLUMESMALLOVERLAY
    ShowGainUsingClose = 30
    ShowGainUsingTypical 'Not in events *60*
    EMA1OVERLAY = 101
    EMA2OVERLAY
    EMA3OVERLAY
    HILOOVERLAY = 108
    BOLLOVERLAY
    SWINGOVERLAY
    SECONDSTOCKOVERLAY
    MMAOVERLAY
    SECTOROVERLAY
    OBVOVERLAY
    SAROVERLAY
    OBVWITHMA = 117
    LSQROVERLAY
    WMA1OVERLAY
    WMA2OVERLAY
    WMA3OVERLAY
    BAND1OVERLAY = 125
    BAND2OVERLAY
    BAND3OVERLAY
    REDVSGREEN = 130
    RSIOVERLAY = 134
    ATROverlay = 143
    ADOverlay = 147
    DarvasOverlay


    'TEAMWORK OVERLAYS
    TRANSOVERLAY = 154
    NEWSOVERLAY
    AUTOSUPRESLINES = 158
    PIVOTPOINTLINES
    SMA1OVERLAY
    SMA2OVERLAY
    SMA3OVERLAY
    CVOLOVERLAY = 164
    RVOLOVERLAY
    MAGUESSOVERLAY = 167
    CCIOVERLAY = 169
    UDIOVERLAY = 170
    SHOWUDIFORMULAE = 175
    VolatilityOverlay = 180

    ''' <summary>
    ''' Max is 181, one above VolatilityOverlay.
    ''' </summary>
    Max
End Enum
