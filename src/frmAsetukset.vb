''' <summary>
''' Settings dialog that loads the program's connection, folder, filter and schedule settings from
''' the XML file at Asetusfile into shared fields and text boxes, and writes edited values back.
''' Load sets up tooltips and calls haeAsetukset; btnOK runs vieAsetukset and closes the form only
''' once vientiOK has become True. The password is descrambled on read and scrambled on write, while
''' the shared _Salasana field holds it unscrambled. Folder paths are kept with a trailing backslash
''' so file names can be appended directly, as in _LokiPath &amp; _Lokitiedosto. The browse buttons
''' change only text boxes; nothing is saved until OK.
''' </summary>
Public Class frmAsetukset
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Created without a components container, so the form does not dispose it on its own;
    ''' FormClosed does that.
    ''' </summary>
    Dim tt As New ToolTip()
    ''' <summary>
    ''' Set to True only when vieAsetukset gets through the settings write and the log-file check
    ''' without an exception; btnOK_Click reads it to decide whether to close.
    ''' </summary>
    Dim vientiOK As Boolean = False

    Private Sub btnKumoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKumoa.Click
        ' Close ends ShowDialog first: disposing alone leaves the main window disabled under Mono.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmAsetukset_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' FormClosed runs on every close path (Kumoa, OK and the window's close button), so the
        ' tooltip is released once whichever path is taken.
        tt.Dispose()
    End Sub

    Private Sub frmAsetukset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both delays are in milliseconds: a tip appears after 10 ms and stays up for 10 seconds.
        tt.InitialDelay = 10
        tt.AutoPopDelay = 10000
        tt.SetToolTip(txtFilter, "Suodattaa lähetettävät tiedostot. (esim. *.txt)")
        tt.SetToolTip(txtAjastus, "Ajastetun lähetyksen kellonajat muotoa tt:mm (esim. 10:00;12:15;14:00)")

        haeAsetukset()


    End Sub
    ''' <summary>
    ''' Reads only the first row of the first table. A missing file, table, row or column throws;
    ''' the message box shows it, fields assigned before the failure keep their new values, and the
    ''' text boxes are left unfilled because they are set last.
    ''' </summary>
    Private Sub haeAsetukset()
        Dim dsAsetukset As New DataSet
        Try


            dsAsetukset.ReadXml(Asetusfile)

            _URL = dsAsetukset.Tables(0).Rows(0)("URL")
            _KTunnus = dsAsetukset.Tables(0).Rows(0)("KTunnus")
            _Salasana = descramble(CStr(dsAsetukset.Tables(0).Rows(0)("Salasana")))
            _INPath = dsAsetukset.Tables(0).Rows(0)("INPath")
            _OKPath = dsAsetukset.Tables(0).Rows(0)("OKPath")
            _ErrorPath = dsAsetukset.Tables(0).Rows(0)("ErrorPath")
            _LokiPath = dsAsetukset.Tables(0).Rows(0)("LokiPath")
            _Filter = dsAsetukset.Tables(0).Rows(0)("Filter")
            _Ajastus = dsAsetukset.Tables(0).Rows(0)("Ajastus")

            ' For example "C:\in" becomes "C:\in\", "C:\in\" stays as is, and an empty path
            ' becomes "\".
            If Strings.Right(_INPath, 1) <> "\" Then _INPath = _INPath & "\"
            If Strings.Right(_OKPath, 1) <> "\" Then _OKPath = _OKPath & "\"
            If Strings.Right(_ErrorPath, 1) <> "\" Then _ErrorPath = _ErrorPath & "\"
            If Strings.Right(_LokiPath, 1) <> "\" Then _LokiPath = _LokiPath & "\"

            txtURL.Text = _URL
            txtKTunnus.Text = _KTunnus
            txtSalasana.Text = _Salasana
            txtTiedostot.Text = _INPath
            txtHyväksytyt.Text = _OKPath
            txtEpäonnistuneet.Text = _ErrorPath
            txtLoki.Text = _LokiPath
            txtFilter.Text = _Filter
            txtAjastus.Text = _Ajastus
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dsAsetukset.Dispose()
    End Sub
    Private Sub vieAsetukset()
        Dim dsAsetukset As New DataSet
        Dim salasanaTavut() As Byte
        Dim strScrambled As String
        ' The scrambling runs before the Try, so an exception from it is not caught here.
        salasanaTavut = System.Text.Encoding.Default.GetBytes(Me.txtSalasana.Text)
        strScrambled = scramble(salasanaTavut)

        Try
            Dim file As Integer

            ' The existing file is read back so that its table and first row exist to be updated;
            ' only these nine columns are overwritten, and any other columns are written back
            ' unchanged.
            dsAsetukset.ReadXml(Asetusfile)

            _URL = txtURL.Text
            _KTunnus = txtKTunnus.Text
            ' The shared field keeps the plain text; only the file receives the scrambled form.
            _Salasana = txtSalasana.Text
            _INPath = txtTiedostot.Text
            _OKPath = txtHyväksytyt.Text
            _ErrorPath = txtEpäonnistuneet.Text
            _LokiPath = txtLoki.Text
            _Filter = txtFilter.Text
            _Ajastus = txtAjastus.Text

            ' Normalized before storing, so the saved paths also end with a backslash.
            If Strings.Right(_INPath, 1) <> "\" Then _INPath = _INPath & "\"
            If Strings.Right(_OKPath, 1) <> "\" Then _OKPath = _OKPath & "\"
            If Strings.Right(_ErrorPath, 1) <> "\" Then _ErrorPath = _ErrorPath & "\"
            If Strings.Right(_LokiPath, 1) <> "\" Then _LokiPath = _LokiPath & "\"

            dsAsetukset.Tables(0).Rows(0)("URL") = _URL
            dsAsetukset.Tables(0).Rows(0)("KTunnus") = _KTunnus
            dsAsetukset.Tables(0).Rows(0)("Salasana") = strScrambled
            dsAsetukset.Tables(0).Rows(0)("INPath") = _INPath
            dsAsetukset.Tables(0).Rows(0)("OKPath") = _OKPath
            dsAsetukset.Tables(0).Rows(0)("ErrorPath") = _ErrorPath
            dsAsetukset.Tables(0).Rows(0)("LokiPath") = _LokiPath
            dsAsetukset.Tables(0).Rows(0)("Filter") = _Filter
            dsAsetukset.Tables(0).Rows(0)("Ajastus") = _Ajastus

            dsAsetukset.WriteXml(Asetusfile)

            ' Opening in Append mode and closing at once creates the log file if it is missing and
            ' checks that the log folder can be written. The settings file has already been
            ' written by this point, so a failure here leaves the new settings saved while the
            ' form stays open.
            file = FreeFile()
            FileOpen(file, _LokiPath & _Lokitiedosto, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
            FileClose(file)

            vientiOK = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dsAsetukset.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        vieAsetukset()
        ' On failure the dialog stays open with the user's edits, so they can be corrected and
        ' saved again.
        If vientiOK Then Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' The dialog starts at the shared path from the last load or save, not at the text box's
    ''' current text. Cancel leaves the text box unchanged, and a chosen folder gets a trailing
    ''' backslash.
    ''' </summary>
    Private Sub btnBrowseIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseIN.Click
        Dim finput As New FolderBrowserDialog()
        Dim fRes As DialogResult
        finput.Description = "Valitse haluamasi kansio lähetettäville tiedostoille"
        finput.SelectedPath = _INPath
        fRes = finput.ShowDialog()
        If fRes = DialogResult.OK Then
            txtTiedostot.Text = finput.SelectedPath & "\"
        End If
        finput.Dispose()
    End Sub

    Private Sub btnBrowseOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOK.Click
        Dim finput As New FolderBrowserDialog()
        Dim fRes As DialogResult
        finput.Description = "Valitse haluamasi kansio hyväksytysti lähetetyille tiedostoille"
        finput.SelectedPath = _OKPath
        fRes = finput.ShowDialog()
        If fRes = DialogResult.OK Then
            txtHyväksytyt.Text = finput.SelectedPath & "\"
        End If
        finput.Dispose()
    End Sub

    Private Sub btnBrowseError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseError.Click
        Dim finput As New FolderBrowserDialog()
        Dim fRes As DialogResult
        finput.Description = "Valitse haluamasi kansio epäonnistuneesti lähetetyille tiedostoille"
        finput.SelectedPath = _ErrorPath
        fRes = finput.ShowDialog()
        If fRes = DialogResult.OK Then
            txtEpäonnistuneet.Text = finput.SelectedPath & "\"
        End If
        finput.Dispose()
    End Sub

    ''' <summary>
    ''' Works like the other browse handlers, but for the folder that holds the log file.
    ''' </summary>
    Private Sub btnBrowseLoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseLoki.Click
        Dim finput As New FolderBrowserDialog()
        Dim fRes As DialogResult
        finput.Description = "Valitse haluamasi kansio Loki-tiedostolle"
        finput.SelectedPath = _LokiPath
        fRes = finput.ShowDialog()
        If fRes = DialogResult.OK Then
            txtLoki.Text = finput.SelectedPath & "\"
        End If
        finput.Dispose()
    End Sub
End Class
