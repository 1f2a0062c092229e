Imports System.Windows.Forms

Namespace Forms
    Partial Class InstallLicenseForm
        Inherits Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private TextBox1 As TextBox
        Private TextBox2 As TextBox
        Private TextBox3 As TextBox
        Private Label1 As Label
        Private Label2 As Label
        Private Label3 As Label
        Private Panel1 As Panel
        Private Button1 As Button
        Private Button2 As Button
        Private Label4 As Label
        Private Panel2 As Panel
        Private Button3 As Button
        Private TextBox4 As TextBox
        Private FolderBrowserDialog1 As FolderBrowserDialog
    End Class
End Namespace
