' Stand-in for the EasyEdi web service, which can't be had here: it takes EdiSend's multipart POST
' (fields uc, pw, kk and the file part tiedosto), checks uc and pw against its arguments and stores
' the file in its receive folder. It answers plain text as the service does: an acceptance,
' "ei tunnistettu" for a wrong user ID or password, "epäonnistui" when the file can't be stored.
' Usage: EasyEdiService <user ID> <password> <receive folder> [URL, default http://127.0.0.1:8085]
Module EasyEdiService
    Dim KTunnus, Salasana, Kansio As String

    Sub Main(ByVal args As String())
        KTunnus = args(0)
        Salasana = args(1)
        Kansio = args(2)
        Directory.CreateDirectory(Kansio)
        Dim app As WebApplication = WebApplication.Create()
        app.Urls.Add(If(args.Length > 3, args(3), "http://127.0.0.1:8085"))
        app.Run(AddressOf Vastaa)
        app.Run()
    End Sub

    Private Async Function Vastaa(ByVal context As HttpContext) As Task
        context.Response.ContentType = "text/plain; charset=utf-8"
        Dim lomake As IFormCollection = Await context.Request.ReadFormAsync()
        If lomake("uc").ToString() <> KTunnus OrElse lomake("pw").ToString() <> Salasana Then
            Await context.Response.WriteAsync("Käyttäjätunnusta tai salasanaa ei tunnistettu")
            Return
        End If
        Dim vastaus As String
        Try
            Dim tiedosto As IFormFile = lomake.Files("tiedosto")
            ' The sender names the file by its full local path.
            Dim nimi As String = tiedosto.FileName
            nimi = nimi.Substring(nimi.LastIndexOfAny({"\"c, "/"c}) + 1)
            Using kohde As FileStream = File.Create(Path.Combine(Kansio, nimi))
                Await tiedosto.CopyToAsync(kohde)
            End Using
            vastaus = "Tiedosto " & nimi & " vastaanotettu"
        Catch ex As Exception
            vastaus = "Tiedoston siirto epäonnistui: " & ex.Message
        End Try
        Await context.Response.WriteAsync(vastaus)
    End Function
End Module
