Namespace My

    ''' <summary>
    ''' The guard runs once. StartupMaster's settings start it with /close to stop the guard that
    ''' is running: that guard then exits, and the process started with /close shows nothing.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' With no guard running, /close has nothing to stop.
            e.Cancel = e.CommandLine.Contains("/close")
        End Sub

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            If e.CommandLine.Contains("/close") Then MainForm.Close()
        End Sub

    End Class

End Namespace
