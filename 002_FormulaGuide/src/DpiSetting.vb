' Keeps a process-wide on/off flag that is read from the registry on the first query and cached
' after that; SetDPI replaces the cached value and stores it.
Namespace FormulaGuide
Public Class DpiSetting

    Private Shared mIsDPION As Boolean = False
    Private Shared isInit As Boolean = False

    Public Shared Function IsDpiOn() As Boolean
        On Error Resume Next
        If isInit Then Return mIsDPION
        mIsDPION = GetDpiOn()
        isInit = True
        Return mIsDPION
    End Function

    Public Shared Sub SetDPI(isOn As Boolean)
        On Error Resume Next
        mIsDPION = isOn
        ' Marking the flag initialized stops IsDpiOn from rereading the registry, so the set value
        ' holds even if the write below fails.
        isInit = True
        SetDpiON(isOn)
    End Sub

    Private Shared Function GetDpiOn() As Boolean
        Try
            Dim v As String = RegistryHelper.GetValue("FormulaGuide", "IsDpiOn", "")
            If (v = "") Then
                Return False
            Else
                Return Convert.ToBoolean(v)
            End If
        Catch ex As Exception
            ' A stored value that does not parse, such as "yes", ends up here and counts as on,
            ' while an empty value counts as off.
            Return True
        End Try
    End Function

    Private Shared Sub SetDpiON(v As Boolean)
        Try
            RegistryHelper.SetValue("FormulaGuide", "IsDpiOn", v.ToString())
        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
