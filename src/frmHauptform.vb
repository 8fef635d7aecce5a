' Enables at most one of two driver installer buttons, chosen by whether the computer name
' contains IQ150 or IQ330. Each button runs its installer from a subfolder of the start folder,
' waits for it to end, checks its exit code and closes the form only on success.
Imports System.Diagnostics
Public Class frmHauptform

    Private Sub frmHauptform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
     ' The IQ150 test runs first, so a name containing both IQ150 and IQ330 leaves only the IQ150
     ' button enabled.
     If My.Computer.Name Like "*IQ150*" Then
            btnIQ330.Enabled = False
        ElseIf My.Computer.Name Like "*IQ330*" Then
            btnIQ150.Enabled = False
        Else
            btnIQ330.Enabled = False
            btnIQ150.Enabled = False
        End If

    End Sub


    Private Sub btnIQ330_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIQ330.Click
        Try
            Dim Setup As Process = New Process
            Setup.StartInfo.FileName = Application.StartupPath & "\IQ330\Setup.msi"
            Setup.StartInfo.Arguments = "/passive"
            Setup.Start()
            ' Waiting here lets the exit code be read. A failure, such as a missing file, goes to
            ' the Catch, is shown there and leaves the form open.
            Setup.WaitForExit()
            ' Windows Installer succeeds with 0, or with 3010 or 1641 where a restart is needed or begun.
            If Setup.ExitCode <> 0 AndAlso Setup.ExitCode <> 3010 AndAlso Setup.ExitCode <> 1641 Then Throw New Exception("Treiberinstallation fehlgeschlagen (Fehlercode " & Setup.ExitCode & ")")
            MsgBox("Treiber erfolgreich installiert")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnIQ150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIQ150.Click
        Try
            Dim Setup As Process = New Process
            Setup.StartInfo.FileName = Application.StartupPath & "\IQ150\DPInst.exe"
            Setup.StartInfo.Arguments = "/s"
            Setup.Start()
            Setup.WaitForExit()
            ' DPInst returns counts of driver packages, with the top bit set where one could not be installed.
            If (Setup.ExitCode And &H80000000) <> 0 Then Throw New Exception("Treiberinstallation fehlgeschlagen (Fehlercode 0x" & Hex(Setup.ExitCode) & ")")
            MsgBox("Treiber erfolgreich installiert")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
