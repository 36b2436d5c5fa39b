Option Strict Off
Option Explicit On

Partial Public Class Frm_Accesso
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Friend WithEvents LBL_Nome As System.Windows.Forms.Label
    Friend WithEvents LBL_Versione As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BT_OK As System.Windows.Forms.Button
    Friend WithEvents BT_Esci As System.Windows.Forms.Button
    Friend WithEvents TXT_Password As System.Windows.Forms.TextBox
    Friend WithEvents TXT_User As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Frm_Accesso))
        Me.LBL_Nome = New System.Windows.Forms.Label()
        Me.LBL_Versione = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXT_Password = New System.Windows.Forms.TextBox()
        Me.BT_OK = New System.Windows.Forms.Button()
        Me.BT_Esci = New System.Windows.Forms.Button()
        Me.TXT_User = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LBL_Nome
        '
        Me.LBL_Nome.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Nome.Font = New System.Drawing.Font("Times New Roman", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Nome.Location = New System.Drawing.Point(8, 16)
        Me.LBL_Nome.Name = "LBL_Nome"
        Me.LBL_Nome.Size = New System.Drawing.Size(200, 32)
        Me.LBL_Nome.TabIndex = 0
        Me.LBL_Nome.Text = "Nome_Applicazione"
        '
        'LBL_Versione
        '
        Me.LBL_Versione.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Versione.Location = New System.Drawing.Point(24, 48)
        Me.LBL_Versione.Name = "LBL_Versione"
        Me.LBL_Versione.Size = New System.Drawing.Size(104, 16)
        Me.LBL_Versione.TabIndex = 1
        Me.LBL_Versione.Text = "Versione software"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "User:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXT_Password
        '
        Me.TXT_Password.Location = New System.Drawing.Point(80, 112)
        Me.TXT_Password.MaxLength = 26
        Me.TXT_Password.Name = "TXT_Password"
        Me.TXT_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.TXT_Password.Size = New System.Drawing.Size(104, 20)
        Me.TXT_Password.TabIndex = 2
        Me.TXT_Password.Text = ""
        '
        'BT_OK
        '
        Me.BT_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_OK.Location = New System.Drawing.Point(136, 144)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(72, 24)
        Me.BT_OK.TabIndex = 6
        Me.BT_OK.Text = "OK"
        '
        'BT_Esci
        '
        Me.BT_Esci.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BT_Esci.Location = New System.Drawing.Point(64, 144)
        Me.BT_Esci.Name = "BT_Esci"
        Me.BT_Esci.Size = New System.Drawing.Size(72, 24)
        Me.BT_Esci.TabIndex = 7
        Me.BT_Esci.Text = "Esci"
        '
        'TXT_User
        '
        Me.TXT_User.Location = New System.Drawing.Point(80, 88)
        Me.TXT_User.MaxLength = 26
        Me.TXT_User.Name = "TXT_User"
        Me.TXT_User.Size = New System.Drawing.Size(104, 20)
        Me.TXT_User.TabIndex = 1
        Me.TXT_User.Text = ""
        '
        'Frm_Accesso
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(214, 172)
        Me.Controls.Add(Me.TXT_User)
        Me.Controls.Add(Me.BT_Esci)
        Me.Controls.Add(Me.BT_OK)
        Me.Controls.Add(Me.TXT_Password)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBL_Versione)
        Me.Controls.Add(Me.LBL_Nome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_Accesso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accesso..."
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
