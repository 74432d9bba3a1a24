Imports System.Net.Dns
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Permissions

<System.Runtime.InteropServices.ComVisibleAttribute(True)> _
<PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")> _
Partial Public Class monMessenger : Inherits Form

    ''' <summary>
    ''' Shared state for the form, set during Load and updated later by the login page through the
    ''' script bridge and by the tray menus; iAppId chooses between the two branches of setAppInfo.
    ''' </summary>
    Public sAppPath As String, iAppId As Integer, sAppName As String, sAppUrl As String
    Public sPseudo As String, sPass As String, sMacAdress As String, bWinStart As Boolean
    Public bAutoStart As Boolean, bSaveId As Boolean, monIconOff As Icon, monIconOn As Icon
    ''' <summary>
    ''' Holds the last status passed to changeStatutVB. DocumentCompleted resets it to -1 on the
    ''' login page, so the first status reported after a login always differs from it and updates
    ''' the menus.
    ''' </summary>
    Public iStatut As Integer
    Public iLastNotif As Integer
    Public iIdInscrit As Double
    Public sStart As String
    ''' <summary>
    ''' Counts navigations between portal /fil pages; 0 means the home page. DocumentCompleted adds
    ''' 1 after each load, and Back subtracts 2 first so that going back gives a net -1.
    ''' </summary>
    Public iNav As Integer

    ''' <summary>
    ''' An id of 1 picks the first branch and every other value, 0 included, picks the second. The
    ''' window gets the "on" icon while the tray keeps the "off" icon until saveInfos switches it
    ''' after a login.
    ''' </summary>
    Private Sub setAppInfo(piAppId As Integer)
        Select Case piAppId
            Case 1
                sAppName = "S.Messenger"
                sAppUrl = "www.portail-s.example"
                monIconOff = My.Resources.smoff32
                monIconOn = My.Resources.sm32
            Case Else
                sAppName = "L.Messenger"
                sAppUrl = "www.portail-l.example"
                monIconOff = My.Resources.lmoff32
                monIconOn = My.Resources.lm32
        End Select
        Me.Icon = monIconOn
        monNotifyIcon.Icon = monIconOff
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        ' End stops the process at once without raising FormClosing, so the tray icon is hidden
        ' first; otherwise it can stay drawn in the tray after exit.
        monNotifyIcon.Visible = False
        End
    End Sub
    ''' <summary>
    ''' Writes the start options under the pseudo's upper-cased section, so "Abc" and "ABC" share
    ''' one section. An empty pseudo changes nothing.
    ''' </summary>
    Public Sub changeStartParam(psPseudo As String, pbAutoStart As Boolean, pbSaveId As Boolean)
        Dim sNewNotif As String
        If psPseudo = "" Then Exit Sub
        bAutoStart = pbAutoStart
        If bAutoStart = True Then
            SetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "AUTOSTART", "1")
            ConnexionAutoMenu.Checked = True
        Else
            SetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "AUTOSTART", "0")
            ConnexionAutoMenu.Checked = False
        End If
        bSaveId = pbSaveId
        If pbSaveId = True Then SetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "SAVEID", "1") Else SetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "SAVEID", "0")
        sNewNotif = GetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "NOTIFS")
        ' A missing NOTIFS key defaults to on and is written back as "1"; any stored value other
        ' than "" or "1" means off.
        If sNewNotif = "" Then
            NotifsMenu.Checked = True
            SetValeurINI(sAppPath & "\cfg.ini", UCase(psPseudo), "NOTIFS", "1")
        ElseIf sNewNotif = "1" Then
            NotifsMenu.Checked = True
        Else
            NotifsMenu.Checked = False
        End If
    End Sub
     
    Private Sub ChangerDutilisateurToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChangerDutilisateurToolStripMenuItem.Click
        ' True goes into the login URL as new=True, unlike the automatic login from testConn_Tick,
        ' which passes False.
        loadLogging(True)
    End Sub

    ''' <summary>
    ''' Public, so page script can also bring the window back; the tray double-click reuses it too.
    ''' </summary>
    Public Sub OuvrirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OuvrirToolStripMenuItem.Click
        With Me
            .Show()
            .WindowState = FormWindowState.Normal
            .CenterToScreen()
            .Activate()
        End With
    End Sub

    Private Sub monMessenger_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into a hide, which keeps the app in the tray. Other reasons,
        ' such as a Windows shutdown, let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub monNotifyIcon_DoubleClick(sender As Object, e As System.EventArgs) Handles monNotifyIcon.DoubleClick
        ' Ignored while testConn is polling, that is, before a connection is found or after
        ' reconnect, when there is no page to show yet.
        If testConn.Enabled = True Then Exit Sub
        Call OuvrirToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub monMessenger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any failing line below is skipped silently. For example, an empty AUTOSTART value cannot
        ' convert to Boolean, so that assignment is skipped and bAutoStart keeps its previous
        ' value. A stored "1" or "0" converts to True or False.
        On Error Resume Next
        Me.Hide()
        CreateBrowserKey(True)
        ' The executable path with ".Messenger." replaced by ".Messenger_update." is deleted; for
        ' example "name.Messenger.exe" becomes "name.Messenger_update.exe".
        System.IO.File.Delete(Application.ExecutablePath.Replace(".Messenger.", ".Messenger_update."))

        sAppPath = Path.GetDirectoryName(Application.ExecutablePath)

        ' LOGIN_ACTUEL in section GLOBAL names the section of the last user, and LOGIN then gives
        ' that user's stored spelling of the pseudo.
        sPseudo = GetValeurINI(sAppPath & "\cfg.ini", "GLOBAL", "LOGIN_ACTUEL")
        If sPseudo <> "" Then
            sPseudo = GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "LOGIN")
            sPass = Base64Decode(GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "PASS"))
            bAutoStart = GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "AUTOSTART")
            iAppId = GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "APPLICATION")
            bSaveId = GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "SAVEID")
            ' A missing WINSTART key counts as True, so Windows start stays on until the user
            ' turns it off.
            If GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "WINSTART") <> "" Then
                bWinStart = GetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "WINSTART")
            Else
                bWinStart = True
            End If
        Else
            bAutoStart = True
            bSaveId = True
            bWinStart = True
            ' With no saved user, the app id comes from the executable path: a path containing
            ' "S.Messenger" gives id 1, anything else gives id 0.
            If InStr(Application.ExecutablePath, "S.Messenger") > 0 Then iAppId = 1 Else iAppId = 0
        End If
        Call setAppInfo(iAppId)

        sMacAdress = getMacAddress()

        Dim sArgs = System.Environment.GetCommandLineArgs()
        ' Only the first argument is read, with every dash removed, so "-autostart" and
        ' "--autostart" both become "autostart".
        If sArgs.Length > 1 Then sStart = sArgs(1).Replace("-", "")
    
        ' A launch marked autostart exits at once when the user turned Windows start off; a manual
        ' launch is unaffected.
        If bWinStart = False And sStart = "autostart" Then
            monNotifyIcon.Visible = False
            End
        End If

         
        Me.Text = "Messenger"
        monNotifyIcon.Text = sAppName
        monNotifyIcon.Icon = monIconOff
        ' The bridge is set here for the first page, then set again on each navigation by
        ' WBmessenger_Navigating.
        WBmessenger.ObjectForScripting = Me
        ' Login starts from this timer: testConn_Tick calls loadLogging once a connection check
        ' succeeds.
        testConn.Enabled = True
    End Sub

    Public Sub loadPage(url As String)
        ' The extra header sets a custom User-Agent, as loadLogging also does for the login page.
        WBmessenger.Navigate(url, "", Nothing, "User-Agent:messenger")
    End Sub
     
    ''' <summary>
    ''' Puts the window back into its fixed 446x686 login layout and opens the login page. That
    ''' page's DocumentCompleted branch then resets the menus and decides whether to show the
    ''' window.
    ''' </summary>
    Public Sub loadLogging(pbNew As Boolean)
        WBmessenger.ScrollBarsEnabled = False
        maNavigation.Visible = False
        Me.MinimumSize = New System.Drawing.Size(446, 686)
        Me.Height = 686
        Me.Width = 446
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.WindowState = FormWindowState.Normal
        Me.CenterToScreen()
        monNotifyIcon.Icon = monIconOff
        ' Booleans are joined as "True" or "False" text. Only the pseudo and the password are
        ' URL-encoded. The password is the one Load decoded from the INI, or the one saveInfos
        ' set.
        WBmessenger.Navigate("https://" & sAppUrl & "/rubriques/messenger/login.asp?new=" & pbNew & "&mac=" & sMacAdress & "&version=" & Application.ProductVersion & "&saveid=" & bSaveId & "&autolog=" & bAutoStart & "&pseudo=" & WebUtility.UrlEncode(sPseudo) & "&pass=" & WebUtility.UrlEncode(sPass), "", Nothing, "User-Agent:messenger")
    End Sub

    Private Sub WBmessenger_Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WBmessenger.Navigated
        ' Re-enables the sound that WBmessenger_Navigating disabled before each navigation; the
        ' two handlers work as a pair.
        Call EnableSound()
    End Sub

    Private Sub WBmessenger_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WBmessenger.Navigating
        Call DisableSound()
        Dim sNavurl = e.Url.ToString()
        'Seules les pages du portail peuvent appeler le messenger'
        WBmessenger.ObjectForScripting = IIf(InStr(sNavurl, "https://" & sAppUrl & "/") = 1, Me, Nothing)
        ' The minimum size is set before the page loads, so the login page can stay small and
        ' every other page needs at least 1024x800.
        If InStr(sNavurl, "/rubriques/messenger/login.asp") > 0 Then
            Me.MinimumSize = New System.Drawing.Size(446, 686)
        Else
            Me.MinimumSize = New System.Drawing.Size(1024, 800)
        End If
    End Sub

    Private Sub WBmessenger_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WBmessenger.DocumentCompleted
        Dim sNavurl = e.Url.ToString()
        ' The checks run in order: any URL containing the login path counts as the login page,
        ' even if it also contains "redir=". The /fil test needs the portal root at the very start
        ' of the URL.
        If InStr(sNavurl, "/rubriques/messenger/login.asp") > 0 Then
            'On passe sur la page login, on défini les valeurs par defaut'
            testSock.Enabled = False
            ' -1 matches no status value, so the next changeStatutVB call always applies.
            iStatut = -1
            iNav = 0
            monNotifyIcon.Text = "Identification en cours..."
            ChangerDutilisateurToolStripMenuItem.Enabled = False
            StatutToolStripMenuItem.Enabled = False
            PrefsMenu.Enabled = False
            maNavigation.Visible = False
            maNavigationNext.Enabled = False
            maNavigationBack.Enabled = False
            Me.Height = 686
            Me.Width = 446
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' An autostart launch logs in while the window stays hidden in the tray; other
            ' launches show and focus the login window.
            If sStart <> "autostart" Then
                Me.Show()
                Me.WindowState = FormWindowState.Normal
                Me.CenterToScreen()
                Me.Activate()
            End If
        ElseIf InStr(sNavurl, "https://" & sAppUrl & "/fil") = 1 Then
            ' MaximizeBox is still False only while the window keeps the login layout, so this
            ' branch runs once per login. Later /fil loads only advance iNav.
            If Me.MaximizeBox = False Then
                'Passage sur la page du messenger, on redimentionne la fenetre de navigation'
                Me.MinimumSize = New System.Drawing.Size(1024, 800)
                testSock.Enabled = True
                WBmessenger.ScrollBarsEnabled = True
                iNav = 0
                ChangerDutilisateurToolStripMenuItem.Enabled = True
                maNavigation.Visible = True
                Me.MaximizeBox = True
                Me.MinimizeBox = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.CenterToScreen()
            Else
                iNav = iNav + 1
            End If
            ' Example: home iNav=0; open page A (1), then B (2); Back sets 0 and the reload adds
            ' 1, giving A; Back again gives -1+1=0, the home page, so Back is disabled.
            If iNav = 0 Then
                'La page a deja été charger, page d'accueil'
                maNavigationBack.Enabled = False
                maNavigationNext.Enabled = WBmessenger.CanGoForward
            Else
                maNavigationBack.Enabled = WBmessenger.CanGoBack
                maNavigationNext.Enabled = WBmessenger.CanGoForward
            End If
        ElseIf InStr(sNavurl, "redir=") > 0 Then
            'Autentification reussit et sauvegarder, on continue pour la page du messenger'
            If Me.MaximizeBox = False Then
                'Passage sur la page du messenger, on redimentionne la fenetre de navigation'
                Me.MinimumSize = New System.Drawing.Size(1024, 800)
                testSock.Enabled = True
                monNotifyIcon.Text = sAppName
                ChangerDutilisateurToolStripMenuItem.Enabled = True
                ' After "redir=" the window switches to the sizable layout without the navigation
                ' bar. The later /fil load then skips its layout branch because MaximizeBox is
                ' already True.
                maNavigation.Visible = False
                Me.MaximizeBox = True
                Me.MinimizeBox = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.CenterToScreen()
            End If
        End If
    End Sub

    Private Sub WBmessenger_CanGoBackChanged(sender As Object, e As System.EventArgs) Handles WBmessenger.CanGoBackChanged
        ' Follows the browser history only, without the iNav home-page rule that DocumentCompleted
        ' applies.
        maNavigationBack.Enabled = WBmessenger.CanGoBack
    End Sub

    Private Sub WBmessenger_CanGoForwardChanged(sender As Object, e As System.EventArgs) Handles WBmessenger.CanGoForwardChanged
        maNavigationNext.Enabled = WBmessenger.CanGoForward
    End Sub

    Private Sub maNavigationHome_Click(sender As System.Object, e As System.EventArgs) Handles maNavigationHome.Click
        ' Runs script in the loaded page; it depends on the page defining $.History, and it
        ' changes the page's hash route instead of navigating the browser.
        WBmessenger.Document.InvokeScript("eval", New Object() {"$.History.go('#/bienvenue/')"})
    End Sub

    Private Sub maNavigationBack_Click(sender As System.Object, e As System.EventArgs) Handles maNavigationBack.Click
        ' Subtracts 2 because the DocumentCompleted raised by GoBack adds 1 again.
        iNav = iNav - 2
        WBmessenger.GoBack()
    End Sub

    Private Sub maNavigationNext_Click(sender As System.Object, e As System.EventArgs) Handles maNavigationNext.Click
        WBmessenger.GoForward()
    End Sub

    Private Sub testConn_Tick(sender As System.Object, e As System.EventArgs) Handles testConn.Tick
        Dim iConnexion As Integer

        ' When Windows reports no network, CheckConnection is not called and the result counts as
        ' 0.
        If My.Computer.Network.IsAvailable = False Then iConnexion = 0 Else iConnexion = CheckConnection()

        monNotifyIcon.Icon = monIconOff

        ' 1 stops polling and opens the login page. 2 stops polling, hides the tray icon, calls
        ' updateSoft and ends the process. Any other value hides the window, disables the menus
        ' and keeps the timer running so the next tick tries again.
        If iConnexion = 1 Then
            'Actalisation ok, on ouvre le messenger'
            testConn.Enabled = False
            OuvrirToolStripMenuItem.Enabled = True
            loadLogging(False)
        ElseIf iConnexion = 2 Then
            'Perte de connexion ou mise a jour disponnible'
            testConn.Enabled = False
            monNotifyIcon.Visible = False
            Call updateSoft()
            End
        Else
            'Perte de connexion ou mise a jour disponnible'
            Me.Hide()
            StatutToolStripMenuItem.Enabled = False
            OuvrirToolStripMenuItem.Enabled = False
            ChangerDutilisateurToolStripMenuItem.Enabled = False
            PrefsMenu.Enabled = False
            monNotifyIcon.Text = "Recherche de la connexion..."
        End If
    End Sub
     
    Private Sub EnLigneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnLigneToolStripMenuItem.Click
        ' A Nothing sender means changeStatutVB is passing on a status from the page, so no script
        ' call is sent back. A menu click sends "available" to the page. Each handler disables its
        ' own item and enables the other three.
        If sender IsNot Nothing Then WBmessenger.Document.InvokeScript("changestatut", New Object() {"available"})
        EnLigneToolStripMenuItem.Enabled = False
        FiltréToolStripMenuItem.Enabled = True
        RestreintToolStripMenuItem.Enabled = True
        AbsentToolStripMenuItem.Enabled = True
        ' ProperCase capitalizes each word of the pseudo, for example "alpha beta" becomes "Alpha
        ' Beta".
        monNotifyIcon.Text = StrConv(sPseudo, VbStrConv.ProperCase) & " (Disponible)"
    End Sub

    Private Sub FiltréToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FiltréToolStripMenuItem.Click
        If sender IsNot Nothing Then WBmessenger.Document.InvokeScript("changestatut", New Object() {"away"})
        EnLigneToolStripMenuItem.Enabled = True
        FiltréToolStripMenuItem.Enabled = False
        RestreintToolStripMenuItem.Enabled = True
        AbsentToolStripMenuItem.Enabled = True
        monNotifyIcon.Text = StrConv(sPseudo, VbStrConv.ProperCase) & " (Filtré)"
    End Sub

    Private Sub RestreintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RestreintToolStripMenuItem.Click
        If sender IsNot Nothing Then WBmessenger.Document.InvokeScript("changestatut", New Object() {"busy"})
        EnLigneToolStripMenuItem.Enabled = True
        FiltréToolStripMenuItem.Enabled = True
        RestreintToolStripMenuItem.Enabled = False
        AbsentToolStripMenuItem.Enabled = True
        monNotifyIcon.Text = StrConv(sPseudo, VbStrConv.ProperCase) & " (Restreint)"
    End Sub

    Private Sub AbsentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AbsentToolStripMenuItem.Click
        If sender IsNot Nothing Then WBmessenger.Document.InvokeScript("changestatut", New Object() {"offline"})
        EnLigneToolStripMenuItem.Enabled = True
        FiltréToolStripMenuItem.Enabled = True
        RestreintToolStripMenuItem.Enabled = True
        AbsentToolStripMenuItem.Enabled = False
        monNotifyIcon.Text = StrConv(sPseudo, VbStrConv.ProperCase) & " (Absent)"
    End Sub

    Public Sub afficheNotif(psPseudo As String, psAction As String, psMsg As String)
        Dim sNotifyText As String = psPseudo
        Dim sTitleInfo As String
        Dim myImgTitle As Image
        ' An unchecked NotifsMenu drops every notification, and an unknown action also returns
        ' without showing anything.
        If NotifsMenu.Checked = False Then Exit Sub

        Select Case psAction
            Case "visite"
                sTitleInfo = "Nouvelle Visite"
                sNotifyText = psPseudo & " visite votre profil"
                ' iAppId 1 selects one image set and any other id selects the second set, as in
                ' setAppInfo.
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionVisite, My.Resources.JallevelVisite)

            Case "message"
                sTitleInfo = "Nouveau Message"
                sNotifyText = psPseudo & " vous a envoyé un message"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionMess, My.Resources.JallevelMess)

            Case "crac"
                sTitleInfo = "Nouveau Crac"
                sNotifyText = psPseudo & " viens de craquer sur vous"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionCrac, My.Resources.JallevelCrac)

            Case "partage"
                sTitleInfo = "Nouveau partage"
                sNotifyText = psPseudo & " viens de vous partager ses photos"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionPartage, My.Resources.JallevelPartage)

            Case "ami"
                sTitleInfo = "Nouvel ami"
                sNotifyText = psPseudo & " viens de vous ajouter dans ses amis"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionAmi, My.Resources.JallevelAmi)

            Case "invitation"
                sTitleInfo = "Demande de tChat"
                sNotifyText = psPseudo & " veux discuter avec vous"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionInvitation, My.Resources.JallevelInvitation)

            Case "interet"
                sTitleInfo = "Nouvel intérêt mutuel"
                sNotifyText = "Vous intéressez un membres pour lequel vous avez voté"
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionInteret, My.Resources.JallevelInteret)

            Case "annonce", "contacteur"
                ' Announcements carry no sender: the pseudo is cleared and the popup text is the
                ' message itself.
                psPseudo = ""
                sTitleInfo = "Information"
                sNotifyText = psMsg
                myImgTitle = IIf(iAppId = 1, My.Resources.SeductionAnnonce, My.Resources.JallevelAnnonce)

            Case Else
                Exit Sub
        End Select
         
        Dim xNotifyC As New myNotifyWindows
        With xNotifyC
            .Pseudo = psPseudo
            .Title = sTitleInfo
            .Text = sNotifyText
            .IconDesc = myImgTitle
            .showDelay = 10000
            .Width = 270
            .Height = 77
            .Show()
        End With
    End Sub

    Private Sub testSock_Tick(sender As System.Object, e As System.EventArgs) Handles testSock.Tick
        ' Checks only whether Windows reports a network. If it does not, reconnect hides the
        ' window and hands control back to testConn.
        If My.Computer.Network.IsAvailable = False Then Call reconnect()
    End Sub

    ''' <summary>
    ''' Maps page codes to menus: 0 Restreint, 1 Filtré, 2 EnLigne, 3 Absent. Any other value
    ''' changes no menu but is still stored. A menu click by the user does not update iStatut; only
    ''' this method does.
    ''' </summary>
    Public Sub changeStatutVB(piNewStatut As Integer)
        If piNewStatut <> iStatut Then
            Select Case piNewStatut
                Case 0
                    RestreintToolStripMenuItem_Click(Nothing, Nothing)
                Case 1
                    FiltréToolStripMenuItem_Click(Nothing, Nothing)
                Case 2
                    EnLigneToolStripMenuItem_Click(Nothing, Nothing)
                Case 3
                    AbsentToolStripMenuItem_Click(Nothing, Nothing)
            End Select
            iStatut = piNewStatut
        End If
    End Sub

    Private Sub WBmessenger_DocumentTitleChanged(sender As Object, e As System.EventArgs) Handles WBmessenger.DocumentTitleChanged
        ' Titles that are blank or contain "#" leave the window caption unchanged.
        If Trim(WBmessenger.DocumentTitle) = "" Or InStr(WBmessenger.DocumentTitle, "#") Then Exit Sub
        Me.Text = "Messenger - " & WBmessenger.DocumentTitle
    End Sub

    ''' <summary>
    ''' sPseudo is assigned before the writes, so the credentials go into the new user's section.
    ''' The password is stored as Base64, which Load decodes. iAppId is saved, but setAppInfo is not
    ''' called again, so name, URL and icons stay as chosen at startup.
    ''' </summary>
    Public Sub saveInfos(piIdInscrit As Double, psPseudo As String, psPass As String, piIdApp As Integer, piStatut As Integer)
        iIdInscrit = piIdInscrit
        sPseudo = psPseudo
        sPass = psPass
        iAppId = piIdApp
        changeStatutVB(piStatut)
        monNotifyIcon.Icon = monIconOn
        StatutToolStripMenuItem.Enabled = True
        PrefsMenu.Enabled = True
        SetValeurINI(sAppPath & "\cfg.ini", "GLOBAL", "LOGIN_ACTUEL", sPseudo)
        SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "LOGIN", sPseudo)
        SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "PASS", Base64Encode(sPass))
        SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "APPLICATION", iAppId)
        ' The check mark is synced with bAutoStart, which came from the INI at Load or from
        ' changeStartParam.
        If bAutoStart = True Then ConnexionAutoMenu.Checked = True Else ConnexionAutoMenu.Checked = False
    End Sub

    Private Sub NotifsMenu_Click(sender As System.Object, e As System.EventArgs) Handles NotifsMenu.Click
        ' Toggles the check mark and writes NOTIFS in the current pseudo's section, which
        ' changeStartParam reads back.
        If NotifsMenu.Checked = True Then
            NotifsMenu.Checked = False
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "NOTIFS", "0")
        Else
            NotifsMenu.Checked = True
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "NOTIFS", "1")
        End If
    End Sub

    Private Sub ConnexionAutoMenu_Click(sender As System.Object, e As System.EventArgs) Handles ConnexionAutoMenu.Click
        ' Keeps bAutoStart, the check mark and the INI AUTOSTART value in step; loadLogging sends
        ' bAutoStart as autolog.
        If ConnexionAutoMenu.Checked = True Then
            bAutoStart = False
            ConnexionAutoMenu.Checked = False
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "AUTOSTART", "0")
        Else
            bAutoStart = True
            ConnexionAutoMenu.Checked = True
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "AUTOSTART", "1")
        End If
    End Sub

    Private Sub LancerMenu_Click(sender As System.Object, e As System.EventArgs) Handles LancerMenu.Click
        ' Writes WINSTART, which Load reads on the next launch to decide whether an autostart run
        ' exits at once.
        If LancerMenu.Checked = True Then
            LancerMenu.Checked = False
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "WINSTART", "0")
        Else
            LancerMenu.Checked = True
            SetValeurINI(sAppPath & "\cfg.ini", UCase(sPseudo), "WINSTART", "1")
        End If
    End Sub

    Private Sub soundMenu_Click(sender As System.Object, e As System.EventArgs) Handles soundMenu.Click
        ' Flips the check mark locally, then clicks the page's sound-notification element so the
        ' page toggles its own setting.
        soundMenu.Checked = Not soundMenu.Checked
        WBmessenger.Document.InvokeScript("eval", New Object() {"$('#cometchat_soundnotifications').click()"})
    End Sub

    ''' <summary>
    ''' Lets the page set the check mark: any nonzero value checks it and 0 clears it.
    ''' </summary>
    Public Sub saveSound(piSound As Integer)
        If piSound <> 0 Then
            Me.soundMenu.Checked = True
        Else
            Me.soundMenu.Checked = False
        End If
    End Sub

    Public Sub reconnect()
        ' Order matters: the window hides first, testConn then polls until CheckConnection returns
        ' 1 and reloads the login page, and testSock stops so it does not call reconnect again.
        Me.Hide()
        testConn.Enabled = True
        testSock.Enabled = False
    End Sub
End Class
