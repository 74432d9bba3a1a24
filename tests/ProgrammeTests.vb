'The built program, started under Mono from a copy in a folder of its own, and the portal's stand-in (stubs/portail)
Public Class ProgrammeTests

    ''' <summary>
    ''' Walks up three levels from the test output folder to stubs/portail/rubriques/messenger, the
    ''' folder served under /rubriques/messenger/, which is the path sUrlMessenger requests.
    ''' </summary>
    Friend Shared ReadOnly sPortail As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "stubs", "portail", "rubriques", "messenger"))

    Private Shared Function copie(psNom As String) As String
        Dim sDossier As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(sDossier)
        ' Copies the System.*.dll files next to the exe so Mono can load them from the copy's own
        ' folder.
        For Each sDll As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "System.*.dll")
            File.Copy(sDll, Path.Combine(sDossier, Path.GetFileName(sDll)))
        Next
        ' The target name picks the app, since the program takes its app from its own exe name.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "L.Messenger.exe"), Path.Combine(sDossier, psNom))
        Return Path.Combine(sDossier, psNom)
    End Function

    Private Shared Function lance(psExe As String, psArgs As String) As Process
        ' The quotes keep a temp path with spaces as one argument to mono.
        Return Process.Start(New ProcessStartInfo("mono", """" & psExe & """ " & psArgs) With {.UseShellExecute = False})
    End Function

    'Sends psSignal (-0 only looks) to the programs started from the folder of psExe; True when one was found'
    Private Shared Function signale(psSignal As String, psExe As String) As Boolean
        ' pkill -f matches the folder path anywhere in a command line, so only programs started
        ' from this copy are signalled; exit code 0 means at least one matched.
        Dim oProcess As Process = Process.Start("pkill", psSignal & " -f " & Path.GetDirectoryName(psExe))
        oProcess.WaitForExit()
        Return oProcess.ExitCode = 0
    End Function

    'Ends the programs started from the folder of psExe and deletes the folder'
    Private Shared Sub arrete(psExe As String)
        signale("-TERM", psExe)
        Directory.Delete(Path.GetDirectoryName(psExe), True)
    End Sub

    <Fact>
    Public Sub AutostartEndsAtOnceWhenTheLastLoginHasWinstartOff()
        Dim sExe As String = copie("L.Messenger.exe")
        ' Because the last login has WINSTART=0, the -autostart start must quit with code 0 within
        ' 20 seconds.
        File.WriteAllLines(Path.Combine(Path.GetDirectoryName(sExe), "cfg.ini"), {"[GLOBAL]", "LOGIN_ACTUEL=bob", "[BOB]", "LOGIN=bob", "WINSTART=0"})
        Try
            Dim oProgramme As Process = lance(sExe, "-autostart")
            Assert.True(oProgramme.WaitForExit(20000))
            Assert.Equal(0, oProgramme.ExitCode)
        Finally
            arrete(sExe)
        End Try
    End Sub

    <Fact>
    Public Sub APublishedVersionIsDownloadedAndStartedAndTheNewOneRemovesTheOld()
        Dim sExe As String = copie("S.Messenger.exe"), sAncien As String = sExe.Replace("S.Messenger.", "S.Messenger_update.")
        Dim sVersion As String = Path.Combine(sPortail, "version.asp"), sOrigine As String = File.ReadAllText(sVersion)
        ' The copy itself is published as the S exe and version.asp is made to differ, so the
        ' start sees another version and runs updateSoft.
        File.Copy(sExe, Path.Combine(sPortail, "S.Messenger.exe"), True)
        File.WriteAllText(sVersion, "9.9.9.9")
        Try
            ' The first process ends after starting its replacement; restoring version.asp right
            ' away lets the replacement find its own version and not update again.
            Assert.True(lance(sExe, "").WaitForExit(20000))
            File.WriteAllText(sVersion, sOrigine)
            Dim dFin As Date = Now.AddSeconds(20)
            ' Waits up to 20 seconds for the replacement's start to delete the set-aside exe.
            Do While File.Exists(sAncien) And Now < dFin
                Threading.Thread.Sleep(100)
            Loop
            Assert.False(File.Exists(sAncien))
            ' -0 sends no signal; it only checks that the replacement is still running from the
            ' folder.
            Assert.True(signale("-0", sExe))
        Finally
            File.WriteAllText(sVersion, sOrigine)
            File.Delete(Path.Combine(sPortail, "S.Messenger.exe"))
            arrete(sExe)
        End Try
    End Sub

End Class
