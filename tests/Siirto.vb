' Sends to the EasyEdi service stand-in from stubs/, started on a free port of 127.0.0.1 for these tests.
Public Class Palvelu
    Implements IDisposable
    ''' <summary>
    ''' A unique receive folder, so the stub's files never mix with another run's.
    ''' </summary>
    Public ReadOnly Vastaanotto As String = Path.Combine(Path.GetTempPath(), "EdiSendVastaanotto" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Osoite As String
    ReadOnly Prosessi As Process

    Public Sub New()
        ' Port 0 lets the system pick a free port; the listener is stopped at once so that the
        ' stub can bind that port.
        Dim vapaa As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vapaa.Start()
        Dim portti As Integer = CType(vapaa.LocalEndpoint, Net.IPEndPoint).Port
        vapaa.Stop()
        Osoite = "http://127.0.0.1:" & portti
        ' From the test output folder, four levels up and then into stubs/bin; the first
        ' EasyEdiService.dll found below it is run.
        Dim stubit As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "bin")
        Dim dll As String = Directory.GetFiles(stubit, "EasyEdiService.dll", SearchOption.AllDirectories)(0)
        ' The arguments follow the stub's usage: user ID demo, password salasana, folder, URL,
        ' with quotes keeping paths that contain spaces intact.
        Prosessi = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ demo salasana """ & Vastaanotto & """ " & Osoite) With {.UseShellExecute = False})
        ' Waits until a TCP connect succeeds, that is, until the stub is listening; a
        ' SocketException only means not yet.
        Assert.True(Odota(Function()
                              Try
                                  Using yhteys As New Net.Sockets.TcpClient("127.0.0.1", portti)
                                      Return True
                                  End Using
                              Catch ex As Net.Sockets.SocketException
                                  Return False
                              End Try
                          End Function))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Prosessi.Kill()
    End Sub
End Class

''' <summary>
''' xUnit makes one Palvelu for all tests of this class and disposes it after the last one.
''' </summary>
Public Class Siirto
    Implements IClassFixture(Of Palvelu)
    ReadOnly Palvelu As Palvelu

    Public Sub New(ByVal palvelu As Palvelu)
        Me.Palvelu = palvelu
    End Sub

    <Fact>
    Sub Siirto_HyväksytytOKKansioonJaHylätytVirhekansioon()
        ' The same credentials that the stub was started with.
        Dim kansio As String = UusiKansio("demo", "salasana")
        ' Sent with LF endings, while the received copy is expected with CRLF and no final line
        ' break.
        File.WriteAllText(kansio & "IN\tilaus-1.txt", "A" & vbLf & "B" & vbLf)
        ' A name with a space is expected to end in Error and to turn the status into "Virheitä!".
        File.WriteAllText(kansio & "IN\väärä nimi.txt", "x")
        Using frm As New frmMain
            frm.Show()
            ' Set after Show, because loading the settings would overwrite it.
            _URL = Palvelu.Osoite & "/EasyEdi"
            Vastaa(DialogResult.Yes)
            frm.btnSiirrä.PerformClick()
            Assert.True(File.Exists(kansio & "OK\tilaus-1.txt"))
            Assert.Equal("A" & vbCrLf & "B", File.ReadAllText(Path.Combine(Palvelu.Vastaanotto, "tilaus-1.txt")))
            Assert.True(File.Exists(kansio & "Error\väärä nimi.txt"))
            Assert.Equal("Virheitä!", frm.lblStatus.Text)
            Assert.Empty(Directory.GetFiles(kansio & "IN"))

            ' The stub rejects the password, and the program is expected to log its own message
            ' for it.
            _Salasana = "väärä"
            File.WriteAllText(kansio & "IN\tilaus-2.txt", "C")
            Vastaa(DialogResult.Yes)
            frm.btnSiirrä.PerformClick()
            Assert.True(File.Exists(kansio & "Error\tilaus-2.txt"))
            Assert.Contains("Käyttäjätunnus ja/tai salasana virheellinen", File.ReadAllText(kansio & "Loki\EdiSend_virheet.log"))

            ' An HTTP error from the server.
            Using kuuntelija As New Net.HttpListener
                kuuntelija.Prefixes.Add("http://127.0.0.1:18086/")
                kuuntelija.Start()
                ' Answers exactly one request, with status 500, and the log is expected to contain
                ' "(500)".
                kuuntelija.BeginGetContext(Sub(pyyntö)
                                               Dim vastaus As Net.HttpListenerResponse = kuuntelija.EndGetContext(pyyntö).Response
                                               vastaus.StatusCode = 500
                                               vastaus.Close()
                                           End Sub, Nothing)
                _URL = "http://127.0.0.1:18086/EasyEdi"
                _Salasana = "salasana"
                File.WriteAllText(kansio & "IN\tilaus-3.txt", "D")
                Vastaa(DialogResult.Yes)
                frm.btnSiirrä.PerformClick()
            End Using
            Assert.True(File.Exists(kansio & "Error\tilaus-3.txt"))
            Assert.Contains("(500)", File.ReadAllText(kansio & "Loki\EdiSend_virheet.log"))

            ' The input folder is also the error folder, then also the OK folder.
            _URL = Palvelu.Osoite & "/EasyEdi"
            ' A valid file is still sent and moved to OK when the error folder is the input
            ' folder.
            _ErrorPath = _INPath
            File.WriteAllText(kansio & "IN\tilaus-4.txt", "E")
            Vastaa(DialogResult.Yes)
            frm.btnSiirrä.PerformClick()
            Assert.True(File.Exists(kansio & "OK\tilaus-4.txt"))
            _ErrorPath = kansio & "Error\"
            ' With OK equal to the input folder, the sent file stays in IN unchanged and no error
            ' is flagged.
            _OKPath = _INPath
            File.WriteAllText(kansio & "IN\tilaus-5.txt", "F")
            Vastaa(DialogResult.Yes)
            frm.btnSiirrä.PerformClick()
            Assert.Equal("F", File.ReadAllText(kansio & "IN\tilaus-5.txt"))
            Assert.Equal("Ei virheitä", frm.lblStatus.Text)
        End Using
    End Sub

    <Fact>
    Sub Ajastus_LähettääVainListattunaAikana()
        Dim kansio As String = UusiKansio("demo", "salasana")
        File.WriteAllText(kansio & "IN\ajastettu.txt", "A")
        Using frm As New frmMain
            frm.Show()
            _URL = Palvelu.Osoite & "/EasyEdi"
            ' A short interval lets ticks come fast enough for the one-second and ten-second
            ' waits.
            frm.TimerIN.Interval = 50
            ' Both listed times are an hour or more away, so nothing may be sent within a second.
            _Ajastus = Now.AddHours(1).ToShortTimeString & ";" & Now.AddHours(2).ToShortTimeString
            Assert.False(Odota(Function() File.Exists(kansio & "OK\ajastettu.txt"), 1))
            ' Lists both the current minute and the next one, so a minute that rolls over during
            ' the wait still matches.
            _Ajastus = Now.AddHours(1).ToShortTimeString & ";" & Now.ToShortTimeString & ";" & Now.AddMinutes(1).ToShortTimeString
            Assert.True(Odota(Function() File.Exists(kansio & "OK\ajastettu.txt")))
        End Using
    End Sub
End Class
