''' <summary>
''' Loads the settings in Asetukset.xml, stored beside the executable, into this module's public
''' fields, reversing the password scramble and making every directory path end in a backslash. The
''' fields stay Nothing until _haeAsetukset has run. scramble and descramble apply the same byte
''' XOR, so each undoes the other.
''' </summary>
Module _Public
    Public Const _Lokitiedosto As String = "EdiSend_virheet.log"
    Public _URL As String
    Public _KTunnus As String
    Public _Salasana As String
    Public _INPath As String
    Public _OKPath As String
    Public _ErrorPath As String
    Public _LokiPath As String
    Public _Filter As String
    Public _Ajastus As String

    Public Asetusfile As String = Application.StartupPath & "\Asetukset.xml"

    Public Sub _haeAsetukset()
        Dim _DataSet As New DataSet
        Try
            _DataSet.ReadXml(Asetusfile)
            ' Only the first row of the first table is read. A missing column, or a file with no
            ' rows, throws and jumps to the Catch, so any field after the failing one is left
            ' unassigned.
            _URL = _DataSet.Tables(0).Rows(0).Item("URL")
            _KTunnus = _DataSet.Tables(0).Rows(0).Item("KTunnus")
            _Salasana = _DataSet.Tables(0).Rows(0).Item("Salasana")
            _Salasana = descramble(_Salasana)
            _INPath = _DataSet.Tables(0).Rows(0).Item("INPath")
            _OKPath = _DataSet.Tables(0).Rows(0).Item("OKPath")
            _ErrorPath = _DataSet.Tables(0).Rows(0).Item("ErrorPath")
            _LokiPath = _DataSet.Tables(0).Rows(0).Item("LokiPath")
            _Filter = _DataSet.Tables(0).Rows(0).Item("Filter")
            _Ajastus = _DataSet.Tables(0).Rows(0).Item("Ajastus")

            ' The trailing backslash lets file names be appended directly, so "C:\in" becomes
            ' "C:\in\". An empty path becomes "\".
            If Right(_INPath, 1) <> "\" Then
                _INPath = _INPath & "\"
            End If
            If Right(_OKPath, 1) <> "\" Then
                _OKPath = _OKPath & "\"
            End If
            If Right(_ErrorPath, 1) <> "\" Then
                _ErrorPath = _ErrorPath & "\"
            End If
            If Right(_LokiPath, 1) <> "\" Then
                _LokiPath = _LokiPath & "\"
            End If
        Catch ex As Exception
            ' The error is only shown to the user, so loading carries on with whatever fields were
            ' set before the failure.
            MessageBox.Show(ex.Message)
        End Try
        _DataSet.Dispose()
    End Sub

    Public Function scramble(ByVal d As Byte()) As String
        Dim i As Integer
        For i = d.GetLowerBound(0) To d.GetUpperBound(0)
            ' The caller's array is changed in place, because an array passed ByVal still refers
            ' to the same elements.
            d(i) = CType(d(i) Xor Asc("/"), Byte)
        Next i
        Return System.Text.Encoding.Default.GetString(d)
    End Function
    Public Function descramble(ByVal s As String) As String
        Dim ba As Byte() = System.Text.Encoding.Default.GetBytes(s)
        Dim i As Integer
        For i = ba.GetLowerBound(0) To ba.GetUpperBound(0)
            ba(i) = CType(ba(i) Xor Asc("/"), Byte)
        Next i
        Return System.Text.Encoding.Default.GetString(ba)
    End Function

End Module
