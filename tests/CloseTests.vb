Public Class CloseTests
    ' Closing the window ends the process, so the close test runs this as a process of its own: it
    ' edits the table and closes the main window; the save prompt is answered Yes and printed.
    Public Shared Sub Main()
        Reset()
        Dim main As frmMain = StartMain()
        main.DG1.Rows.Add()
        main.DG1.Item(0, 0).Value = "41 42"
        main.Close()
        Console.WriteLine("The program went on after its window closed")
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedEditsAsksToSaveAndEnds()
        Dim home As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "baseSerialRelay.Tests.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("HOME") = home
        Using program As Process = Process.Start(start)
            Assert.True(program.WaitForExit(30000))
            Assert.Equal("Do you wish to save changed table data?", program.StandardOutput.ReadToEnd().Trim())
            Assert.Equal(0, program.ExitCode)
        End Using
        Dim saved As String = IO.File.ReadAllText(IO.Path.Combine(home, ".mono/registry/CurrentUser/software/vb and vba program settings/bss/settings/values.xml"))
        Assert.Contains(">41 42<", saved)
        IO.Directory.Delete(home, True)
    End Sub
End Class
