'The main form as the program joins it; the runner runs as L.Messenger.exe (see run), so its start reads cfg.ini beside the runner
Public Class MessengerTests : Implements IDisposable

    ''' <summary>
    ''' Every ouvre overwrites this file, so each test starts from exactly the lines it passes.
    ''' </summary>
    Private ReadOnly sIni As String = Path.Combine(Application.StartupPath, "cfg.ini")
    Private f As monMessenger

    'Shows the main form, whose start runs, then stops its connection check so that no tick reaches the portal'
    Private Sub ouvre(ParamArray psLignes As String())
        ' With no lines the file is empty, which the start reads as having no saved login.
        File.WriteAllLines(sIni, psLignes)
        f = New monMessenger
        f.Show()
        f.testConn.Enabled = False
    End Sub

    Private Function popups() As List(Of Form)
        ' Notices are found by form name among all open forms.
        Return Application.OpenForms.Cast(Of Form).Where(Function(frm) frm.Name = "myNotifyWindowsPop").ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection, because disposing a form removes it from OpenForms during
        ' the loop; xUnit calls Dispose after each test, so no form carries over to the next test.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub StartReadsTheLastLoginAndDeletesTheOldExe()
        ' This empty file takes the place of an exe set aside by updateSoft, and the start has to
        ' delete it.
        File.WriteAllText(Path.Combine(Application.StartupPath, "L.Messenger_update.exe"), "")
        ouvre("[GLOBAL]", "LOGIN_ACTUEL=Bob", "[BOB]", "LOGIN=Bob", "PASS=c2VjcmV0", "AUTOSTART=0", "APPLICATION=1", "SAVEID=1", "WINSTART=0")
        ' APPLICATION=1 selects the S app even though the runner carries the L name, and the
        ' password is stored in Base64 and read back decoded; before any login the tray text is
        ' just the app name.
        Assert.Equal({"Bob", "secret", "S.Messenger", "www.portail-s.example", "S.Messenger"}, {f.sPseudo, f.sPass, f.sAppName, f.sAppUrl, f.monNotifyIcon.Text})
        Assert.Equal({False, True, False}, {f.bAutoStart, f.bSaveId, f.bWinStart})
        ' The window shows the on icon while the tray shows the off one.
        Assert.Same(f.monIconOn, f.Icon)
        Assert.Same(f.monIconOff, f.monNotifyIcon.Icon)
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "L.Messenger_update.exe")))
    End Sub

    <Fact>
    Public Sub StartWithoutLoginTakesTheAppOfTheExeNameWithAllOn()
        ouvre()
        ' With no saved login the app comes from the runner's exe name, and every start preference
        ' defaults to on.
        Assert.Equal({"L.Messenger", "www.portail-l.example"}, {f.sAppName, f.sAppUrl})
        Assert.Equal({True, True, True}, {f.bAutoStart, f.bSaveId, f.bWinStart})
    End Sub

    <Fact>
    Public Sub SaveInfosSavesTheLoginAndEnablesTheMenus()
        ouvre()
        ' The pseudo's section name is upper-cased and the password stored in Base64; the tray
        ' text becomes the pseudo followed by its status.
        f.saveInfos(12, "Bob", "secret", 1, 2)
        Assert.Equal({"Bob", "Bob", "c2VjcmV0", "1"}, {GetValeurINI(sIni, "GLOBAL", "LOGIN_ACTUEL"), GetValeurINI(sIni, "BOB", "LOGIN"), GetValeurINI(sIni, "BOB", "PASS"), GetValeurINI(sIni, "BOB", "APPLICATION")})
        Assert.True(f.StatutToolStripMenuItem.Enabled And f.PrefsMenu.Enabled)
        Assert.Equal("Bob (Disponible)", f.monNotifyIcon.Text)
        'Only the portal's pages may call these'
        Dim oNavigue As Reflection.MethodInfo = GetType(WebBrowser).GetMethod("OnNavigating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' OnNavigating is protected, so reflection raises Navigating without loading a page; a
        ' host other than the portal's leaves ObjectForScripting unset.
        oNavigue.Invoke(f.WBmessenger, {New WebBrowserNavigatingEventArgs(New Uri("https://autre.example/"), "")})
        Assert.Null(f.WBmessenger.ObjectForScripting)
        ' A URL under the portal host from sAppUrl hands the form itself to the page's scripts.
        oNavigue.Invoke(f.WBmessenger, {New WebBrowserNavigatingEventArgs(New Uri("https://www.portail-l.example/fil/"), "")})
        Assert.Same(f, f.WBmessenger.ObjectForScripting)
    End Sub

    <Fact>
    Public Sub ChangeStartParamSavesThePreferencesOfThePseudo()
        ouvre("[BOB]", "NOTIFS=0")
        ' An empty pseudo only unchecks the auto-connect menu and writes nothing, as the unchanged
        ' file shows.
        f.changeStartParam("", True, True)
        Assert.False(f.ConnexionAutoMenu.Checked)
        Assert.Equal({"[BOB]", "NOTIFS=0"}, File.ReadAllLines(sIni))
        ' The pseudo maps to the upper-cased section, whose existing NOTIFS=0 is kept and shown by
        ' NotifsMenu.
        f.changeStartParam("bob", True, False)
        Assert.Equal({"1", "0", "0"}, {GetValeurINI(sIni, "BOB", "AUTOSTART"), GetValeurINI(sIni, "BOB", "SAVEID"), GetValeurINI(sIni, "BOB", "NOTIFS")})
        Assert.Equal({True, False}, {f.ConnexionAutoMenu.Checked, f.NotifsMenu.Checked})
        ' A section without NOTIFS gets NOTIFS=1 and a checked NotifsMenu.
        f.changeStartParam("alice", False, True)
        Assert.Equal({"0", "1", "1"}, {GetValeurINI(sIni, "ALICE", "AUTOSTART"), GetValeurINI(sIni, "ALICE", "SAVEID"), GetValeurINI(sIni, "ALICE", "NOTIFS")})
        Assert.Equal({False, True}, {f.ConnexionAutoMenu.Checked, f.NotifsMenu.Checked})
    End Sub

    <Fact>
    Public Sub ChangeStatutVBChecksTheStatusMenuAndTheTrayText()
        ouvre()
        f.sPseudo = "bob"
        f.changeStatutVB(1)
        ' The last call counts: status 0 disables only the Restreint item and puts Restreint in
        ' the tray text, with the pseudo capitalised.
        f.changeStatutVB(0)
        Assert.Equal({True, True, False, True}, {f.EnLigneToolStripMenuItem.Enabled, f.FiltréToolStripMenuItem.Enabled, f.RestreintToolStripMenuItem.Enabled, f.AbsentToolStripMenuItem.Enabled})
        Assert.Equal("Bob (Restreint)", f.monNotifyIcon.Text)
    End Sub

    <Fact>
    Public Sub SaveSoundAndReconnect()
        ouvre()
        f.saveSound(1)
        Assert.True(f.soundMenu.Checked)
        f.saveSound(0)
        Assert.False(f.soundMenu.Checked)
        f.testSock.Enabled = True
        ' reconnect hides the window, stops testSock and starts testConn again, so the portal
        ' check resumes.
        f.reconnect()
        Assert.Equal({False, True, False}, {f.Visible, f.testConn.Enabled, f.testSock.Enabled})
    End Sub

    <Fact>
    Public Sub NotificationsStackAtTheBottomRightAndCloseAfterTheirDelay()
        ouvre()
        f.NotifsMenu.Checked = True
        f.afficheNotif("bob", "message", "")
        f.afficheNotif("bob", "visite", "")
        f.afficheNotif("bob", "inconnue", "")
        f.NotifsMenu.Checked = False
        ' Of these four calls only two produce a notice; NotifsMenu is unchecked for the last one.
        f.afficheNotif("bob", "crac", "")
        Dim lPopups As List(Of Form) = popups()
        Assert.Equal(2, lPopups.Count)
        ' Notices sit 275 pixels in from the screen's right edge and stack upward in steps of 82
        ' pixels from the bottom of the working area, so the second one's Top is that height minus
        ' 164.
        Assert.Equal({Screen.PrimaryScreen.Bounds.Width - 275, Screen.PrimaryScreen.WorkingArea.Height - 82, Screen.PrimaryScreen.WorkingArea.Height - 164}, {lPopups(0).Left, lPopups(0).Top, lPopups(1).Top})
        'A second Show of the same object leaves each notice to its own timer'
        Dim oNotif As New myNotifyWindows With {.showDelay = 100}
        oNotif.Show()
        oNotif.Show()
        ' DoEvents lets the notices' timers fire on this thread; the 15-second limit keeps a
        ' notice that never closes from hanging the run.
        Dim dFin As Date = Now.AddSeconds(15)
        Do While popups().Count > 0 And Now < dFin
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Empty(popups())
    End Sub

    <Fact>
    Public Sub AClickOnANotificationShowsTheMainWindow()
        ouvre()
        f.Hide()
        f.NotifsMenu.Checked = True
        f.afficheNotif("bob", "message", "")
        ' Raising Click through the protected OnClick closes the notice and shows the hidden main
        ' window.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(popups()(0), {EventArgs.Empty})
        Assert.Empty(popups())
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub TrayMenuWritesThePreferencesAndShowsAndHidesTheWindow()
        ouvre()
        f.sPseudo = "bob"
        ' PrefsMenu is enabled by hand because no login has run; the three clicks leave NOTIFS and
        ' AUTOSTART at 1 and WINSTART at 0 in the pseudo's section.
        f.PrefsMenu.Enabled = True
        f.NotifsMenu.PerformClick()
        f.ConnexionAutoMenu.PerformClick()
        f.LancerMenu.PerformClick()
        Assert.Equal({"1", "1", "0"}, {GetValeurINI(sIni, "BOB", "NOTIFS"), GetValeurINI(sIni, "BOB", "AUTOSTART"), GetValeurINI(sIni, "BOB", "WINSTART")})
        ' Close only hides the form instead of disposing it; a double-click on the tray icon shows
        ' it again.
        f.Close()
        Assert.False(f.Visible Or f.IsDisposed)
        GetType(monMessenger).GetMethod("monNotifyIcon_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub TheConnectionCheckRepeatsUntilThePortalAnswersItsVersion()
        ouvre()
        Dim oTick As Reflection.MethodInfo = GetType(monMessenger).GetMethod("testConn_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' version.asp in the served folder holds the published version; its text is kept so the
        ' Finally can restore it for the other tests.
        Dim sVersion As String = Path.Combine(ProgrammeTests.sPortail, "version.asp"), sOrigine As String = File.ReadAllText(sVersion)
        Try
            File.Delete(sVersion)
            ' Without the file the portal answers 404, which CheckConnection reports as 0.
            Assert.Equal(0, CheckConnection())
            f.testConn.Enabled = True
            ' A tick with no answer keeps the timer running and shows the searching text in the
            ' tray.
            oTick.Invoke(f, {Nothing, EventArgs.Empty})
            Assert.Equal("Recherche de la connexion...", f.monNotifyIcon.Text)
            Assert.True(f.testConn.Enabled)
            File.WriteAllText(sVersion, "9.9.9.9")
            ' Any version other than the program's own gives 2.
            Assert.Equal(2, CheckConnection())
            File.WriteAllText(sVersion, sOrigine)
            ' With the original text back, the tick stops the timer and enables the open item.
            oTick.Invoke(f, {Nothing, EventArgs.Empty})
            Assert.False(f.testConn.Enabled)
            Assert.True(f.OuvrirToolStripMenuItem.Enabled)
        Finally
            File.WriteAllText(sVersion, sOrigine)
        End Try
    End Sub

End Class
