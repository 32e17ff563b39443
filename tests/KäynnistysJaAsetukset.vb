''' <summary>
''' Tests of start-up and the settings window, each run on a fresh folder from UusiKansio, which
''' also points Asetusfile at that folder's settings file before frmMain is created. Show runs the
''' form's load, which fills the shared fields _KTunnus, _Salasana, _INPath and the others that the
''' tests check. Every modal window is answered by a Vastaa call made before the action that opens
''' it, because that action does not return until the window closes.
''' </summary>
Public Class KäynnistysJaAsetukset
    <Fact>
    Sub Käynnistys_LukeeAsetuksetJaKäynnistääAjastimen()
        ' The settings file must already exist here, because frmMain reads it while it is being
        ' shown.
        Dim kansio As String = UusiKansio("asiakas", "salasana")
        Using frm As New frmMain
            frm.Show()
            Assert.Equal("asiakas", _KTunnus)
            Assert.Equal("salasana", _Salasana)
            Assert.Equal(kansio & "IN\", _INPath)
            Assert.Equal("Ei virheitä", frm.lblStatus.Text)
            Assert.Equal(Color.Green, frm.lblStatus.ForeColor)
            Assert.True(frm.TimerIN.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Asetukset_AvautuvatEnsimmäiselläKäynnistykselläJaOKTallentaa()
        ' With an empty user ID and password, the answer is queued before Show, since the settings
        ' window that opens opens modally inside Show and would block it.
        Dim kansio As String = UusiKansio("", "")
        Vastaa(Sub(ikkuna)
                   Dim asetukset As frmAsetukset = ikkuna
                   asetukset.txtKTunnus.Text = "demo"
                   asetukset.txtSalasana.Text = "salasana"
                   ' Given without a trailing backslash; the reread value is expected to end in
                   ' one.
                   asetukset.txtLoki.Text = kansio & "Loki"
                   asetukset.btnOK.PerformClick()
               End Sub)
        Using frm As New frmMain
            frm.Show()
            Assert.True(frm.Enabled)
        End Using
        ' The password is pinned in the exact form it is stored in, not as typed.
        Assert.Equal("\NCN\NAN", XElement.Load(Asetusfile).<Asetus>.<Salasana>.Value)
        ' Saving with OK leaves an empty error log in the chosen folder.
        Assert.Equal(0, New FileInfo(kansio & "Loki\EdiSend_virheet.log").Length)
        ' Clearing the shared fields before rereading proves the values come from the saved file
        ' and not from memory.
        _KTunnus = "" : _Salasana = "" : _LokiPath = ""
        _haeAsetukset()
        Assert.Equal("demo", _KTunnus)
        Assert.Equal("salasana", _Salasana)
        Assert.Equal(kansio & "Loki\", _LokiPath)
    End Sub

    <Fact>
    Sub Asetukset_PeruutaEiTallennaJaVirheJättääIkkunanAuki()
        Dim kansio As String = UusiKansio("demo", "salasana")
        Dim ennen As String = File.ReadAllText(Asetusfile)
        Dim virheNäytetty, aukiVirheenJälkeen As Boolean
        Using frm As New frmMain
            frm.Show()
            Vastaa(Sub(ikkuna)
                       Dim asetukset As frmAsetukset = ikkuna
                       asetukset.txtKTunnus.Text = "muutettu"
                       asetukset.btnKumoa.PerformClick()
                   End Sub)
            frm.btnAsetukset.PerformClick()
            Assert.Equal(ennen, File.ReadAllText(Asetusfile))
            Vastaa(Sub(ikkuna)
                       Dim asetukset As frmAsetukset = ikkuna
                       asetukset.txtLoki.Text = kansio & "Puuttuu"
                       ' Queued before btnOK so that the error message box the click shows gets
                       ' answered; the timer hands over whichever modal window is topmost.
                       Vastaa(Sub(viesti)
                                  virheNäytetty = True
                                  viesti.DialogResult = DialogResult.OK
                              End Sub)
                       asetukset.btnOK.PerformClick()
                       ' Read after OK returns: true only if the failed save left the settings
                       ' window open.
                       aukiVirheenJälkeen = asetukset.Visible AndAlso Not asetukset.IsDisposed
                       asetukset.btnKumoa.PerformClick()
                   End Sub)
            frm.btnAsetukset.PerformClick()
            Assert.True(virheNäytetty)
            Assert.True(aukiVirheenJälkeen)
            Assert.True(frm.Enabled)
        End Using
    End Sub
End Class
