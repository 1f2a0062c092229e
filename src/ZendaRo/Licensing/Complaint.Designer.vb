Imports System.Windows.Forms

Namespace ZendaRo.Licensing
    Partial Class Complaint
        Inherits Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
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

        ''' <summary>
        ''' Panel1 is the header with the logo and caption. Panel2 is the button bar: Panel3 and
        ''' Panel4 are its ends, Panel5 to Panel9 the separators around the four buttons.
        ''' </summary>
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
            Panel1 = New Panel With {.Name = "Panel1", .Location = New Point(0, 0), .Size = New Size(520, 64), .BackColor = Color.Transparent}
            PictureBox1 = New PictureBox With {.Name = "PictureBox1", .Location = New Point(8, 8), .Size = New Size(48, 48), .SizeMode = PictureBoxSizeMode.Zoom, .Image = Properties.Resources.UserComplaint}
            Label1 = New Label With {.Name = "Label1", .Location = New Point(64, 20), .Size = New Size(440, 24), .Font = New Font(Font.FontFamily, 12, FontStyle.Bold)}
            Panel1.Controls.AddRange(New Control() {PictureBox1, Label1})
            TextBox1 = New TextBox With {.Name = "TextBox1", .Location = New Point(12, 72), .Size = New Size(496, 184), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
            Panel2 = New Panel With {.Name = "Panel2", .Location = New Point(12, 268), .Size = New Size(496, 40), .BackgroundImage = Properties.Resources.UserComplaintButtonMiddle, .BackgroundImageLayout = ImageLayout.Stretch}
            Panel3 = New Panel With {.Name = "Panel3", .Location = New Point(0, 0), .Size = New Size(8, 40), .BackgroundImage = Properties.Resources.UserComplaintButtonLeft}
            Panel4 = New Panel With {.Name = "Panel4", .Location = New Point(488, 0), .Size = New Size(8, 40), .BackgroundImage = Properties.Resources.UserComplaintButtonRight}
            Button1 = New Button With {.Name = "Button1", .Text = "Purchase License", .DialogResult = DialogResult.Yes}
            Button2 = New Button With {.Name = "Button2", .Text = "Generate Key File"}
            Button3 = New Button With {.Name = "Button3", .Text = "Install License"}
            Button4 = New Button With {.Name = "Button4", .Text = "Close", .DialogResult = DialogResult.Cancel}
            Panel5 = New Panel With {.Name = "Panel5"}
            Panel6 = New Panel With {.Name = "Panel6"}
            Panel7 = New Panel With {.Name = "Panel7"}
            Panel8 = New Panel With {.Name = "Panel8"}
            Panel9 = New Panel With {.Name = "Panel9"}
            Dim buttons As Button() = {Button1, Button2, Button3, Button4}
            Dim separators As Panel() = {Panel5, Panel6, Panel7, Panel8, Panel9}
            For i As Integer = 0 To 4
                separators(i).SetBounds(8 + i * 119, 0, 4, 40)
                separators(i).BackgroundImage = Properties.Resources.UserComplaintButtonSeperator
                Panel2.Controls.Add(separators(i))
                If i < 4 Then
                    buttons(i).SetBounds(12 + i * 119, 6, 115, 28)
                    Panel2.Controls.Add(buttons(i))
                End If
            Next
            Panel2.Controls.AddRange(New Control() {Panel3, Panel4})
            OpenFileDialog1 = New OpenFileDialog With {.Title = "Install License"}
            Name = "Complaint"
            ClientSize = New Size(520, 320)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            CancelButton = Button4
            Controls.AddRange(New Control() {Panel1, TextBox1, Panel2})
            AddHandler Load, AddressOf Complaint_Load
            AddHandler Button2.Click, AddressOf Button2_Click
            AddHandler Button3.Click, AddressOf Button3_Click
        End Sub
    End Class
End Namespace
