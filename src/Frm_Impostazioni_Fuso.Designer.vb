<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Impostazioni_Fuso
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Impostazioni_Fuso))
        Me.BT_OK = New System.Windows.Forms.Button
        Me.BT_Annulla = New System.Windows.Forms.Button
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.Cmb_Fuso = New System.Windows.Forms.ComboBox
        Me.Chk_Solare = New System.Windows.Forms.CheckBox
        Me.Chk_Utilizza = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'BT_OK
        '
        Me.BT_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_OK.Location = New System.Drawing.Point(216, 224)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(72, 24)
        Me.BT_OK.TabIndex = 1
        Me.BT_OK.Text = "OK"
        '
        'BT_Annulla
        '
        Me.BT_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Annulla.Location = New System.Drawing.Point(296, 224)
        Me.BT_Annulla.Name = "BT_Annulla"
        Me.BT_Annulla.Size = New System.Drawing.Size(72, 24)
        Me.BT_Annulla.TabIndex = 2
        Me.BT_Annulla.Text = "Annulla"
        '
        'PictureBox
        '
        Me.PictureBox.Image = CType(resources.GetObject("PictureBox.Image"), System.Drawing.Image)
        Me.PictureBox.Location = New System.Drawing.Point(8, 32)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(360, 184)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox.TabIndex = 3
        Me.PictureBox.TabStop = False
        '
        'Cmb_Fuso
        '
        Me.Cmb_Fuso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Fuso.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cmb_Fuso.Location = New System.Drawing.Point(8, 8)
        Me.Cmb_Fuso.Name = "Cmb_Fuso"
        Me.Cmb_Fuso.Size = New System.Drawing.Size(360, 21)
        Me.Cmb_Fuso.TabIndex = 4
        '
        'Chk_Solare
        '
        Me.Chk_Solare.BackColor = System.Drawing.Color.Transparent
        Me.Chk_Solare.Location = New System.Drawing.Point(120, 228)
        Me.Chk_Solare.Name = "Chk_Solare"
        Me.Chk_Solare.Size = New System.Drawing.Size(80, 16)
        Me.Chk_Solare.TabIndex = 5
        Me.Chk_Solare.Text = "Ora Solare"
        '
        'Chk_Utilizza
        '
        Me.Chk_Utilizza.BackColor = System.Drawing.Color.Transparent
        Me.Chk_Utilizza.Location = New System.Drawing.Point(8, 228)
        Me.Chk_Utilizza.Name = "Chk_Utilizza"
        Me.Chk_Utilizza.Size = New System.Drawing.Size(112, 16)
        Me.Chk_Utilizza.TabIndex = 6
        Me.Chk_Utilizza.Text = "Usa Fuso Orario"
        '
        'Frm_Impostazioni_Fuso
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(376, 254)
        Me.Controls.Add(Me.Chk_Utilizza)
        Me.Controls.Add(Me.Chk_Solare)
        Me.Controls.Add(Me.Cmb_Fuso)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.BT_Annulla)
        Me.Controls.Add(Me.BT_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_Impostazioni_Fuso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imposta Fuso Orario"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents BT_Annulla As System.Windows.Forms.Button
    Friend WithEvents Cmb_Fuso As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_Solare As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Utilizza As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
End Class
