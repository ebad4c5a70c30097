''' <summary>
''' Button handlers for a Windows PE shell; each starts a separate process without waiting for it: a
''' command prompt, or wpeutil to restart or shut down.
''' </summary>
Public Class WinPE_Shell

    'Commands gotten from: https://blogs.technet.microsoft.com/platformspfe/2012/08/08/useful-startnet-cmd-switches-for-winpe-4-0/

    Private Sub btnCMD_Click(sender As Object, e As EventArgs) Handles btnCMD.Click
        Process.Start("cmd.exe")
    End Sub

    Private Sub btnRestart_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        ' The form does nothing itself before the reboot; wpeutil carries it out.
        Process.Start("wpeutil.exe", "restart")
    End Sub

    Private Sub btnShutdown_Click(sender As Object, e As EventArgs) Handles btnShutdown.Click
        Process.Start("wpeutil.exe", "shutdown")
    End Sub
End Class
