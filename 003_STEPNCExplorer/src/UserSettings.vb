' Stores and reads per-user settings under HKEY_CURRENT_USER, in a key built from a fixed
' application path plus an optional section subkey. Writers open the key for writing, create it
' when absent, and close it after setting one value. Readers return the caller's default when the
' key is missing, and otherwise let GetValue fall back to the same default when the value is
' missing. Booleans are stored as DWORD 1 or 0 and read back as true for any nonzero value.
Imports Microsoft.Win32
Module UserSettings
    Public Const APP_REG_PATH As String = "Software\DrabeTro, Inc.\STEP-NC Explorer"
    ''' <summary>
    ''' An empty section gives the root application key; a section such as Window gives that root
    ''' followed by a backslash and Window.
    ''' </summary>
    Public Function KeyName(Optional ByVal sSection As String = "") As String
        If sSection <> "" Then
            Return APP_REG_PATH & "\" & sSection
        Else
            Return APP_REG_PATH
        End If
    End Function

    Public Sub SaveString(ByVal sSection As String, ByVal sValueName As String, ByVal sValue As String)
        Dim Key As RegistryKey
        Dim KeyName As String = UserSettings.KeyName(sSection)

        ' Opened writable. When the key is absent, CreateSubKey builds the full path, including
        ' missing parent keys, before the value is written.
        Key = Registry.CurrentUser.OpenSubKey(KeyName, True)
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey(KeyName)
        Key.SetValue(sValueName, sValue)
        Key.Close()
    End Sub

    Public Sub SaveBoolean(ByVal sSection As String, ByVal sValueName As String, ByVal bValue As Boolean)
        If bValue Then
            ' Stored as a DWORD of 1 or 0 through SaveDword, which QueryBoolean reads back.
            SaveDword(sSection, sValueName, 1)
        Else
            SaveDword(sSection, sValueName, 0)
        End If
    End Sub

    Public Sub SaveDword(ByVal sSection As String, ByVal sValueName As String, ByVal lValue As Integer)
        Dim Key As RegistryKey
        Dim KeyName As String = UserSettings.KeyName(sSection)

        Key = Registry.CurrentUser.OpenSubKey(KeyName, True)
        If Key Is Nothing Then Key = Registry.CurrentUser.CreateSubKey(KeyName)
        Key.SetValue(sValueName, lValue)
        Key.Close()
    End Sub

    Public Function QueryString(ByVal sSection As String, ByVal sValueName As String, Optional ByVal sDefault As String = "") As String
        Dim Key As RegistryKey
        Dim KeyName As String = UserSettings.KeyName(sSection)

        Key = Registry.CurrentUser.OpenSubKey(KeyName, True)
        If Key Is Nothing Then
            Return sDefault
        Else
            ' GetValue returns sDefault when the value name is missing, so the default covers both
            ' a missing key and a missing value.
            QueryString = CType(Key.GetValue(sValueName, sDefault), String)
            Key.Close()
        End If
    End Function

    Public Function QueryBoolean(ByVal sSection As String, ByVal sValueName As String, Optional ByVal bDefault As Boolean = False) As Boolean
        Dim lDefault As Integer
        Dim lValue As Integer
        Dim Key As RegistryKey
        Dim KeyName As String = UserSettings.KeyName(sSection)

        lDefault = 0
        ' The boolean default is turned into 1 or 0 so GetValue can fall back to it as an integer.
        If bDefault Then lDefault = 1

        Key = Registry.CurrentUser.OpenSubKey(KeyName, True)
        If Key Is Nothing Then
            Return bDefault
        Else

            lValue = CType(Key.GetValue(sValueName, lDefault), Integer)
            ' Any nonzero stored number reads as True, so a stored DWORD of 2 also gives True.
            QueryBoolean = (lValue <> 0)
            Key.Close()
        End If
    End Function

    Public Function QueryDword(ByVal sSection As String, ByVal sValueName As String, Optional ByVal lDefault As Integer = 0) As Integer
        Dim Key As RegistryKey
        Dim KeyName As String = UserSettings.KeyName(sSection)

        Key = Registry.CurrentUser.OpenSubKey(KeyName, True)
        If Key Is Nothing Then
            Return lDefault
        Else
            ' Uses the same fallback as QueryString, with the stored or default value cast to
            ' Integer.
            QueryDword = CType(Key.GetValue(sValueName, lDefault), Integer)
            Key.Close()
        End If
    End Function
End Module
