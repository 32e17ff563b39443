''' <summary>
''' Main window of an uploader that sends each matching file in the input folder to a remote URL as
''' a multipart POST, then moves it to an OK or error folder depending on the result. A transfer
''' starts either from btnSiirrä after confirmation or from TimerIN, which compares the clock with
''' the semicolon-separated times in _Ajastus. Both paths run siirräKaikki, which calls
''' UploadFilesToRemoteUrl for each file and writeLog for each failure. Paths, credentials, URL,
''' filter and schedule are shared fields that _haeAsetukset fills at load, so that call must come
''' before any transfer. Minimizing moves the window into TrayIcon, mnuSuurenna restores it, and
''' WindowShown records which of the two states the form is in.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' True while the form is shown normally; set to False once it has been hidden into the tray.
    ''' </summary>
    Dim WindowShown As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Exits only on Yes; No leaves the program and its timer running.
    ''' </summary>
    Private Sub btnSulje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSulje.Click
        Dim MsgReturnValue As System.Windows.Forms.DialogResult
        MsgReturnValue = MessageBox.Show("Haluatko varmasti lopettaa ohjelman", "Ohjelma suljetaan", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If MsgReturnValue = DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    Private Sub btnAsetukset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsetukset.Click
        Dim UusiFORM As New frmAsetukset
        UusiFORM.Top = Me.Top
        UusiFORM.Height += 20
        ' The settings form goes on the right unless it would pass the primary screen's right
        ' edge. Example: Left 1000, Width 400, settings Width 300 and screen 1600 give 1705 >
        ' 1600, so Left becomes 1000 - 305 = 695.
        If Me.Left + Me.Width + UusiFORM.Width + 5 > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then
            UusiFORM.Left = Me.Left - (UusiFORM.Width + 5)
        Else
            UusiFORM.Left = Me.Left + Me.Width + 5
        End If
        ' ShowDialog blocks, so when frmMain_Load opens this dialog, the timer is not started
        ' until the dialog closes.
        UusiFORM.ShowDialog()
    End Sub

    ''' <summary>
    ''' Creates the tray icon hidden and loads settings. If either credential is empty, it forces
    ''' the settings dialog open, and only then sets the status and arms the timer.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TrayIcon = New NotifyIcon
        WindowShown = True
        With TrayIcon
            .Visible = False
            .Icon = Me.Icon
            .Text = "OBDEZA-EdiSend käynnissä..."
            .ContextMenu = Me.IconMenu
        End With
        _haeAsetukset()
        If (_KTunnus.Length <= 0) Or (_Salasana.Length <= 0) Then
            btnAsetukset_Click(Me, Nothing)
        End If
        lblStatus.ForeColor = Color.Green
        lblStatus.Text = "Ei virheitä"
        ' 55 000 ms is under a minute, so every clock minute gets at least one tick for
        ' TimerIN_Tick to match, and some minutes get two.
        TimerIN.Interval = 55000
        TimerIN.Start()
    End Sub

    Private Sub btnSiirrä_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiirrä.Click
        Dim MsgReturnValue As System.Windows.Forms.DialogResult
        MsgReturnValue = MessageBox.Show("Haluatko varmasti siirtää kaikki tiedostot" + vbNewLine + "kansiosta: """ + _INPath + """  EasyEdi-palveluun?", "Vahvista siirto", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If MsgReturnValue = DialogResult.Yes Then
            lblStatus.Text = "Siirtää..."
            ' Repaints now so the label is visible before siirräKaikki blocks the UI thread for
            ' the whole transfer.
            Me.Refresh()
            siirräKaikki()
        End If
    End Sub

    ''' <summary>
    ''' ErrorOsui stays True once any file fails, so the final label reflects the whole run and not
    ''' just the last file.
    ''' </summary>
    Private Sub siirräKaikki()
        Dim tiedostoNimi As String
        Dim ErrorVaroitus As Boolean = False
        Dim ErrorOsui As Boolean = False
        Try
            ' Paths are joined by plain concatenation, so _INPath must end with a separator, e.g.
            ' C:\in\ plus *.txt. Dir() with no arguments returns the next match, and an empty
            ' string once none remain.
            tiedostoNimi = Dir(_INPath + _Filter, FileAttribute.Normal)
            While tiedostoNimi <> ""
                ' Only ASCII letters, digits, dots and hyphens pass. For example, tilaus 1.txt
                ' fails on its space and goes to the error folder without any upload.
                If System.Text.RegularExpressions.Regex.IsMatch(tiedostoNimi, "^[a-zA-Z0-9.-]+$") Then
                    ErrorVaroitus = UploadFilesToRemoteUrl(_URL, _INPath + tiedostoNimi)
                Else
                    ErrorVaroitus = True
                    writeLog(_INPath + tiedostoNimi, "Tiedoston nimi sisälsi skandeja, välilyöntjä tai erikoismerkkejä.")
                End If
                '
                If ErrorVaroitus Then 'virhekansio 
                    ' When the error folder equals the input folder, the file stays where it is
                    ' and is tried again on the next run.
                    If _INPath <> _ErrorPath Then
                        FileCopy(_INPath + tiedostoNimi, _ErrorPath + tiedostoNimi)
                        Kill(_INPath + tiedostoNimi)
                    End If
                    ErrorOsui = True
                Else 'OK kansio
                    ' If the input and OK folders are the same, the file is left in place.
                    If _INPath <> _OKPath Then
                        FileCopy(_INPath + tiedostoNimi, _OKPath + tiedostoNimi)
                        Kill(_INPath + tiedostoNimi)

                    End If
                End If

                tiedostoNimi = Dir()
            End While
        Catch ex As Exception
            writeLog(_INPath + tiedostoNimi, ex.Message)
            ErrorOsui = True
        End Try
        If ErrorOsui Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "Virheitä!"
        Else
            lblStatus.ForeColor = Color.Green
            lblStatus.Text = "Ei virheitä"
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole multipart body in memory and posts it. Returns True on failure and False on
    ''' success, and siirräKaikki relies on that sense.
    ''' </summary>
    Private Function UploadFilesToRemoteUrl(ByVal url As String, ByVal INfile As String) As Boolean
        ' The boundary embeds the current tick count in hex, so it is unlikely to occur in the
        ' file text.
        Dim boundaryString As String = "-------------------------" & DateTime.Now.Ticks.ToString("x")
        Dim boundaryDelimiter As String = "--" & boundaryString

        ' boundaryRequest begins with CRLF because the preceding field value has no line ending of
        ' its own; boundaryEnd adds the trailing -- that closes the body.
        Dim boundaryRequest As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCrLf & boundaryDelimiter & vbCrLf)
        Dim boundaryEnd As Byte() = System.Text.Encoding.ASCII.GetBytes(boundaryDelimiter & "--" & vbCrLf)

        Dim loader As Net.HttpWebRequest = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
        loader.UserAgent = "Ixrolix"
        loader.ContentType = "multipart/form-data; boundary=" & boundaryString
        loader.Method = "POST"
        loader.KeepAlive = True
        loader.Headers.Add("Accept-Encoding", "gzip, deflate")
        Dim PostDataStream As System.IO.Stream
        PostDataStream = New System.IO.MemoryStream()

        Dim dataString As String
        Dim Virhe As Boolean = False
        Dim dataBytes As Byte()

        ' Write boundaries and data to the stream.
        'username
        dataString = boundaryDelimiter & vbCrLf & "Content-Disposition: form-data; name=""uc""" & vbCrLf & vbCrLf & _KTunnus
        dataBytes = System.Text.Encoding.UTF8.GetBytes(dataString)
        PostDataStream.Write(dataBytes, 0, dataBytes.Length)
        'password
        dataString = vbCrLf & boundaryDelimiter & vbCrLf & "Content-Disposition: form-data; name=""pw""" & vbCrLf & vbCrLf & _Salasana
        dataBytes = System.Text.Encoding.UTF8.GetBytes(dataString)
        PostDataStream.Write(dataBytes, 0, dataBytes.Length)
        'file type = 1
        dataString = vbCrLf & boundaryDelimiter & vbCrLf & "Content-Disposition: form-data; name=""kk""" & vbCrLf & vbCrLf & "1"
        dataBytes = System.Text.Encoding.UTF8.GetBytes(dataString)
        PostDataStream.Write(dataBytes, 0, dataBytes.Length)

        ' This delimiter opens the file part, and the file's headers follow it directly.
        PostDataStream.Write(boundaryRequest, 0, boundaryRequest.Length)
        '
        ' Write the headers for the file to the stream.
        '
        dataString = "Content-Disposition: form-data; name=""tiedosto""; filename=""" & INfile & """" & vbCrLf _
        & "Content-Type: text/plain; charset= ANSI" & vbCrLf & "Content-Transfer-Encoding: 8bit" & vbCrLf & vbCrLf
        ' The filename carries the full path INfile, not just the name. Headers and content use
        ' the system default code page, unlike the UTF-8 form fields.
        dataBytes = System.Text.Encoding.Default.GetBytes(dataString)
        PostDataStream.Write(dataBytes, 0, dataBytes.Length)
        '
        ' Write the file contents to the stream.
        '
        Dim svStreamReader As IO.StreamReader
        ' Each line is reread and written back with CRLF, so LF-only endings become CRLF and a
        ' missing final newline gains one.
        svStreamReader = New IO.StreamReader(INfile, System.Text.Encoding.Default)
        dataString = svStreamReader.ReadLine
        While Not dataString Is Nothing
            dataString &= vbCrLf

            dataBytes = System.Text.Encoding.Default.GetBytes(dataString)
            PostDataStream.Write(dataBytes, 0, dataBytes.Length)
            dataString = svStreamReader.ReadLine
        End While
        svStreamReader.Close()
        '
        ' Write the closing boundary to the stream.
        '
        PostDataStream.Write(boundaryEnd, 0, boundaryEnd.Length)
        '
        ' Get the total number of bytes to be written 
        ' to the request request stream.
        '
        loader.ContentLength = PostDataStream.Length

        'lähetä
        Dim myWebResponse As Net.WebResponse
        Dim rdr As System.IO.StreamReader
        Dim sResult As String
        Dim response_stream As System.IO.Stream
        Try
            ' The body was buffered first so that ContentLength is known before the request stream
            ' opens.
            Dim LoaderStream As System.IO.Stream = loader.GetRequestStream()

            PostDataStream.Position = 0
            ' VB array bounds are inclusive, so an upper bound of Length - 1 holds exactly Length
            ' bytes.
            Dim arrB(PostDataStream.Length - 1) As Byte
            PostDataStream.Read(arrB, 0, arrB.Length)
            PostDataStream.Close()

            LoaderStream.Write(arrB, 0, arrB.Length)
            LoaderStream.Close()

            myWebResponse = loader.GetResponse()
            response_stream = myWebResponse.GetResponseStream()
            rdr = New IO.StreamReader(response_stream, True)
            sResult = rdr.ReadToEnd()
            myWebResponse.Close()
            myWebResponse = Nothing
        Catch ex As Exception
            ' A network or HTTP error is logged and reported as failure without any reply being
            ' inspected.
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "Virheitä!"
            writeLog(INfile, ex.Message)
            myWebResponse = Nothing
            Return (True)
        End Try
        loader = Nothing
        'vastaanota
        If InStr(sResult, "epäonnistui", CompareMethod.Text) = 0 Then
            Virhe = False
        Else
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "Virheitä!"
            writeLog(INfile, "Tiedoston siirto epäonnistui tuntemattomasta syystä")
            Virhe = True
        End If
        If InStr(sResult, "ei tunnistettu", CompareMethod.Text) <> 0 Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "Virheitä!"
            writeLog(INfile, "Käyttäjätunnus ja/tai salasana virheellinen")
            Virhe = True
        End If
        '
        Return (Virhe)
        '
    End Function

    ''' <summary>
    ''' FreeFile picks an unused file number, and the block is appended under a read/write lock. An
    ''' IOException is swallowed so a log write does not abort a transfer, but other exceptions
    ''' still reach the caller.
    ''' </summary>
    Private Sub writeLog(ByVal f As String, ByVal msg As String)
        Dim fnro As Integer
        Try
            fnro = FreeFile()
            FileOpen(fnro, _LokiPath + _Lokitiedosto, OpenMode.Append, OpenAccess.Write, OpenShare.LockRead Or OpenShare.LockWrite)
            PrintLine(fnro, "************************* " + CStr(Now) + " *************************")
            PrintLine(fnro, "Virhe tiedostossa: " + f)
            PrintLine(fnro, "Virheilmoitus:")
            PrintLine(fnro, msg)
            PrintLine(fnro, " ")
            PrintLine(fnro, " ")
            FileClose(fnro)
        Catch ioException As System.IO.IOException
        End Try
    End Sub

    ''' <summary>
    ''' Runs a transfer when the current short time string equals any semicolon-separated entry of
    ''' _Ajastus, e.g. 08:00;14:30. Entries must match the current culture's short time format
    ''' exactly.
    ''' </summary>
    Private Sub TimerIN_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerIN.Tick
        Dim i As Integer
        Dim Kellot() As String
        Kellot = Split(_Ajastus, ";")
        For i = 0 To UBound(Kellot)
            If Kellot(i) = Now.ToShortTimeString Then
                siirräKaikki()
            End If
        Next

    End Sub

    Private Sub btnVirheloki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVirheloki.Click
        Dim UusiFORM As New frmLoki
        Dim s As String
        ' Opening the log resets the status label to green, whatever the last run reported.
        lblStatus.ForeColor = Color.Green
        lblStatus.Text = "Ei virheitä"
        Try
            Dim sr As IO.StreamReader = New IO.StreamReader(_LokiPath + _Lokitiedosto, System.Text.Encoding.Default)
            Do
                s = sr.ReadLine
                ' The last pass also appends NewLine for the Nothing read, so an empty log yields
                ' text of length 2, and the length > 2 check keeps btnTyhjennä disabled.
                UusiFORM.txtLoki.Text += s + ControlChars.NewLine
            Loop While Not s Is Nothing
            sr.Close()
            UusiFORM.txtLoki.Select(UusiFORM.txtLoki.Text.Length, 0)
            UusiFORM.btnTyhjennä.Enabled = False
            If UusiFORM.txtLoki.Text.Length > 2 Then
                UusiFORM.btnTyhjennä.Enabled = True
                UusiFORM.txtLoki.AppendText("******* LOPPU ******")
            End If
        Catch exception As System.Exception
            ' A missing or unreadable log is reported in a message box, and the dialog still opens
            ' empty.
            MessageBox.Show(exception.Message)
        End Try
        UusiFORM.ShowDialog()
    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' WindowShown makes the move to the tray run only once, until mnuSuurenna restores the window.
        If WindowShown And Me.WindowState = FormWindowState.Minimized Then
            WindowShown = False
            Me.ShowInTaskbar = False
            TrayIcon.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike btnSulje, this exits without confirmation, after hiding the tray icon and stopping
    ''' TimerIN.
    ''' </summary>
    Private Sub mnuSulje_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSulje.Click
        TrayIcon.Visible = False
        TimerIN.Stop()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Undoes frmMain_SizeChanged, and resetting WindowShown lets the next minimize send the form
    ''' to the tray again.
    ''' </summary>
    Private Sub mnuSuurenna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSuurenna.Click
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        WindowShown = True
        TrayIcon.Visible = False
    End Sub
End Class
