Imports Microsoft.Win32

Namespace FormulaGuide
Public Class RegistryHelper

    ''' <summary>
    ''' Returns defaultValue when the key or the value is missing or reading fails.
    ''' </summary>
    Public Shared Function GetValue(ByVal appName As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim sValue As String = defaultValue
        Try
            Dim lmRegistry As RegistryKey = Registry.CurrentUser
            Dim k1 As RegistryKey = lmRegistry.OpenSubKey("SOFTWARE\\VelnoMex\\" & appName)
            If k1 IsNot Nothing Then
                sValue = CStr(k1.GetValue(key, defaultValue))
                k1.Close()
            End If
        Catch ex As Exception
        End Try
        Return sValue
    End Function

    Public Shared Function SetValue(ByVal appName As String, ByVal key As String, ByVal v As String) As Boolean
        Dim b As Boolean = False
        Try
            Dim lmRegistry As RegistryKey = Registry.CurrentUser
            ' CreateSubKey makes any missing part of the path, so a first write succeeds.
            Dim k1 As RegistryKey = lmRegistry.CreateSubKey("SOFTWARE\\VelnoMex\\" & appName)
            If k1 IsNot Nothing Then
                k1.SetValue(key, v)
                k1.Close()
                b = True
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function

    ''' <summary>
    ''' Removes a subkey named key, not a value. A missing subkey or one with children throws,
    ''' giving False.
    ''' </summary>
    Public Shared Function DeleteKey(ByVal appName As String, ByVal key As String) As Boolean
        Dim b As Boolean = False
        Try
            Dim lmRegistry As RegistryKey = Registry.CurrentUser
            Using k1 As RegistryKey = lmRegistry.CreateSubKey("SOFTWARE\\VelnoMex\\" & appName)
                If k1 IsNot Nothing Then
                    k1.DeleteSubKey(key)
                    b = True
                End If
            End Using
        Catch ex As Exception
        End Try
        Return b
    End Function


    '应用+浮动窗体

    Public Shared Function GetValue(ByVal seg0 As String, ByVal seg1 As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim sValue As String = defaultValue
        Try
            Dim lmRegistry As RegistryKey = Registry.CurrentUser
            Dim k1 As RegistryKey = lmRegistry.OpenSubKey("SOFTWARE\\VelnoMex\\" & seg0 & "\\" & seg1)
            If k1 IsNot Nothing Then
                sValue = CStr(k1.GetValue(key, defaultValue))
                k1.Close()
            End If
        Catch ex As Exception
        End Try
        Return sValue
    End Function

    Public Shared Function SetValue(ByVal seg0 As String, ByVal seg1 As String, ByVal key As String, ByVal v As String) As Boolean
        Dim b As Boolean = False
        Try
            Dim lmRegistry As RegistryKey = Registry.CurrentUser
            Dim k1 As RegistryKey = lmRegistry.CreateSubKey("SOFTWARE\\VelnoMex\\" & seg0 & "\\" & seg1)
            If k1 IsNot Nothing Then
                k1.SetValue(key, v)
                k1.Close()
                b = True
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function
End Class
End Namespace
