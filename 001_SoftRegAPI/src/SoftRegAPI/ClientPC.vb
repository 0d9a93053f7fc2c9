Imports System.Management
Namespace SoftRegAPI
Public Class ClientPC


    ''' <summary>
    ''' Walks every processor and keeps the ProcessorId of the last one. Returns an empty string
    ''' when no processor is listed, and "Unknow" when WMI or a null value throws.
    ''' </summary>
    Public Function GetCpuID() As String
        Try
            Dim strCpu As String = ""
            Dim cpu As New ManagementClass("Win32_Processor")
            Dim cpus As ManagementObjectCollection = cpu.GetInstances()
            Dim cp As ManagementObject
            For Each cp In cpus
                strCpu = cp.Properties("ProcessorId").Value.ToString()
            Next
            cpus = Nothing
            cpu = Nothing
            Return strCpu
        Catch ex As Exception
            Return "Unknow"
        End Try
    End Function

    ''' <summary>
    ''' Returns the MAC of the first adapter whose IPEnabled is true and stops there. It is empty
    ''' when no adapter qualifies and "Unknow" on failure.
    ''' </summary>
    Public Function GetMacAddress() As String
        Try
            Dim mac As String = ""
            Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                ' Convert.ToBoolean turns a missing IPEnabled value into False, so those adapters
                ' are skipped.
                If Convert.ToBoolean(mo("IPEnabled")) Then
                    mac = mo("MacAddress").ToString()

                    Exit For
                End If
            Next
            moc = Nothing
            mc = Nothing
            Return mac
        Catch ex As Exception
            Return "Unknow"
        End Try
    End Function

    ''' <summary>
    ''' As in GetCpuID, the last drive enumerated wins, and the value taken is its Model string.
    ''' </summary>
    Public Function GetDiskID() As String
        Try
            Dim HDID As String = ""
            Dim HDs As New ManagementClass("Win32_DiskDrive")
            Dim HDCol As ManagementObjectCollection = HDs.GetInstances()
            Dim HD As ManagementObject
            For Each HD In HDCol
                HDID = HD.Properties("Model").Value.ToString()
            Next
            HDCol = Nothing
            HDs = Nothing
            Return HDID
        Catch ex As Exception
            Return "Unknow"
        End Try
    End Function

End Class
End Namespace
