' What the tests share: a folder of their own with the settings file that the program reads, and
' answers to the modal windows (MessageBox, dialogs) that a user would give.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Apu
    ' Makes the folders IN, OK, Error and Loki and the settings file, and points the program at it.
    Function UusiKansio(ByVal kTunnus As String, ByVal salasana As String) As String
        Dim kansio As String = Path.Combine(Path.GetTempPath(), "EdiSend" & Guid.NewGuid().ToString("N")) & "\"
        For Each alikansio As String In {"IN", "OK", "Error", "Loki"}
            Directory.CreateDirectory(kansio & alikansio)
        Next
        Asetusfile = kansio & "Asetukset.xml"
        Dim asetukset As XElement =
            <Asetukset>
                <Asetus>
                    <URL>http://127.0.0.1/EasyEdi</URL>
                    <KTunnus><%= kTunnus %></KTunnus>
                    <Salasana><%= scramble(Text.Encoding.Default.GetBytes(salasana)) %></Salasana>
                    <INPath><%= kansio %>IN\</INPath>
                    <OKPath><%= kansio %>OK\</OKPath>
                    <ErrorPath><%= kansio %>Error\</ErrorPath>
                    <LokiPath><%= kansio %>Loki\</LokiPath>
                    <Filter>*.*</Filter>
                    <Ajastus></Ajastus>
                </Asetus>
            </Asetukset>
        asetukset.Save(Asetusfile)
        Return kansio
    End Function

    ' The topmost window, once it is modal, is handed to vastaus from a WinForms timer while it is open.
    Sub Vastaa(ByVal vastaus As Action(Of Form))
        Dim ajastin As New Timer With {.Interval = 100}
        AddHandler ajastin.Tick,
            Sub()
                Dim ikkuna As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                If ikkuna.Modal Then
                    ajastin.Dispose()
                    vastaus(ikkuna)
                End If
            End Sub
        ajastin.Start()
    End Sub

    Sub Vastaa(ByVal tulos As DialogResult)
        Vastaa(Sub(ikkuna) ikkuna.DialogResult = tulos)
    End Sub

    ' Runs the message loop until ehto holds, for the seconds given at most.
    Function Odota(ByVal ehto As Func(Of Boolean), Optional ByVal sekunnit As Integer = 10) As Boolean
        Dim loppu As Date = Now.AddSeconds(sekunnit)
        While Not ehto() AndAlso Now < loppu
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return ehto()
    End Function
End Module
