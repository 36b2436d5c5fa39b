' Stand-in for the Internet Explorer WebBrowser ActiveX control (AxSHDocVw.AxWebBrowser). A
' browser is a renderer and is not rebuilt here: the control only shows, in its area, the address
' it was asked to load and any data posted to it.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Navigate(ByVal URL As String)
            Text = URL
            Invalidate()
        End Sub

        Public Sub Navigate2(ByVal URL As Object, ByVal Flags As Object, ByVal TargetFrameName As Object, ByVal PostData As Object, ByVal Headers As Object)
            Text = CStr(URL)
            If TypeOf PostData Is Byte() Then Text &= vbCrLf & "POST: " & System.Text.Encoding.ASCII.GetString(CType(PostData, Byte()))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.White)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Color.Black, TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace
