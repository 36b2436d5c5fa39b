Imports System.IO.Ports
Imports System.Data.OleDb


Partial Public Class Frm_Menu
    Inherits System.Windows.Forms.Form

End Class
