Partial Class Frm_About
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

    Friend WithEvents Bt_Esci As System.Windows.Forms.Button
    Friend WithEvents Labelbl_Versione As System.Windows.Forms.Label
    Friend WithEvents Lbl_versione As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nome As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Produttore As System.Windows.Forms.Label
    Friend WithEvents Lbl_Lingua As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LBL_Assistenza As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_About))
        Me.Bt_Esci = New System.Windows.Forms.Button()
        Me.Labelbl_Versione = New System.Windows.Forms.Label()
        Me.Lbl_versione = New System.Windows.Forms.Label()
        Me.Lbl_Nome = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_Produttore = New System.Windows.Forms.Label()
        Me.Lbl_Lingua = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LBL_Assistenza = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Bt_Esci
        '
        Me.Bt_Esci.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Bt_Esci.Location = New System.Drawing.Point(112, 224)
        Me.Bt_Esci.Name = "Bt_Esci"
        Me.Bt_Esci.Size = New System.Drawing.Size(72, 24)
        Me.Bt_Esci.TabIndex = 1
        Me.Bt_Esci.Text = "&Esci"
        '
        'Labelbl_Versione
        '
        Me.Labelbl_Versione.BackColor = System.Drawing.Color.Transparent
        Me.Labelbl_Versione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelbl_Versione.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Labelbl_Versione.Location = New System.Drawing.Point(160, 64)
        Me.Labelbl_Versione.Name = "Labelbl_Versione"
        Me.Labelbl_Versione.Size = New System.Drawing.Size(56, 16)
        Me.Labelbl_Versione.TabIndex = 5
        Me.Labelbl_Versione.Text = "Versione:"
        '
        'Lbl_versione
        '
        Me.Lbl_versione.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_versione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_versione.ForeColor = System.Drawing.Color.White
        Me.Lbl_versione.Location = New System.Drawing.Point(216, 64)
        Me.Lbl_versione.Name = "Lbl_versione"
        Me.Lbl_versione.Size = New System.Drawing.Size(72, 16)
        Me.Lbl_versione.TabIndex = 6
        Me.Lbl_versione.Text = "1.0.0"
        Me.Lbl_versione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Nome
        '
        Me.Lbl_Nome.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Nome.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nome.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Lbl_Nome.Location = New System.Drawing.Point(40, 16)
        Me.Lbl_Nome.Name = "Lbl_Nome"
        Me.Lbl_Nome.Size = New System.Drawing.Size(248, 24)
        Me.Lbl_Nome.TabIndex = 8
        Me.Lbl_Nome.Text = "Nome APP."
        Me.Lbl_Nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(8, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Produttore:"
        '
        'Lbl_Produttore
        '
        Me.Lbl_Produttore.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Produttore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Produttore.ForeColor = System.Drawing.Color.White
        Me.Lbl_Produttore.Location = New System.Drawing.Point(72, 152)
        Me.Lbl_Produttore.Name = "Lbl_Produttore"
        Me.Lbl_Produttore.Size = New System.Drawing.Size(208, 16)
        Me.Lbl_Produttore.TabIndex = 10
        Me.Lbl_Produttore.Text = "1.0.0"
        Me.Lbl_Produttore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Lingua
        '
        Me.Lbl_Lingua.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Lingua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lingua.ForeColor = System.Drawing.Color.White
        Me.Lbl_Lingua.Location = New System.Drawing.Point(56, 120)
        Me.Lbl_Lingua.Name = "Lbl_Lingua"
        Me.Lbl_Lingua.Size = New System.Drawing.Size(96, 16)
        Me.Lbl_Lingua.TabIndex = 12
        Me.Lbl_Lingua.Text = "1.0.0"
        Me.Lbl_Lingua.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Lingua:"
        '
        'LBL_Assistenza
        '
        Me.LBL_Assistenza.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Assistenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Assistenza.ForeColor = System.Drawing.Color.White
        Me.LBL_Assistenza.Location = New System.Drawing.Point(80, 136)
        Me.LBL_Assistenza.Name = "LBL_Assistenza"
        Me.LBL_Assistenza.Size = New System.Drawing.Size(200, 16)
        Me.LBL_Assistenza.TabIndex = 15
        Me.LBL_Assistenza.Text = "1.0.0"
        Me.LBL_Assistenza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(8, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Assistenza:"
        '
        'Frm_About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(298, 256)
        Me.Controls.Add(Me.LBL_Assistenza)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Lbl_Lingua)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lbl_Produttore)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lbl_versione)
        Me.Controls.Add(Me.Lbl_Nome)
        Me.Controls.Add(Me.Labelbl_Versione)
        Me.Controls.Add(Me.Bt_Esci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About...."
        Me.ResumeLayout(False)

    End Sub

End Class
