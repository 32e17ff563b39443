<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsetukset
#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAjastus = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseLoki = New System.Windows.Forms.Button()
        Me.btnBrowseError = New System.Windows.Forms.Button()
        Me.btnBrowseOK = New System.Windows.Forms.Button()
        Me.btnBrowseIN = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLoki = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEpäonnistuneet = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHyväksytyt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTiedostot = New System.Windows.Forms.TextBox()
        Me.btnKumoa = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSalasana = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtKTunnus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnKumoa)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(5, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(421, 433)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtAjastus)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(5, 330)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(410, 64)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ajastus"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Lavender
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(5, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Lähetysajat puolipisteellä eroteltuna"
        '
        'txtAjastus
        '
        Me.txtAjastus.Location = New System.Drawing.Point(3, 32)
        Me.txtAjastus.Name = "txtAjastus"
        Me.txtAjastus.Size = New System.Drawing.Size(403, 20)
        Me.txtAjastus.TabIndex = 6
        Me.txtAjastus.TabStop = False
        Me.txtAjastus.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox2.Controls.Add(Me.btnBrowseLoki)
        Me.GroupBox2.Controls.Add(Me.btnBrowseError)
        Me.GroupBox2.Controls.Add(Me.btnBrowseOK)
        Me.GroupBox2.Controls.Add(Me.btnBrowseIN)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtFilter)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLoki)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtEpäonnistuneet)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtHyväksytyt)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtTiedostot)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(5, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 222)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tiedosto asetukset"
        '
        'btnBrowseLoki
        '
        Me.btnBrowseLoki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseLoki.Location = New System.Drawing.Point(384, 155)
        Me.btnBrowseLoki.Name = "btnBrowseLoki"
        Me.btnBrowseLoki.Size = New System.Drawing.Size(22, 20)
        Me.btnBrowseLoki.TabIndex = 19
        Me.btnBrowseLoki.Text = "..."
        '
        'btnBrowseError
        '
        Me.btnBrowseError.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseError.Location = New System.Drawing.Point(384, 114)
        Me.btnBrowseError.Name = "btnBrowseError"
        Me.btnBrowseError.Size = New System.Drawing.Size(22, 20)
        Me.btnBrowseError.TabIndex = 18
        Me.btnBrowseError.Text = "..."
        '
        'btnBrowseOK
        '
        Me.btnBrowseOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseOK.Location = New System.Drawing.Point(384, 73)
        Me.btnBrowseOK.Name = "btnBrowseOK"
        Me.btnBrowseOK.Size = New System.Drawing.Size(22, 20)
        Me.btnBrowseOK.TabIndex = 17
        Me.btnBrowseOK.Text = "..."
        '
        'btnBrowseIN
        '
        Me.btnBrowseIN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseIN.Location = New System.Drawing.Point(384, 32)
        Me.btnBrowseIN.Name = "btnBrowseIN"
        Me.btnBrowseIN.Size = New System.Drawing.Size(22, 20)
        Me.btnBrowseIN.TabIndex = 16
        Me.btnBrowseIN.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(5, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Tiedostosuodatin"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(4, 195)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(142, 20)
        Me.txtFilter.TabIndex = 14
        Me.txtFilter.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(5, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Lokitiedosto"
        '
        'txtLoki
        '
        Me.txtLoki.Location = New System.Drawing.Point(3, 155)
        Me.txtLoki.Name = "txtLoki"
        Me.txtLoki.Size = New System.Drawing.Size(380, 20)
        Me.txtLoki.TabIndex = 12
        Me.txtLoki.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(5, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Epäonnistuneet lähetykset"
        '
        'txtEpäonnistuneet
        '
        Me.txtEpäonnistuneet.Location = New System.Drawing.Point(3, 114)
        Me.txtEpäonnistuneet.Name = "txtEpäonnistuneet"
        Me.txtEpäonnistuneet.Size = New System.Drawing.Size(380, 20)
        Me.txtEpäonnistuneet.TabIndex = 10
        Me.txtEpäonnistuneet.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(5, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Hyväksytyt lähetykset"
        '
        'txtHyväksytyt
        '
        Me.txtHyväksytyt.Location = New System.Drawing.Point(3, 73)
        Me.txtHyväksytyt.Name = "txtHyväksytyt"
        Me.txtHyväksytyt.Size = New System.Drawing.Size(380, 20)
        Me.txtHyväksytyt.TabIndex = 8
        Me.txtHyväksytyt.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(5, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Lähetettävät tiedostot"
        '
        'txtTiedostot
        '
        Me.txtTiedostot.Location = New System.Drawing.Point(3, 32)
        Me.txtTiedostot.Name = "txtTiedostot"
        Me.txtTiedostot.Size = New System.Drawing.Size(380, 20)
        Me.txtTiedostot.TabIndex = 6
        Me.txtTiedostot.Text = ""
        '
        'btnKumoa
        '
        Me.btnKumoa.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKumoa.Location = New System.Drawing.Point(346, 400)
        Me.btnKumoa.Name = "btnKumoa"
        Me.btnKumoa.Size = New System.Drawing.Size(67, 26)
        Me.btnKumoa.TabIndex = 8
        Me.btnKumoa.Text = "Peruuta"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(275, 400)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 26)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSalasana)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtKTunnus)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtURL)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 101)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "OBDEZA-EdiSend asetukset"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(131, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "EasyEdi salasana"
        '
        'txtSalasana
        '
        Me.txtSalasana.Location = New System.Drawing.Point(129, 74)
        Me.txtSalasana.Name = "txtSalasana"
        Me.txtSalasana.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSalasana.Size = New System.Drawing.Size(118, 20)
        Me.txtSalasana.TabIndex = 10
        Me.txtSalasana.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(5, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "EasyEdi käyttäjätunnus"
        '
        'txtKTunnus
        '
        Me.txtKTunnus.Location = New System.Drawing.Point(3, 73)
        Me.txtKTunnus.Name = "txtKTunnus"
        Me.txtKTunnus.Size = New System.Drawing.Size(118, 20)
        Me.txtKTunnus.TabIndex = 8
        Me.txtKTunnus.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(5, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "EasyEdi URL"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(3, 32)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.ReadOnly = True
        Me.txtURL.Size = New System.Drawing.Size(403, 20)
        Me.txtURL.TabIndex = 6
        Me.txtURL.TabStop = False
        Me.txtURL.Text = ""
        '
        'frmAsetukset
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(436, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAsetukset"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Asetukset"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtSalasana As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtKTunnus As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtURL As System.Windows.Forms.TextBox
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnKumoa As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents txtEpäonnistuneet As System.Windows.Forms.TextBox
    Friend WithEvents txtHyväksytyt As System.Windows.Forms.TextBox
    Friend WithEvents txtTiedostot As System.Windows.Forms.TextBox
    Friend WithEvents txtLoki As System.Windows.Forms.TextBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents txtAjastus As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseIN As System.Windows.Forms.Button
    Friend WithEvents btnBrowseOK As System.Windows.Forms.Button
    Friend WithEvents btnBrowseError As System.Windows.Forms.Button
    Friend WithEvents btnBrowseLoki As System.Windows.Forms.Button
#End Region
End Class
