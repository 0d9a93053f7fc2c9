Imports Microsoft.Win32

Namespace SoftRegAPI
Public Class RegistryHelper

    ''' <summary>
    ''' Reads a value under HKEY_CURRENT_USER\SOFTWARE\appName. It falls back to defaultValue when
    ''' the key or value is missing or any exception occurs.
    ''' </summary>
    Public Shared Function GetValue(ByVal appName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim retValue As String = defaultValue
        Try
            Dim appKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\" & appName)
            If appKey IsNot Nothing Then
                ' RegistryKey.GetValue returns Object, which is converted to String implicitly, so
                ' a DWORD value comes back as its digits.
                retValue = appKey.GetValue(key, defaultValue)
                appKey.Close()
            End If
        Catch ex As Exception

        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key or creates it if absent, so the first write for an app makes its
    ''' key. Any failure returns False instead of throwing.
    ''' </summary>
    Public Shared Function SetValue(ByVal appName As String, ByVal key As String, ByVal v As String) As Boolean
        Dim success As Boolean = False
        Try
            Dim appKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\" & appName)
            If appKey IsNot Nothing Then
                ' v is a String, so the value is stored as REG_SZ and overwrites any existing
                ' value of that name.
                appKey.SetValue(key, v)
                appKey.Close()
                success = True
            End If
        Catch ex As Exception

        End Try
        Return success
    End Function

    ''' <summary>
    ''' Works like the two-part overload, but one level deeper under SOFTWARE\appName\sectionName.
    ''' </summary>
    Public Shared Function GetValue(ByVal appName As String, ByVal sectionName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim retValue As String = defaultValue
        Try
            Dim appKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\" & appName & "\" & sectionName)
            If appKey IsNot Nothing Then
                retValue = appKey.GetValue(key, defaultValue)
                appKey.Close()
            End If
        Catch ex As Exception

        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Section form of SetValue. It creates the appName and sectionName keys as needed.
    ''' </summary>
    Public Shared Function SetValue(ByVal appName As String, ByVal sectionName As String, ByVal key As String, ByVal v As String) As Boolean
        Dim success As Boolean = False
        Try
            Dim appKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\" & appName & "\" & sectionName)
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
