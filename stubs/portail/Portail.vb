'Stand-in for the L and S portals (www.portail-l.example, www.portail-s.example), which can't be had here:
'serves the files of a folder (the first argument) over https://*:443/ by their path, 404 when a file is missing.
Module Portail

    Sub Main(psArgs As String())
        Dim oServeur As New HttpListener
        oServeur.Prefixes.Add("https://*:443/")
        oServeur.Start()
        Do
            Dim oContexte As HttpListenerContext = oServeur.GetContext()
            Dim sFichier As String = Path.Combine(psArgs(0), Uri.UnescapeDataString(oContexte.Request.Url.AbsolutePath).TrimStart("/"c))
            If File.Exists(sFichier) Then
                Dim bContenu As Byte() = File.ReadAllBytes(sFichier)
                oContexte.Response.ContentLength64 = bContenu.Length
                oContexte.Response.OutputStream.Write(bContenu, 0, bContenu.Length)
            Else
                oContexte.Response.StatusCode = 404
            End If
            oContexte.Response.Close()
        Loop
    End Sub

End Module
