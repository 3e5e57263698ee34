Public Class RebootTest
    <Fact>
    Public Sub StartAsksTheKernelToReboot()
        Dim start As New ProcessStartInfo("dotnet", "Reboot.dll") With {
            .RedirectStandardOutput = True, .WorkingDirectory = AppContext.BaseDirectory}
        Using program = Process.Start(start)
            Dim output = program.StandardOutput.ReadToEnd()
            program.WaitForExit()
            Assert.Equal(0, program.ExitCode)
            Assert.Contains("code=0x0101003C in=(nil) inSize=0 out=(nil) outSize=0", output)
        End Using
    End Sub
End Class
