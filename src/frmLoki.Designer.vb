Partial Class frmLoki
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtLoki As System.Windows.Forms.TextBox
    Friend WithEvents btnTyhjennä As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtLoki = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnTyhjennä = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtLoki)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 481)
        Me.Panel1.TabIndex = 0
        '
        'txtLoki
        '
        Me.txtLoki.BackColor = System.Drawing.Color.Lavender
        Me.txtLoki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoki.Location = New System.Drawing.Point(4, 5)
        Me.txtLoki.MaxLength = 65536
        Me.txtLoki.Multiline = True
        Me.txtLoki.Name = "txtLoki"
        Me.txtLoki.ReadOnly = True
        Me.txtLoki.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLoki.Size = New System.Drawing.Size(543, 470)
        Me.txtLoki.TabIndex = 0
        Me.txtLoki.TabStop = False
        Me.txtLoki.Text = ""
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(494, 494)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 26)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnTyhjennä
        '
        Me.btnTyhjennä.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTyhjennä.Location = New System.Drawing.Point(9, 493)
        Me.btnTyhjennä.Name = "btnTyhjennä"
        Me.btnTyhjennä.Size = New System.Drawing.Size(96, 26)
        Me.btnTyhjennä.TabIndex = 2
        Me.btnTyhjennä.Text = "Tyhjennä loki"
        '
        'frmLoki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(566, 526)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTyhjennä)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLoki"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Virheet"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
