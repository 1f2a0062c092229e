Imports System.Windows.Forms

Namespace Forms
    Partial Class InstallLicenseForm
        Inherits Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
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

        ''' <summary>
        ''' Panel1 holds the four labelled fields, Panel2 the Generate and Cancel buttons.
        ''' </summary>
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
            Panel1 = New Panel With {.Name = "Panel1", .Location = New Point(0, 0), .Size = New Size(400, 140), .BackColor = Color.Transparent}
            Label1 = New Label With {.Name = "Label1", .Text = "Hardware ID"}
            Label2 = New Label With {.Name = "Label2", .Text = "Name"}
            Label3 = New Label With {.Name = "Label3", .Text = "E-mail"}
            Label4 = New Label With {.Name = "Label4", .Text = "Folder"}
            TextBox1 = New TextBox With {.Name = "TextBox1", .ReadOnly = True, .Text = LicenseManager.HardwareID}
            TextBox2 = New TextBox With {.Name = "TextBox2"}
            TextBox3 = New TextBox With {.Name = "TextBox3"}
            TextBox4 = New TextBox With {.Name = "TextBox4", .Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)}
            Dim labels As Label() = {Label1, Label2, Label3, Label4}
            Dim boxes As TextBox() = {TextBox1, TextBox2, TextBox3, TextBox4}
            For i As Integer = 0 To 3
                labels(i).SetBounds(12, 15 + i * 30, 90, 20)
                boxes(i).SetBounds(104, 12 + i * 30, 284, 20)
                Panel1.Controls.AddRange(New Control() {labels(i), boxes(i)})
            Next
            TextBox4.Width = 248
            Button3 = New Button With {.Name = "Button3", .Text = "...", .Location = New Point(356, 101), .Size = New Size(32, 22)}
            Panel1.Controls.Add(Button3)
            Panel2 = New Panel With {.Name = "Panel2", .Location = New Point(0, 140), .Size = New Size(400, 44), .BackColor = Color.Transparent}
            Button1 = New Button With {.Name = "Button1", .Text = "Generate", .Location = New Point(212, 8), .Size = New Size(84, 26)}
            Button2 = New Button With {.Name = "Button2", .Text = "Cancel", .Location = New Point(304, 8), .Size = New Size(84, 26), .DialogResult = DialogResult.Cancel}
            Panel2.Controls.AddRange(New Control() {Button1, Button2})
            FolderBrowserDialog1 = New FolderBrowserDialog()
            Name = "InstallLicenseForm"
            Text = "Generate Key File"
            ClientSize = New Size(400, 184)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            AcceptButton = Button1
            CancelButton = Button2
            Controls.AddRange(New Control() {Panel1, Panel2})
            AddHandler Button1.Click, AddressOf Button1_Click
            AddHandler Button3.Click, AddressOf Button3_Click
        End Sub
    End Class
End Namespace
