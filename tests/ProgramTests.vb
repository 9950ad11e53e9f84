Public Class ProgramTests

    ''' <summary>
    ''' Runs xdotool, up to three times: its search fails with BadWindow when a window it walks
    ''' through closes meanwhile.
    ''' </summary>
    Private Shared Function Xdotool(argumente As String) As Integer
        Dim ergebnis = 1
        For versuch = 1 To 3
            Using aufruf = Diagnostics.Process.Start("timeout", "20 xdotool " & argumente)
                aufruf.WaitForExit()
                ergebnis = aufruf.ExitCode
            End Using
            If ergebnis = 0 Then Exit For
        Next
        Return ergebnis
    End Function

    <Fact>
    Public Sub ExeOpensTheWindowAndBeendenEndsIt()
        Dim programm = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EasyPicturesorter.exe")
        ' Windows that other tests left behind would lie over the new one.
        For Each offen In Application.OpenForms.Cast(Of Form).ToArray()
            offen.Dispose()
        Next
        Application.DoEvents()
        Dim prozess = Diagnostics.Process.Start("mono", """" & programm & """")
        Try
            Assert.Equal(0, Xdotool("search --sync --onlyvisible --name ""^Easy Picturesorter 2.0$"""))
            Assert.Equal(0, Xdotool("search --sync --onlyvisible --name ""^Beenden$"" mousemove --window %1 10 10 click 1"))

            Assert.True(prozess.WaitForExit(10000))
            Assert.Equal(0, prozess.ExitCode)
        Finally
            If Not prozess.HasExited Then prozess.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub HelpFileStandsBesideTheProgram()
        Dim hilfe = File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help.CHM"))

        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(hilfe, 0, 4))
    End Sub

End Class
