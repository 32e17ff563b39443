Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAsetukset As System.Windows.Forms.Button
    Friend WithEvents btnSiirrä As System.Windows.Forms.Button
    Friend WithEvents btnSulje As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TimerIN As System.Windows.Forms.Timer
    Friend WithEvents btnVirheloki As System.Windows.Forms.Button
    Friend WithEvents IconMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSuurenna As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSulje As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnVirheloki = New System.Windows.Forms.Button()
        Me.btnSulje = New System.Windows.Forms.Button()
        Me.btnSiirrä = New System.Windows.Forms.Button()
        Me.btnAsetukset = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.TimerIN = New System.Windows.Forms.Timer(Me.components)
        Me.IconMenu = New System.Windows.Forms.ContextMenu()
        Me.mnuSuurenna = New System.Windows.Forms.MenuItem()
        Me.mnuSulje = New System.Windows.Forms.MenuItem()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(28, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 62)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnVirheloki)
        Me.Panel1.Controls.Add(Me.btnSulje)
        Me.Panel1.Controls.Add(Me.btnSiirrä)
        Me.Panel1.Controls.Add(Me.btnAsetukset)
        Me.Panel1.Location = New System.Drawing.Point(3, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(130, 203)
        Me.Panel1.TabIndex = 1
        '
        'btnVirheloki
        '
        Me.btnVirheloki.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVirheloki.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVirheloki.Location = New System.Drawing.Point(7, 91)
        Me.btnVirheloki.Name = "btnVirheloki"
        Me.btnVirheloki.Size = New System.Drawing.Size(112, 39)
        Me.btnVirheloki.TabIndex = 2
        Me.btnVirheloki.Text = "Virheet"
        '
        'btnSulje
        '
        Me.btnSulje.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSulje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSulje.Location = New System.Drawing.Point(7, 152)
        Me.btnSulje.Name = "btnSulje"
        Me.btnSulje.Size = New System.Drawing.Size(112, 39)
        Me.btnSulje.TabIndex = 3
        Me.btnSulje.Text = "Sulje ohjelma"
        '
        'btnSiirrä
        '
        Me.btnSiirrä.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSiirrä.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSiirrä.Location = New System.Drawing.Point(7, 4)
        Me.btnSiirrä.Name = "btnSiirrä"
        Me.btnSiirrä.Size = New System.Drawing.Size(112, 39)
        Me.btnSiirrä.TabIndex = 0
        Me.btnSiirrä.Text = "Siirrä tiedostot"
        '
        'btnAsetukset
        '
        Me.btnAsetukset.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAsetukset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAsetukset.Location = New System.Drawing.Point(7, 48)
        Me.btnAsetukset.Name = "btnAsetukset"
        Me.btnAsetukset.Size = New System.Drawing.Size(112, 39)
        Me.btnAsetukset.TabIndex = 1
        Me.btnAsetukset.Text = "Asetukset"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Lavender
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Green
        Me.lblStatus.Location = New System.Drawing.Point(49, 274)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(84, 18)
        Me.lblStatus.TabIndex = 5
        Me.lblStatus.Text = "Ei virheitä"
        '
        'IconMenu
        '
        Me.IconMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSuurenna, Me.mnuSulje})
        '
        'mnuSuurenna
        '
        Me.mnuSuurenna.Index = 0
        Me.mnuSuurenna.Text = "Suurenna"
        '
        'mnuSulje
        '
        Me.mnuSulje.Index = 1
        Me.mnuSulje.Text = "Sulje ohjelma"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 11)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(141, 295)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblStatus)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "EdiSend"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
