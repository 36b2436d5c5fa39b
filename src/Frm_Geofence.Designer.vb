<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Geofence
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
    Friend WithEvents BT_1 As System.Windows.Forms.Button
    Friend WithEvents BT_Annulla As System.Windows.Forms.Button
    Friend WithEvents BT_6 As System.Windows.Forms.Button
    Friend WithEvents BT_7 As System.Windows.Forms.Button
    Friend WithEvents BT_8 As System.Windows.Forms.Button
    Friend WithEvents BT_2 As System.Windows.Forms.Button
    Friend WithEvents BT_9 As System.Windows.Forms.Button
    Friend WithEvents TXT_Coordinata As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Cosa As System.Windows.Forms.Label
    Friend WithEvents BT_3 As System.Windows.Forms.Button
    Friend WithEvents BT_Punto As System.Windows.Forms.Button
    Friend WithEvents BT_Meno As System.Windows.Forms.Button
    Friend WithEvents BT_4 As System.Windows.Forms.Button
    Friend WithEvents BT_C As System.Windows.Forms.Button
    Friend WithEvents BT_Piu As System.Windows.Forms.Button
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents BT_5 As System.Windows.Forms.Button
    Friend WithEvents BT_0 As System.Windows.Forms.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BT_1 = New System.Windows.Forms.Button
        Me.BT_2 = New System.Windows.Forms.Button
        Me.BT_3 = New System.Windows.Forms.Button
        Me.BT_6 = New System.Windows.Forms.Button
        Me.BT_5 = New System.Windows.Forms.Button
        Me.BT_4 = New System.Windows.Forms.Button
        Me.BT_9 = New System.Windows.Forms.Button
        Me.BT_8 = New System.Windows.Forms.Button
        Me.BT_7 = New System.Windows.Forms.Button
        Me.BT_Piu = New System.Windows.Forms.Button
        Me.BT_0 = New System.Windows.Forms.Button
        Me.BT_Meno = New System.Windows.Forms.Button
        Me.BT_C = New System.Windows.Forms.Button
        Me.BT_Punto = New System.Windows.Forms.Button
        Me.TXT_Coordinata = New System.Windows.Forms.TextBox
        Me.BT_OK = New System.Windows.Forms.Button
        Me.BT_Annulla = New System.Windows.Forms.Button
        Me.LBL_Cosa = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BT_1
        '
        Me.BT_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_1.Location = New System.Drawing.Point(32, 8)
        Me.BT_1.Name = "BT_1"
        Me.BT_1.Size = New System.Drawing.Size(24, 24)
        Me.BT_1.TabIndex = 0
        Me.BT_1.Text = "1"
        '
        'BT_2
        '
        Me.BT_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_2.Location = New System.Drawing.Point(56, 8)
        Me.BT_2.Name = "BT_2"
        Me.BT_2.Size = New System.Drawing.Size(24, 24)
        Me.BT_2.TabIndex = 2
        Me.BT_2.Text = "2"
        '
        'BT_3
        '
        Me.BT_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_3.Location = New System.Drawing.Point(80, 8)
        Me.BT_3.Name = "BT_3"
        Me.BT_3.Size = New System.Drawing.Size(24, 24)
        Me.BT_3.TabIndex = 2
        Me.BT_3.Text = "3"
        '
        'BT_6
        '
        Me.BT_6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_6.Location = New System.Drawing.Point(32, 32)
        Me.BT_6.Name = "BT_6"
        Me.BT_6.Size = New System.Drawing.Size(24, 24)
        Me.BT_6.TabIndex = 5
        Me.BT_6.Text = "6"
        '
        'BT_5
        '
        Me.BT_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_5.Location = New System.Drawing.Point(8, 32)
        Me.BT_5.Name = "BT_5"
        Me.BT_5.Size = New System.Drawing.Size(24, 24)
        Me.BT_5.TabIndex = 4
        Me.BT_5.Text = "5"
        '
        'BT_4
        '
        Me.BT_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_4.Location = New System.Drawing.Point(104, 8)
        Me.BT_4.Name = "BT_4"
        Me.BT_4.Size = New System.Drawing.Size(24, 24)
        Me.BT_4.TabIndex = 3
        Me.BT_4.Text = "4"
        '
        'BT_9
        '
        Me.BT_9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_9.Location = New System.Drawing.Point(104, 32)
        Me.BT_9.Name = "BT_9"
        Me.BT_9.Size = New System.Drawing.Size(24, 24)
        Me.BT_9.TabIndex = 8
        Me.BT_9.Text = "9"
        '
        'BT_8
        '
        Me.BT_8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_8.Location = New System.Drawing.Point(80, 32)
        Me.BT_8.Name = "BT_8"
        Me.BT_8.Size = New System.Drawing.Size(24, 24)
        Me.BT_8.TabIndex = 7
        Me.BT_8.Text = "8"
        '
        'BT_7
        '
        Me.BT_7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_7.Location = New System.Drawing.Point(56, 32)
        Me.BT_7.Name = "BT_7"
        Me.BT_7.Size = New System.Drawing.Size(24, 24)
        Me.BT_7.TabIndex = 6
        Me.BT_7.Text = "7"
        '
        'BT_Piu
        '
        Me.BT_Piu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Piu.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_Piu.Location = New System.Drawing.Point(32, 64)
        Me.BT_Piu.Name = "BT_Piu"
        Me.BT_Piu.Size = New System.Drawing.Size(24, 24)
        Me.BT_Piu.TabIndex = 11
        Me.BT_Piu.Text = "+"
        '
        'BT_0
        '
        Me.BT_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_0.Location = New System.Drawing.Point(8, 8)
        Me.BT_0.Name = "BT_0"
        Me.BT_0.Size = New System.Drawing.Size(24, 24)
        Me.BT_0.TabIndex = 10
        Me.BT_0.Text = "0"
        '
        'BT_Meno
        '
        Me.BT_Meno.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Meno.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_Meno.Location = New System.Drawing.Point(8, 64)
        Me.BT_Meno.Name = "BT_Meno"
        Me.BT_Meno.Size = New System.Drawing.Size(24, 24)
        Me.BT_Meno.TabIndex = 9
        Me.BT_Meno.Text = "-"
        '
        'BT_C
        '
        Me.BT_C.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_C.Location = New System.Drawing.Point(104, 64)
        Me.BT_C.Name = "BT_C"
        Me.BT_C.Size = New System.Drawing.Size(24, 24)
        Me.BT_C.TabIndex = 14
        Me.BT_C.Text = "C"
        '
        'BT_Punto
        '
        Me.BT_Punto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Punto.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BT_Punto.Location = New System.Drawing.Point(56, 64)
        Me.BT_Punto.Name = "BT_Punto"
        Me.BT_Punto.Size = New System.Drawing.Size(24, 24)
        Me.BT_Punto.TabIndex = 13
        Me.BT_Punto.Text = "."
        Me.BT_Punto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TXT_Coordinata
        '
        Me.TXT_Coordinata.BackColor = System.Drawing.Color.White
        Me.TXT_Coordinata.ForeColor = System.Drawing.Color.Black
        Me.TXT_Coordinata.Location = New System.Drawing.Point(216, 8)
        Me.TXT_Coordinata.Name = "TXT_Coordinata"
        Me.TXT_Coordinata.ReadOnly = True
        Me.TXT_Coordinata.Size = New System.Drawing.Size(72, 20)
        Me.TXT_Coordinata.TabIndex = 15
        Me.TXT_Coordinata.Text = ""
        '
        'BT_OK
        '
        Me.BT_OK.Enabled = False
        Me.BT_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_OK.Location = New System.Drawing.Point(216, 40)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(72, 24)
        Me.BT_OK.TabIndex = 16
        Me.BT_OK.Text = "OK"
        '
        'BT_Annulla
        '
        Me.BT_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Annulla.Location = New System.Drawing.Point(216, 64)
        Me.BT_Annulla.Name = "BT_Annulla"
        Me.BT_Annulla.Size = New System.Drawing.Size(72, 24)
        Me.BT_Annulla.TabIndex = 17
        Me.BT_Annulla.Text = "Annulla"
        '
        'LBL_Cosa
        '
        Me.LBL_Cosa.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LBL_Cosa.Location = New System.Drawing.Point(136, 8)
        Me.LBL_Cosa.Name = "LBL_Cosa"
        Me.LBL_Cosa.Size = New System.Drawing.Size(80, 20)
        Me.LBL_Cosa.TabIndex = 18
        Me.LBL_Cosa.Text = "Latitudine 1:"
        Me.LBL_Cosa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_Geofence
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(298, 96)
        Me.Controls.Add(Me.LBL_Cosa)
        Me.Controls.Add(Me.BT_Annulla)
        Me.Controls.Add(Me.BT_OK)
        Me.Controls.Add(Me.TXT_Coordinata)
        Me.Controls.Add(Me.BT_C)
        Me.Controls.Add(Me.BT_Punto)
        Me.Controls.Add(Me.BT_Piu)
        Me.Controls.Add(Me.BT_0)
        Me.Controls.Add(Me.BT_Meno)
        Me.Controls.Add(Me.BT_9)
        Me.Controls.Add(Me.BT_8)
        Me.Controls.Add(Me.BT_7)
        Me.Controls.Add(Me.BT_6)
        Me.Controls.Add(Me.BT_5)
        Me.Controls.Add(Me.BT_4)
        Me.Controls.Add(Me.BT_3)
        Me.Controls.Add(Me.BT_2)
        Me.Controls.Add(Me.BT_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Frm_Geofence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cordinata Geofence"
        Me.ResumeLayout(False)

    End Sub

End Class
