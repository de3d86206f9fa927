' Tracks which overlays are switched on for one chart, keyed so that each overlay type appears
' once and each UDI appears once per ID. Overlays maps a string key, the type number plus "_" and
' the ID for UDIs, to a clsOverlaySettings. colUDIKeys keeps the bare UDI IDs, so UDIIsActive and
' AnyUDIActive need not scan the list. ToggleOverlay, ActivateUDI and DeactivateUDI update both
' collections together, and ClearAllOverlays empties colUDIKeys along with the overlays it drops.
' CreateFromXML rebuilds both collections from saved text, and DataAsXML writes the list back in
' collection order.
Imports System.Collections
Imports System.Text

Public Class clsOverlays
    Implements IEnumerable
    ''' <summary>
    ''' Keys are strings: UDIOVERLAY with ID "abc" is stored under "170_abc", and EMA1OVERLAY under
    ''' "101".
    ''' </summary>
    Private Overlays As New Collection
    Private colUDIKeys As New Collection '' Monitors what UDI's are active. It holds the non-converted ID's.

    Public Sub Clear()
        Call Me.ClearAllOverlays(True)
    End Sub
    ''' <summary>
    ''' Index is one-based, as in Collection, and must be between 1 and Count. The setter
    ''' removes the old item and puts the new one in its place, under the key ToggleOverlay
    ''' builds, so the position is kept.
    ''' </summary>
    Default Public Property Overlay(ByVal Index As Integer) As clsOverlaySettings
        Get
            Overlay = Overlays(Index)
        End Get
        Set(ByVal Newoverlay As clsOverlaySettings)
            ' The key is built the same way as in ToggleOverlay. Add raises an error if another
            ' item already holds that key.
            Dim s As String = Newoverlay.OverlayType
            If Newoverlay.ID.Length > 0 Then s &= "_" & Newoverlay.ID
            ' The old item is removed by position, and the new one is inserted before that same
            ' position. When the last item is replaced, Index now exceeds Count, so the new item
            ' is appended instead. Example: with three items and Index 3, two remain after removal
            ' and the new item is appended as item 3.
            Overlays.Remove(Index)
            If Index > Overlays.Count Then Overlays.Add(Newoverlay, s) Else Overlays.Add(Newoverlay, s, Before:=Index)
            If Newoverlay.OverlayType = eOverlays.UDIOVERLAY Then ActivateUDI(Newoverlay)
        End Set
    End Property

    Public ReadOnly Property UDIKeys() As Collection
        Get
            UDIKeys = colUDIKeys
        End Get
    End Property

    Public Sub ToggleOverlay(ByVal OverlayType As eOverlays, Optional ByVal ID As String = "")
        Dim s As String

        s = OverlayType
        If ID.Length > 0 Then s &= "_" & ID
        If Overlays.Contains(s) Then 'if it has to be toggled then remove it - this should be if its turned on.
            Overlays.Remove(s)
            If OverlayType = eOverlays.UDIOVERLAY Then
                ' Only UDI overlays are mirrored in colUDIKeys, so other types skip this step.
                If colUDIKeys.Contains(ID) Then
                    colUDIKeys.Remove(ID)
                End If
            End If
            Return
        End If
        Dim cOv As New clsOverlaySettings
        cOv.OverlayType = OverlayType
        cOv.ID = ID
        Overlays.Add(cOv, s)
        If OverlayType = eOverlays.UDIOVERLAY Then
            ' The guard stops an ID that is already listed from raising a duplicate-key error.
            If Not colUDIKeys.Contains(ID) Then colUDIKeys.Add(ID, ID)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the ID entry rather than simply adding it, so it does not fail when the ID is
    ''' already listed.
    ''' </summary>
    Private Sub ActivateUDI(ByRef cNewItem As clsOverlaySettings)
        If colUDIKeys.Contains(cNewItem.ID) Then colUDIKeys.Remove(cNewItem.ID)
        colUDIKeys.Add(cNewItem.ID, cNewItem.ID)
    End Sub
    Public Sub ActivateUDI(ByVal ID As String)
        Dim s As String = UDIKey(ID)
        Dim cOverlay As New clsOverlaySettings
        cOverlay.OverlayType = eOverlays.UDIOVERLAY
        cOverlay.ID = ID
        ' Nothing happens when the key is already present, so calling this twice for one ID leaves
        ' a single overlay.
        If Not Overlays.Contains(s) Then
            Overlays.Add(cOverlay, s)
            colUDIKeys.Add(ID, ID)
        End If
    End Sub
    Public Sub ActivateOverlay(ByVal OverlayType As Integer, Optional ByVal ForceMulti As Boolean = False)
        Dim cOverlay As New clsOverlaySettings
        cOverlay.OverlayType = OverlayType
        ' Collection keys are strings, so the integer type is converted to its decimal text, the
        ' same key ToggleOverlay builds for types without an ID.
        If Not Overlays.Contains(OverlayType) Then
            Overlays.Add(cOverlay, OverlayType)
        End If
    End Sub
    Public Sub DeactivateUDI(ByVal ID As String)
        Dim s As String
        s = UDIKey(ID)
        If Overlays.Contains(s) Then
            Overlays.Remove(s)
            colUDIKeys.Remove(ID)
        End If
    End Sub
    Public Sub DeactivateOverlay(ByVal OverlayType As Integer)
        If Overlays.Contains(OverlayType) Then
            ' CStr matters here, because Remove given an Integer would remove by position rather
            ' than by key.
            Overlays.Remove(CStr(OverlayType))
        End If
    End Sub
    Public Function IsActive(ByVal OverlayType As Integer) As Boolean
        If Overlays.Contains(OverlayType) Then
            IsActive = True
        Else
            IsActive = False
        End If
    End Function

    Public Function AnyUDIActive() As Boolean
        ' Falls through to the default False when no UDI IDs are held.
        If colUDIKeys.Count > 0 Then Return True
    End Function

    Public Function UDIIsActive(ByVal ID As String) As Boolean
        Dim s As String = UDIKey(ID)
        ' Checked against the bare ID in colUDIKeys, not against the overlay list.
        If colUDIKeys.Contains(ID) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ClearAllOverlays(ByVal TotalWipe As Boolean)
        Dim cOverlay As clsOverlaySettings
        Dim c As Integer
        ' Cleared in both branches. The partial wipe also drops every UDI overlay, because
        ' UDIOVERLAY (170) is above the cut-off.
        colUDIKeys.Clear()
        If TotalWipe Then
            Overlays.Clear()
        Else
            'Can keep through wipe all but info bars - so that can switch between charts
            For c = Overlays.Count To 1 Step -1
                cOverlay = Overlays(c)
                If cOverlay.OverlayType > ProtectOverlaysBelow Then
                    Overlays.Remove(c)
                End If
            Next
        End If
    End Sub
    Public Function GetOverlayName(ByVal Index As eOverlays) As String
        '       Converts the index value into what it should be for the disclaimer.
        GetOverlayName = ""
        Select Case Index
            ' Zero, negative and unlisted types all return the empty string set above.
            Case Is <= 0
            Case eOverlays.EMA1OVERLAY
                GetOverlayName = "EMA1"
            Case eOverlays.EMA2OVERLAY
                GetOverlayName = "EMA2"
            Case eOverlays.EMA3OVERLAY
                GetOverlayName = "EMA3"
            Case eOverlays.RSIOVERLAY
                ' The RSI label follows the UseCalculatedRSI setting, read with a default of
                ' False.
                If SJVars.clsShared.cSettings.sGet("UseCalculatedRSI", False) = True Then
                    GetOverlayName = "RSI (Calculated)"
                Else
                    GetOverlayName = "RSI (Averaged)"
                End If

            Case eOverlays.SMA1OVERLAY
                GetOverlayName = "SMA1"
            Case eOverlays.SMA2OVERLAY
                GetOverlayName = "SMA2"
            Case eOverlays.SMA3OVERLAY
                GetOverlayName = "SMA3"
            Case eOverlays.UDIOVERLAY
                GetOverlayName = "UDI"
        End Select
    End Function

    Public Sub ToggleUDI(ByVal ID As String)
        ToggleOverlay(eOverlays.UDIOVERLAY, ID)
    End Sub
    Public Function DataAsXML() As String
        Dim [cStr] As New System.Text.StringBuilder, cSett As clsOverlaySettings
        [cStr].AppendLine(vbTab & vbTab & "<Overlays>")
        ' Items come out in the order they were added to the collection.
        For Each cSett In Overlays
            [cStr].AppendLine(cSett.DataAsXML)
        Next
        [cStr].Append(vbTab & vbTab & "</Overlays>")
        Return [cStr].ToString
    End Function
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim cOverlay As clsOverlaySettings
        Dim sSections() As String
        CreateFromXML = False
        Try
            ' Clear wipes both collections, so the result holds only what the text lists.
            Clear()
            ReDim sSections(1)
            SJVars.clsShared.cHtml.ExtractXMLArray(XMLData, "<Overlays>", "</Overlays>", "</Overlay>", sSections)
            Dim lLoop As Integer
            For lLoop = 0 To sSections.Length - 1
                ' Only pieces that hold an <Overlay> opening tag, compared case-insensitively, are
                ' parsed; other leftovers from the split are skipped.
                If InStr(1, sSections(lLoop), "<Overlay>", CompareMethod.Text) > 0 Then
                    cOverlay = New clsOverlaySettings
                    cOverlay.CreateFromXML(sSections(lLoop))
                    ' UDIs are routed through ActivateUDI so that colUDIKeys is filled too. Other
                    ' types go through ActivateOverlay, which ignores a type that is already
                    ' present.
                    If cOverlay.OverlayType = eOverlays.UDIOVERLAY Then
                        ActivateUDI(cOverlay.ID)
                    Else
                        ActivateOverlay(cOverlay.OverlayType)
                    End If

                End If
            Next
            sSections = Nothing
            CreateFromXML = True
        Catch ex As Exception

            ' On any error the exception is logged and the function returns False; overlays read
            ' before the error stay in place.
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function UDIKey(ByVal ID As String) As String
        ' For example, ID "abc" gives the key "170_abc".
        Return eOverlays.UDIOVERLAY & "_" & ID
    End Function
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Overlays.GetEnumerator
    End Function
    Public Sub New()

    End Sub
End Class
