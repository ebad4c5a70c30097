Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

Public Class WinPEShellTests

    ''' <summary>
    ''' Polls the condition every 50 ms for up to 20 seconds, pumping this thread's message queue
    ''' meanwhile, and returns one last check so a success just after the deadline still counts.
    ''' </summary>
    Private Shared Function Wait(done As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(20)
        While Not done() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub StartOpensTheShellWindowAndClosingItEndsTheRun()
        Dim entry = GetType(Global.WinPE_Shell.exe.WinPE_Shell).Assembly.EntryPoint
        Dim failure As Exception = Nothing
        Dim run As New Thread(Sub()
                                  Try
                                      ' Runs the program's entry point with an empty argument
                                      ' array and keeps any exception for the final assertion.
                                      entry.Invoke(Nothing, New Object() {New String() {}})
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                              End Sub)
        ' Windows Forms needs a single-threaded apartment on the thread that runs the message
        ' loop.
        run.SetApartmentState(ApartmentState.STA)
        run.Start()

        Dim shell As Form = Nothing
        Assert.True(Wait(Function()
                             ' Assigning shell inside the lambda keeps the found form for the
                             ' steps after the wait.
                             shell = Application.OpenForms.OfType(Of Global.WinPE_Shell.exe.WinPE_Shell)().FirstOrDefault()
                             Return shell IsNot Nothing AndAlso shell.Visible
                         End Function))
        ' The captions are sorted so the check does not depend on control order.
        Dim texts = shell.Controls.OfType(Of Button)().Select(Function(b) b.Text).OrderBy(Function(t) t)
        Assert.Equal({"Command Prompt", "Restart", "Shutdown"}, texts)

        ' Close must run on the form's own thread, and the entry point should then return, letting
        ' Join succeed.
        shell.Invoke(New MethodInvoker(AddressOf shell.Close))
        Assert.True(run.Join(20000))
        Assert.Null(failure)
    End Sub

    <Fact>
    Public Sub EachButtonRunsItsProgram()
        Dim log = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("STUBS_LOG", log)
        Dim expected As New List(Of String)
        Using shell As New Global.WinPE_Shell.exe.WinPE_Shell()
            shell.Show()
            ' Each entry is a control name and the log line its click should add, split on "|".
            For Each click In {"btnCMD|cmd.exe", "btnRestart|wpeutil.exe restart", "btnShutdown|wpeutil.exe shutdown"}
                Dim parts = click.Split("|"c)
                DirectCast(shell.Controls(parts(0)), Button).PerformClick()
                expected.Add(parts(1))
                ' The full log is compared after each click, checking both order and that no extra
                ' lines were written.
                Assert.True(Wait(Function() File.ReadAllLines(log).Length >= expected.Count), parts(0))
                Assert.Equal(expected, File.ReadAllLines(log))
            Next
        End Using
        File.Delete(log)
    End Sub
End Class
