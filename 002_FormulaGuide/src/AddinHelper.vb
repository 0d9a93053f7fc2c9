Imports System.Threading
Imports System.IO
Namespace FormulaGuide
Module AddinHelper
    Public Sub AddinReload()
        ' Runs the launch on its own thread so the caller returns at once; nothing waits on or
        ' joins this thread.
        Dim readdinTreadRunHelper As Thread = New Thread(AddressOf readdin_thread)
        readdinTreadRunHelper.Start()

    End Sub
    Private Sub readdin_thread()
        Dim ExePath As String = Path.Combine(GLB.AppPath, "AddinHelper.exe")
        ' Exits without logging when the helper executable is not in the application folder.
        If File.Exists(ExePath) = False Then Exit Sub

        Comm.PR("readdin Thread")

        '1、启动服务程序

        Try
            Comm.PR("readdin call exe")
            Dim si As New ProcessStartInfo
            With si
                .CreateNoWindow = True
                .FileName = ExePath
                .WindowStyle = ProcessWindowStyle.Hidden
                .Arguments = "VelnoMex reload"
            End With
            ' Starts the helper hidden with fixed arguments and does not wait for it; a start
            ' failure is only logged, and the exit line is logged either way.
            Process.Start(si)
        Catch ex As Exception
            Comm.PR("readdin err:" & ex.Message)
        End Try
        Comm.PR("readdin has exit")
    End Sub
End Module
End Namespace
