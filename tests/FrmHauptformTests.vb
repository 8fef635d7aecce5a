' Runs under X (xvfb-run) and as root, which the computer names that the tests set need.
Public Class FrmHauptformTests

    <DllImport("libc", SetLastError:=True)>
    Private Shared Function unshare(ByVal flags As Integer) As Integer
    End Function

    <DllImport("libc", SetLastError:=True)>
    Private Shared Function sethostname(ByVal name As String, ByVal length As IntPtr) As Integer
    End Function

    ' Makes and shows the main form, as the program does, on a thread of its own whose
    ' computer name is hostName; check then runs on that thread.
    Private Shared Sub WithForm(ByVal hostName As String, ByVal check As Action(Of frmHauptform))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim worker As New Thread(
            Sub()
                Try
                    Const CLONE_NEWUTS As Integer = &H4000000
                    Assert.Equal(0, unshare(CLONE_NEWUTS))
                    Assert.Equal(0, sethostname(hostName, New IntPtr(hostName.Length)))
                    Using form As New frmHauptform
                        form.Show()
                        check(form)
                    End Using
                    Application.DoEvents() ' takes the window off the screen
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Runs xdotool, given at most 20 seconds, and returns what it printed.
    Private Shared Function Xdotool(ByVal arguments As String) As String
        Dim start As New ProcessStartInfo("timeout", "20 xdotool " & arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool = Process.Start(start)
            Dim output = tool.StandardOutput.ReadToEnd().Trim()
            tool.WaitForExit()
            Assert.Equal(0, tool.ExitCode)
            Return output
        End Using
    End Function

    <Theory>
    <InlineData("PC-IQ150", False, True)>
    <InlineData("PC-IQ330", True, False)>
    <InlineData("PC-OTHER", False, False)>
    Public Sub Load_EnablesOnlyTheButtonOfTheModelInTheComputerName(ByVal hostName As String, ByVal iq330 As Boolean, ByVal iq150 As Boolean)
        WithForm(hostName,
            Sub(form)
                Assert.Equal(iq330, form.btnIQ330.Enabled)
                Assert.Equal(iq150, form.btnIQ150.Enabled)
            End Sub)
    End Sub

    ' Starts the built program beside the installers' stand-ins, which exit with exitCode,
    ' presses the button at buttonX and confirms the message; the window closes only where
    ' the installer succeeded (DPInst's 1 counts one driver package installed).
    <Theory>
    <InlineData("PC-IQ330", 78, "Setup.msi /passive", 0, True)>
    <InlineData("PC-IQ150", 234, "DPInst.exe /s", 1, True)>
    <InlineData("PC-IQ330", 78, "Setup.msi /passive", 1, False)>
    Public Sub Install_RunsTheInstallerAndClosesOnlyOnSuccess(ByVal hostName As String, ByVal buttonX As Integer, ByVal installerLine As String, ByVal exitCode As Integer, ByVal closes As Boolean)
        Dim start As New ProcessStartInfo("unshare", "--uts sh -c 'hostname " & hostName & " && exec mono DriverSetup.exe'") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        start.EnvironmentVariables("INSTALLER_EXIT_CODE") = exitCode.ToString()
        Using program = Process.Start(start)
            Try
                Dim ofProgram = "search --sync --onlyvisible --pid " & program.Id & " --name "
                Dim window = Xdotool(ofProgram & "'^Driver Setup$'")
                Xdotool("mousemove --window " & window & " " & buttonX & " 97 click 1")
                Xdotool(ofProgram & "'^DriverSetup$'")
                Xdotool("key Return")
                Assert.Equal(closes, program.WaitForExit(If(closes, 20000, 3000)))
                If Not closes Then program.Kill()
                Assert.Equal(installerLine, program.StandardOutput.ReadToEnd().Trim())
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    ' The test host's folder holds no installer.
    <Fact>
    Public Sub Install_WithoutTheInstaller_ShowsTheErrorAndKeepsTheWindow()
        WithForm("PC-IQ150",
            Sub(form)
                Dim dialogs = 0
                Using closer As New System.Windows.Forms.Timer With {.Interval = 200}
                    AddHandler closer.Tick,
                        Sub()
                            For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(open) open IsNot form).ToList()
                                dialogs += 1
                                dialog.Close()
                            Next
                        End Sub
                    closer.Start()
                    form.btnIQ150.PerformClick()
                End Using
                Assert.Equal(1, dialogs)
                Assert.True(form.Visible)
            End Sub)
    End Sub
End Class
