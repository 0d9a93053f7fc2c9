Imports Microsoft.Win32

Namespace FormulaGuide
''' <summary>
''' Reads, writes and deletes per-user string settings in the Windows registry under a fixed vendor
''' path in HKEY_CURRENT_USER\SOFTWARE, keyed by application name and, in the overloads, a section
''' subkey below it. Every method swallows exceptions: readers fall back to the caller's default,
''' while writers and the deleter report False. Reads open keys read-only and never create them;
''' writes and deletes create the path first. The methods share no state, so they can be called in
''' any order.
''' </summary>
Public Class RegistryHelper

    ''' <summary>
    ''' Returns defaultValue when the key or the value is missing or reading fails.
    ''' </summary>
    Public Shared Function GetValue(ByVal appName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim sValue As String = defaultValue
        Try
            Dim appKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\VelnoMex\" & appName)
            If appKey IsNot Nothing Then
                ' CStr converts a non-string value such as a DWORD to text; a value CStr cannot
                ' convert throws, and the default is kept.
                sValue = CStr(appKey.GetValue(key, defaultValue))
                appKey.Close()
            End If
        Catch ex As Exception
        End Try
        Return sValue
    End Function

    Public Shared Function SetValue(ByVal appName As String, ByVal key As String, ByVal v As String) As Boolean
        Dim success As Boolean = False
        Try
            ' CreateSubKey makes any missing part of the path, so a first write succeeds.
            Dim appKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VelnoMex\" & appName)
            If appKey IsNot Nothing Then
                ' A String argument is stored as a registry string value; passing Nothing makes
                ' the library throw, so the method returns False.
                appKey.SetValue(key, v)
                appKey.Close()
                success = True
            End If
        Catch ex As Exception
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Removes a subkey named key, not a value. A missing subkey or one with children throws,
    ''' giving False.
    ''' </summary>
    Public Shared Function DeleteKey(ByVal appName As String, ByVal key As String) As Boolean
        Dim success As Boolean = False
        Try
            ' Opening with CreateSubKey means a missing application path is created, even when the
            ' delete below then fails.
            Using appKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VelnoMex\" & appName)
                If appKey IsNot Nothing Then
                    appKey.DeleteSubKey(key)
                    success = True
                End If
            End Using
        Catch ex As Exception
        End Try
        Return success
    End Function


    '应用+浮动窗体

    Public Shared Function GetValue(ByVal appName As String, ByVal sectionName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim sValue As String = defaultValue
        Try
            ' With appName "App" and sectionName "Float", this opens the "App\Float" subkey under
            ' the vendor path.
            Dim appKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\VelnoMex\" & appName & "\" & sectionName)
            If appKey IsNot Nothing Then
                sValue = CStr(appKey.GetValue(key, defaultValue))
                appKey.Close()
            End If
        Catch ex As Exception
        End Try
        Return sValue
    End Function

    Public Shared Function SetValue(ByVal appName As String, ByVal sectionName As String, ByVal key As String, ByVal v As String) As Boolean
        Dim success As Boolean = False
        Try
            ' Both the application and section levels are created when absent.
            Dim appKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VelnoMex\" & appName & "\" & sectionName)
            If appKey IsNot Nothing Then
                appKey.SetValue(key, v)
                appKey.Close()
                success = True
            End If
        Catch ex As Exception
        End Try
        Return success
    End Function
End Class
End Namespace
