Imports System.Diagnostics
Imports System.IO
Imports Xunit

Public Class LauncherTests

    <Fact>
    Public Sub PrintsTheErrorThenPromptsAndEndsWhenInputCloses()
        ' A fresh random folder, so the copied launcher reads only the config written beside it.
        Dim scratch = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(scratch)
        Try
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "launcher.exe"), Path.Combine(scratch, "launcher.exe"))
            ' The named assembly does not exist in the folder, so loading it fails.
            File.WriteAllText(Path.Combine(scratch, "launcher.exe.config"),
                "<configuration><appSettings><add key=""assemblyfile"" value=""Missing.exe"" /></appSettings>" &
                "<runtime><NetFx40_LegacySecurityPolicy enabled=""true"" /></runtime></configuration>")
            Dim start As New ProcessStartInfo(Path.Combine(scratch, "launcher.exe")) With {
                .WorkingDirectory = scratch, .UseShellExecute = False,
                .RedirectStandardInput = True, .RedirectStandardOutput = True}

            Using launcher = Process.Start(start)
                ' Closing input gives the final key-press wait an end of input, so the process can
                ' exit.
                launcher.StandardInput.Close()
                ' Output is read to the end before waiting, so a full output pipe cannot stall the
                ' child. Lines are split on line feed, and Trim later drops any carriage return.
                Dim lines = launcher.StandardOutput.ReadToEnd().Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Assert.True(launcher.WaitForExit(30000))
                ' The load error's message, its stack trace from running the named assembly, then the prompt.
                Assert.NotEqual("Hit any key to exit", lines(0).Trim())
                Assert.Contains(lines, Function(l) l.Contains("ExecuteAssembly"))
                Assert.Equal("Hit any key to exit", lines.Last().Trim())
            End Using
        Finally
            ' Runs even when an assertion fails, and removes the copied files with the folder.
            Directory.Delete(scratch, True)
        End Try
    End Sub
End Class
