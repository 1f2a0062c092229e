' Dialog that fills its client area with a vertical gradient and writes three text box values as a
' key file into a folder chosen by the user. The folder comes from TextBox4, which the browse
' button seeds and updates, and a successful write closes the dialog with OK.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Forms
    Public Class InstallLicenseForm

        ''' <summary>
        ''' Shared colors, so every instance of this form paints the same gradient, white at the top
        ''' fading to gainsboro at the bottom.
        ''' </summary>
        Private Shared gradientBegin As Color = Color.White
        Private Shared gradientEnd As Color = Color.Gainsboro

        Private process1 As System.Diagnostics.Process
        Private stringValue1 As String
        Private stringValue2 As String
        Private stringValue3 As String

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Left empty so the default background fill is skipped; OnPaint covers the whole client
        ''' area with the gradient instead.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using brush As New Drawing2D.LinearGradientBrush(ClientRectangle, gradientBegin, gradientEnd, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
            ' The base call comes after the fill so Paint event handlers draw on top of the
            ' gradient.
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>
        ''' Writes the key file: hardware ID, name and e-mail, one a line.
        ''' </summary>
        Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The file is named after the product; a product named App and a folder Keys give
            ' Keys\App.key, and an existing file is overwritten.
            Dim path As String = IO.Path.Combine(TextBox4.Text, Application.ProductName & ".key")
            IO.File.WriteAllLines(path, New String() {TextBox1.Text, TextBox2.Text, TextBox3.Text})
            ' Setting DialogResult on a modal form closes it and returns OK to the caller; a
            ' failed write throws before this, leaving the dialog open.
            DialogResult = DialogResult.OK
        End Sub

        Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Opening at the current folder lets the user adjust it; cancelling leaves TextBox4
            ' unchanged.
            FolderBrowserDialog1.SelectedPath = TextBox4.Text
            If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then
                TextBox4.Text = FolderBrowserDialog1.SelectedPath
            End If
        End Sub
    End Class
End Namespace
