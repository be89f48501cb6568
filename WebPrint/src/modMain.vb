' Helpers for turning a delimited string into a StringCollection and back, for keeping a
' most-recently-used list and copying it into a combo box, and for reading and writing values
' under HKEY_CURRENT_USER. The MRU routines change the passed collection in place, and the combo
' box is refilled from that collection. The registry helpers open a subkey, act on one value,
' close the key again and report problems only to debug output.
Imports System.Collections.Specialized
Imports Microsoft.Win32

Module modMain

    Public AppName As String = My.Application.Info.Title
    Public AppVersion As String = My.Application.Info.Version.ToString
    Public AppInfo As String = "http://www.printvendor.example"
    Public IconsInfo As String = "http://www.visualpharm.com"

    ''' <summary>
    ''' Subkey under HKEY_CURRENT_USER and value names for the registry helpers below, covering a
    ''' language setting and a program to run after saving, with its parameters.
    ''' </summary>
    Public RegSubKeyName_PDFCreator As String = "Software\PDFCreator\Program"
    Public RegValueName_Language As String = "Language"
    Public RegValueName_RunProg As String = "RunProgramAfterSaving"
    Public RegValueName_PName As String = "RunProgramAfterSavingProgramname"
    Public RegValueName_PParms As String = "RunProgramAfterSavingProgramParameters"

    Public Function String2StringCollection(ByVal SammelString As String, _
                                            ByVal Delimiter As String) As StringCollection
        Dim Ergebnis As New StringCollection
        Dim Eintrag As String
        ' Only the first character of Delimiter splits the string, and empty pieces are dropped,
        ' so "a;;b;" with ";" gives [a, b].
        For Each Eintrag In SammelString.Split(CChar(Delimiter))
            If Eintrag > "" Then
                Ergebnis.Add(Eintrag)
            End If
        Next
        Return Ergebnis
    End Function

    Public Function StringCollection2String(ByVal StringCollection As StringCollection, _
                                            ByVal Delimiter As String) As String
        Dim Eintrag As String
        Dim Ergebnis As String = ""
        For Each Eintrag In StringCollection
            If Eintrag > "" Then
                ' Each non-empty entry gets a delimiter in front, and the one leading delimiter is
                ' cut off below, so [a, "", b] with ";" yields "a;b".
                Ergebnis &= Delimiter & Eintrag
            End If
        Next
        If Ergebnis.StartsWith(Delimiter) Then   'Ein Delimiter am Anfang abschneiden
            Ergebnis = Ergebnis.Substring(Delimiter.Length)
        End If
        Return Ergebnis
    End Function

    Public Sub SaveToMruList(ByVal MruList As StringCollection, _
                             ByVal MruEntry As String, _
                             ByVal MruMaxEntries As Integer)
        With MruList
            ' An existing entry is moved to the top instead of being added twice. With a maximum
            ' of 3, adding b to [a,b,c] gives [b,a,c], and adding d then gives [d,b,a,c], which is
            ' trimmed to [d,b,a].
            If .Contains(MruEntry) Then
                .RemoveAt(.IndexOf(MruEntry))
            End If
            .Insert(0, MruEntry)    'Ganz oben in die Zuletzt-Verwendet-Liste eintragen
            ' Only one entry is removed per call, which is enough as long as each call adds at
            ' most one.
            If .Count > MruMaxEntries Then
                .RemoveAt(.Count - 1)    'Wenn zuviele Einträge, den letzten löschen
            End If
        End With
    End Sub

    Public Sub MruUpdateComboBox(ByVal MruComboBox As ComponentFactory.Krypton.Toolkit.KryptonComboBox, _
                                 ByVal MruList As StringCollection)
        'Ehemals in der ComboBox vorhandene Einträge sind durch die neue Liste ersetzt
        With MruComboBox
            .Items.Clear()
            Dim Eintrag As String
            For Each Eintrag In MruList
                .Items.Add(Eintrag)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns DefaultValue when the subkey or the value is absent. The key is opened read-only and
    ''' closed after reading.
    ''' </summary>
    Public Function HKCU_ValueLesen(ByVal SubKeyName As String, _
                                    ByVal ValueName As String, _
                                    ByVal DefaultValue As Object) As Object
        Dim Ergebnis As Object = Nothing
        Dim RegKey As RegistryKey
        RegKey = Registry.CurrentUser.OpenSubKey(SubKeyName)
        If RegKey IsNot Nothing Then
            Try
                Ergebnis = RegKey.GetValue(ValueName)
                If Ergebnis Is Nothing Then
                    Ergebnis = DefaultValue
                End If
            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.Message)
            End Try
            RegKey.Close()
        Else
            Ergebnis = DefaultValue
        End If
        Return Ergebnis
    End Function

    Public Function HKCU_ValueSchreiben(ByVal SubKeyName As String, _
                                        ByVal ValueName As String, _
                                        ByVal ValueWert As Object, _
                                        Optional ByVal ValueTyp As RegistryValueKind = RegistryValueKind.[String]) As Boolean
        Dim Ergebnis As Boolean = False
        Dim RegKey As RegistryKey
        ' The subkey is opened writable, and a missing one is created. If creation fails, False is
        ' returned before any value is written.
        RegKey = Registry.CurrentUser.OpenSubKey(SubKeyName, True)
        If RegKey Is Nothing Then
            Try
                RegKey = Registry.CurrentUser.CreateSubKey(SubKeyName)
            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.Message)
                Return False
            End Try
        End If
        Try
            RegKey.SetValue(ValueName, ValueWert, ValueTyp)
            ' Becomes True only after SetValue succeeds. Errors go to debug output instead of
            ' being raised.
            Ergebnis = True
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.Message)
        End Try
        RegKey.Close()
        Return Ergebnis
    End Function

End Module
