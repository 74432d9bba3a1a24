''' <summary>
''' Shared helpers: a line-based INI reader and writer, per-user registry switches and the portal
''' update check. GetValeurINI and SetValeurINI reload the whole file through lireINI and find the
''' key with chercheCleINI, and SetValeurINI writes every line back, so nothing is cached between
''' calls. DisableSound saves the current navigation sound in a module field, and EnableSound writes
''' that field back, so DisableSound has to run first. The update helpers build the portal URL from
''' the main window's sAppUrl, compare the published version with ProductVersion, and replace the
''' exe with the downloaded one.
''' </summary>
Module mesFonctions

    Private Const sCleSon As String = "AppEvents\Schemes\Apps\Explorer\Navigating\.Current"
    Private sSonNavigation As String = ""

    Public Function GetValeurINI(psFichier As String, psSection As String, psCle As String) As String
        Dim lLignes As List(Of String) = lireINI(psFichier)
        Dim iCle As Integer = chercheCleINI(lLignes, psSection, psCle, Nothing)
        If iCle < 0 Then Return ""
        ' The value is everything after the first '=', trimmed, so "K = a=b" gives "a=b"; a
        ' missing file, section or key gives an empty string.
        Return Trim(Mid(lLignes(iCle), InStr(lLignes(iCle), "=") + 1))
    End Function

    Public Sub SetValeurINI(psFichier As String, psSection As String, psCle As String, psValeur As String)
        Dim lLignes As List(Of String) = lireINI(psFichier)
        Dim iFin As Integer
        Dim iCle As Integer = chercheCleINI(lLignes, psSection, psCle, iFin)
        If iCle >= 0 Then
            lLignes(iCle) = psCle & "=" & psValeur
        ElseIf iFin >= 0 Then
            lLignes.Insert(iFin, psCle & "=" & psValeur)
        Else
            lLignes.Add("[" & psSection & "]")
            lLignes.Add(psCle & "=" & psValeur)
        End If
        ' The whole file is rewritten, so a replaced line loses its spacing and takes the key's
        ' case as passed in.
        File.WriteAllLines(psFichier, lLignes)
    End Sub

    Private Function lireINI(psFichier As String) As List(Of String)
        If File.Exists(psFichier) Then Return New List(Of String)(File.ReadAllLines(psFichier))
        Return New List(Of String)
    End Function

    'Renvoie la ligne de la cle dans sa section, ou -1; piFin recoit la ligne ou ajouter une cle a la section (-1 sans section)'
    Private Function chercheCleINI(plLignes As List(Of String), psSection As String, psCle As String, ByRef piFin As Integer) As Integer
        Dim bSection As Boolean = False
        piFin = -1
        For i As Integer = 0 To plLignes.Count - 1
            Dim sLigne As String = Trim(plLignes(i))
            If sLigne.StartsWith("[") Then
                ' Headers match after trimming and without regard to case; any other header ends
                ' the section.
                bSection = (UCase(sLigne) = "[" & UCase(psSection) & "]")
                If bSection Then piFin = i + 1
            ElseIf bSection And sLigne <> "" Then
                piFin = i + 1
                ' Lines without '=' still move piFin but never match; the text before the first
                ' '=' is trimmed and compared without regard to case.
                If InStr(sLigne, "=") > 0 AndAlso UCase(Trim(Split(sLigne, "=")(0))) = UCase(psCle) Then Return i
            End If
        Next
        Return -1
    End Function

    Public Function Base64Encode(psTexte As String) As String
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(psTexte))
    End Function

    Public Function Base64Decode(psTexte As String) As String
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(psTexte))
    End Function

    Public Function getMacAddress() As String
        For Each oInterface As NetworkInformation.NetworkInterface In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            If oInterface.OperationalStatus = NetworkInformation.OperationalStatus.Up And oInterface.NetworkInterfaceType <> NetworkInformation.NetworkInterfaceType.Loopback Then
                ' Returns the first interface that is up and isn't loopback, in enumeration order,
                ' as hex digits with no separators.
                Return oInterface.GetPhysicalAddress().ToString()
            End If
        Next
        Return ""
    End Function

    'Le WebBrowser de cet exe passe en mode IE11'
    Public Sub CreateBrowserKey(pbActive As Boolean)
        Dim oCle As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
        ' The value is named by the exe file name alone, so a renamed copy gets its own entry;
        ' DeleteValue with False ignores a missing value.
        If pbActive Then oCle.SetValue(Path.GetFileName(Application.ExecutablePath), 11001, RegistryValueKind.DWord) Else oCle.DeleteValue(Path.GetFileName(Application.ExecutablePath), False)
        oCle.Close()
    End Sub

    'Coupe le clic de navigation d'Explorer pendant le chargement d'une page'
    Public Sub DisableSound()
        Dim oCle As RegistryKey = Registry.CurrentUser.CreateSubKey(sCleSon)
        Dim sActuel As String = oCle.GetValue("", "")
        ' Only a non-empty sound is saved, so a second call made while the sound is already blank
        ' keeps the sound saved earlier.
        If sActuel <> "" Then sSonNavigation = sActuel
        oCle.SetValue("", "")
        oCle.Close()
    End Sub

    Public Sub EnableSound()
        Dim oCle As RegistryKey = Registry.CurrentUser.CreateSubKey(sCleSon)
        ' Writes back the sound that DisableSound saved, or an empty value if none was ever saved.
        oCle.SetValue("", sSonNavigation)
        oCle.Close()
    End Sub

    'Le dossier du messenger sur le portail de la fenetre principale'
    Private Function sUrlMessenger() As String
        ' The first open form must be a monMessenger, or DirectCast throws; inside CheckConnection
        ' that becomes 0.
        Return "https://" & DirectCast(My.Application.OpenForms(0), monMessenger).sAppUrl & "/rubriques/messenger/"
    End Function

    '0 sans reponse du portail, 2 si une autre version y est publiee, sinon 1'
    Public Function CheckConnection() As Integer
        Try
            Dim sVersion As String = New WebClient().DownloadString(sUrlMessenger() & "version.asp")
            ' Any trimmed text that differs from ProductVersion returns 2, whether the published
            ' version is newer or older; a failed download, such as a 404, falls into the Catch.
            If Trim(sVersion) <> Application.ProductVersion Then Return 2
            Return 1
        Catch
            Return 0
        End Try
    End Function

    'Met l'exe en cours de cote (efface au prochain demarrage), telecharge la nouvelle version a sa place et la lance'
    Public Sub updateSoft()
        Dim sExe As String = Application.ExecutablePath
        ' The replacement keeps the L or S prefix, so L.Messenger.exe becomes
        ' L.Messenger_update.exe and the download takes the original name.
        File.Move(sExe, sExe.Replace(".Messenger.", ".Messenger_update."))
        Call New WebClient().DownloadFile(sUrlMessenger() & Path.GetFileName(sExe), sExe)
        Process.Start(sExe)
    End Sub

End Module
