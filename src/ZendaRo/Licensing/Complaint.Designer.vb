Imports System.Windows.Forms

Namespace ZendaRo.Licensing
    Partial Class Complaint
        Inherits Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private Panel1 As Panel
        Private Label1 As Label
        Private Button1 As Button
        Private Button2 As Button
        Private Button3 As Button
        Private Panel2 As Panel
        Private Panel3 As Panel
        Private Panel4 As Panel
        Private Button4 As Button
        Private OpenFileDialog1 As OpenFileDialog
        Private Panel5 As Panel
        Private Panel6 As Panel
        Private Panel7 As Panel
        Private Panel8 As Panel
        Private Panel9 As Panel
        Private PictureBox1 As PictureBox
        Private TextBox1 As TextBox
    End Class
End Namespace
