Imports System.Globalization
Imports System.IO

''' <summary>
''' Keeps name=value settings, one a line, in a text file. sGet returns a stored value in the type
''' of its default, or the default itself when the name is not stored.
''' </summary>
Public Class clsSettings
    Private cLog As clsLog
    Private ReadOnly mvarSettings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private mvarFilename As String = ""

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    Public ReadOnly Property SettingsCount() As Integer
        Get
            Return mvarSettings.Count
        End Get
    End Property

    Public Function sGet(ByVal Name As String, ByVal DefaultValue As Object) As Object
        Dim stored As String = Nothing
        If Not mvarSettings.TryGetValue(Name, stored) Then Return DefaultValue
        Try
            Select Case True
                Case TypeOf DefaultValue Is Color
                    Return Color.FromArgb(Integer.Parse(stored, CultureInfo.InvariantCulture))
                Case TypeOf DefaultValue Is Boolean
                    ' "True"/"False", or a number as a check box's state is stored (0 is False).
                    Return CBool(stored)
                Case TypeOf DefaultValue Is Date
                    Return Date.Parse(stored, CultureInfo.InvariantCulture)
                Case TypeOf DefaultValue Is String, DefaultValue Is Nothing
                    Return stored
                Case Else
                    Return Convert.ChangeType(stored, DefaultValue.GetType, CultureInfo.InvariantCulture)
            End Select
        Catch ex As Exception
            cLog.AddAction("Setting " & Name & " is not a " & DefaultValue.GetType.Name, "", "")
            Return DefaultValue
        End Try
    End Function

    Public Sub sSet(ByVal Name As String, ByVal Value As Object)
        Select Case True
            Case TypeOf Value Is Color
                mvarSettings(Name) = CType(Value, Color).ToArgb.ToString(CultureInfo.InvariantCulture)
            Case TypeOf Value Is [Enum]
                ' Stored as its number, as a check box's state (0, 1 or 2) reads back.
                mvarSettings(Name) = Convert.ToInt64(Value).ToString(CultureInfo.InvariantCulture)
            Case TypeOf Value Is Date
                mvarSettings(Name) = CDate(Value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Case TypeOf Value Is IFormattable
                mvarSettings(Name) = CType(Value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Case Else
                mvarSettings(Name) = If(Value Is Nothing, "", Value.ToString)
        End Select
    End Sub

    Public Sub LoadSettings(ByVal Filename As String)
        mvarFilename = Filename
        mvarSettings.Clear()
        If Not File.Exists(Filename) Then Return
        For Each line As String In File.ReadAllLines(Filename)
            Dim pos As Integer = line.IndexOf("="c)
            If pos > 0 Then mvarSettings(line.Substring(0, pos)) = line.Substring(pos + 1).Replace("\n", vbCrLf)
        Next
    End Sub

    Public Sub SaveSettings(Optional ByVal Filename As String = "")
        If Filename <> "" Then mvarFilename = Filename
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(mvarFilename)))
            File.WriteAllLines(mvarFilename, mvarSettings.Select(Function(kv) kv.Key & "=" & kv.Value.Replace(vbCrLf, "\n")))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The file these settings were last loaded from or saved to.
    ''' </summary>
    Public ReadOnly Property CurrentSettingsFile() As String
        Get
            Return mvarFilename
        End Get
    End Property

    ''' <summary>
    ''' Puts the file first in the list of recent files called Name (kept as one setting, at
    ''' most eight files, none twice).
    ''' </summary>
    Public Sub AddToRecentFileList(ByVal Name As String, ByVal Filename As String)
        Dim Files As List(Of String) = LoadRecentFileList(Name).Cast(Of String).Where(Function(f) String.Compare(f, Filename, True) <> 0).ToList
        Files.Insert(0, Filename)
        sSet(Name & "RecentFiles", Join(Files.Take(8).ToArray, "|"))
    End Sub

    ''' <summary>
    ''' The list of recent files called Name, the latest first.
    ''' </summary>
    Public Function LoadRecentFileList(ByVal Name As String) As Collection
        Dim Files As New Collection
        For Each f As String In CStr(sGet(Name & "RecentFiles", "")).Split("|"c)
            If f <> "" Then Files.Add(f)
        Next
        Return Files
    End Function

    Public Sub DeleteSettingByName(ByVal Name As String)
        mvarSettings.Remove(Name)
    End Sub

    Public Sub StoreWindowSettings(ByVal Name As String, ByVal Frm As Form)
        sSet(Name & "WindowState", CInt(Frm.WindowState))
        Dim bounds As Rectangle = If(Frm.WindowState = FormWindowState.Normal, Frm.Bounds, Frm.RestoreBounds)
        sSet(Name & "Left", bounds.Left)
        sSet(Name & "Top", bounds.Top)
        sSet(Name & "Width", bounds.Width)
        sSet(Name & "Height", bounds.Height)
    End Sub

    ''' <summary>
    ''' Puts a form back where StoreWindowSettings left it; with Resize the size is restored too.
    ''' </summary>
    Public Sub ReadWindowSettings(ByVal Name As String, ByVal Frm As Form, ByVal Resize As Boolean)
        If Not mvarSettings.ContainsKey(Name & "Left") Then Return
        Frm.StartPosition = FormStartPosition.Manual
        Frm.Location = New Point(CInt(sGet(Name & "Left", Frm.Left)), CInt(sGet(Name & "Top", Frm.Top)))
        If Resize Then Frm.Size = New Size(CInt(sGet(Name & "Width", Frm.Width)), CInt(sGet(Name & "Height", Frm.Height)))
        If CInt(sGet(Name & "WindowState", 0)) = FormWindowState.Maximized Then Frm.WindowState = FormWindowState.Maximized
    End Sub

    Public Sub StoreColumnSettings(ByVal Name As String, ByVal LV As ListView)
        For Each col As ColumnHeader In LV.Columns
            sSet(Name & "Col" & col.Index, col.Width)
        Next
    End Sub

    Public Sub ReadColumnSettings(ByVal Name As String, ByVal LV As ListView)
        For Each col As ColumnHeader In LV.Columns
            col.Width = CInt(sGet(Name & "Col" & col.Index, col.Width))
        Next
    End Sub
End Class
