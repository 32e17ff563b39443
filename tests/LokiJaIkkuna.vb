''' <summary>
''' Tests of the error log window, the tray icon and quitting, each on a fresh folder from
''' UusiKansio. The log window and the confirmation boxes are modal, so each is answered by a Vastaa
''' call made before the click that opens it. Quitting through Application.Exit leaves a quit
''' message that is drained with DoEvents, so that the next test's message loops still run.
''' </summary>
Public Class LokiJaIkkuna
    <Fact>
    Sub Virheet_NäyttääLokinJaPalauttaaTilan()
        Dim loki As String = UusiKansio("demo", "salasana") & "Loki\EdiSend_virheet.log"
        Dim teksti As String = Nothing
        Dim tyhjennettävissä As Boolean
        ' Reused for both openings, it captures the shown text and whether clearing is possible,
        ' then closes with OK so that the btnVirheloki click can return.
        Dim lue As Action(Of Form) = Sub(ikkuna)
                                         Dim virheet As frmLoki = ikkuna
                                         teksti = virheet.txtLoki.Text
                                         tyhjennettävissä = virheet.btnTyhjennä.Enabled
                                         virheet.btnOK.PerformClick()
                                     End Sub
        File.WriteAllText(loki, "virhe 1" & vbCrLf)
        Using frm As New frmMain
            frm.Show()
            ' Set by hand, so that the assertions show that opening the log resets the status to
            ' green.
            frm.lblStatus.Text = "Virheitä!"
            Vastaa(lue)
            frm.btnVirheloki.PerformClick()
            Assert.StartsWith("virhe 1", teksti)
            ' A nonempty log is shown with an end marker after its contents.
            Assert.EndsWith("******* LOPPU ******", teksti)
            Assert.True(tyhjennettävissä)
            Assert.Equal("Ei virheitä", frm.lblStatus.Text)
            Assert.Equal(Color.Green, frm.lblStatus.ForeColor)
            Assert.True(frm.Enabled)

            ' An empty log is shown without the marker, and the clear button is disabled.
            File.WriteAllText(loki, "")
            Vastaa(lue)
            frm.btnVirheloki.PerformClick()
            Assert.DoesNotContain("LOPPU", teksti)
            Assert.False(tyhjennettävissä)
        End Using
    End Sub

    <Fact>
    Sub TyhjennäLoki_KopioiPäivättyynTiedostoonVainKyllällä()
        Dim kansio As String = UusiKansio("demo", "salasana")
        ' Built from the test's own clock, so the name matches only if the day does not change
        ' during the test.
        Dim päivätty As String = kansio & "Loki\EdiSend_virheet_" & Now.ToString("yyyyMMdd") & ".log"
        File.WriteAllText(kansio & "Loki\EdiSend_virheet.log", "virhe 1")
        Dim tekstiEn, tekstiKyllä As String
        Dim päivättyEn As Boolean
        Using frm As New frmMain
            frm.Show()
            Vastaa(Sub(ikkuna)
                       Dim virheet As frmLoki = ikkuna
                       ' Answering No must keep both the text and the log, and create no dated
                       ' copy.
                       Vastaa(DialogResult.No)
                       virheet.btnTyhjennä.PerformClick()
                       tekstiEn = virheet.txtLoki.Text
                       päivättyEn = File.Exists(päivätty)
                       ' Answering Yes empties the window and the log file, after the old contents
                       ' are copied to the dated file.
                       Vastaa(DialogResult.Yes)
                       virheet.btnTyhjennä.PerformClick()
                       tekstiKyllä = virheet.txtLoki.Text
                       virheet.btnOK.PerformClick()
                   End Sub)
            frm.btnVirheloki.PerformClick()
        End Using
        Assert.StartsWith("virhe 1", tekstiEn)
        Assert.False(päivättyEn)
        Assert.Equal("", tekstiKyllä)
        Assert.Equal("virhe 1", File.ReadAllText(päivätty))
        Assert.Equal("", File.ReadAllText(kansio & "Loki\EdiSend_virheet.log"))
    End Sub

    <Fact>
    Sub Ilmoitusalue_PienennysPiilottaaJaValikkoPalauttaaTaiSulkee()
        UusiKansio("demo", "salasana")
        Using frm As New frmMain
            frm.Show()
            frm.WindowState = FormWindowState.Minimized
            ' Odota pumps the message loop for up to ten seconds, because the tray icon is not
            ' expected to appear at the moment the state is set.
            Assert.True(Odota(Function() frm.TrayIcon.Visible))
            Assert.False(frm.ShowInTaskbar)
            frm.mnuSuurenna.PerformClick()
            Assert.Equal(FormWindowState.Normal, frm.WindowState)
            Assert.True(frm.ShowInTaskbar)
            Assert.False(frm.TrayIcon.Visible)
            ' No answer is queued, so quitting from the menu is expected to ask nothing; a
            ' question would stop the test.
            frm.mnuSulje.PerformClick()
            Assert.False(frm.TrayIcon.Visible)
            Assert.False(frm.TimerIN.Enabled)
            Assert.True(frm.IsDisposed)
        End Using
        ' Takes the quit message that Application.Exit leaves, so that the next test's loops run.
        Application.DoEvents()
    End Sub

    <Fact>
    Sub Sulje_LopettaaVainKyllällä()
        UusiKansio("demo", "salasana")
        Using frm As New frmMain
            frm.Show()
            ' No must leave the form open; Yes on the second click disposes it.
            Vastaa(DialogResult.No)
            frm.btnSulje.PerformClick()
            Assert.False(frm.IsDisposed)
            Vastaa(DialogResult.Yes)
            frm.btnSulje.PerformClick()
            Assert.True(frm.IsDisposed)
        End Using
        ' Takes the quit message that Application.Exit leaves, so that the next test's loops run.
        Application.DoEvents()
    End Sub
End Class
