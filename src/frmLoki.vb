Public Class frmLoki

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Close ends ShowDialog first: disposing alone leaves the main window disabled under Mono.
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub btnTyhjennä_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyhjennä.Click
        Dim vastaus As DialogResult
        vastaus = MessageBox.Show("Haluatko varmasti tyhjentää Virhe-tiedoston: " & _LokiPath & _Lokitiedosto & vbCrLf & _
                      "Tiedosto tallennetaan nimelle: " & _LokiPath & "EdiSend_virheet_" & Format(Now, "yyyyMMdd") & ".log", _
                      "Vahvista tyhjennys", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If vastaus = DialogResult.Yes Then
            Try
                ' Appended to the dated file before deleting, so the contents survive there, with those
                ' of an earlier emptying on the same day.
                My.Computer.FileSystem.WriteAllBytes(_LokiPath & "EdiSend_virheet_" & Format(Now, "yyyyMMdd") & ".log", My.Computer.FileSystem.ReadAllBytes(_LokiPath & _Lokitiedosto), True)
                Kill(_LokiPath & _Lokitiedosto)
                Dim tiedostoNumero As Integer
                tiedostoNumero = FreeFile()
                ' Opening in Append mode recreates the deleted log as an empty file.
                FileOpen(tiedostoNumero, _LokiPath & _Lokitiedosto, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
                FileClose(tiedostoNumero)
                txtLoki.Text = ""
            Catch ex As System.IO.IOException
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

End Class
