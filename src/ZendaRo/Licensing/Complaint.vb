Imports System.Drawing
Imports System.Windows.Forms
Imports Abstractions

Namespace ZendaRo.Licensing
    Public Class Complaint
        Implements IMessageBoxOptions

        ''' <summary>
        ''' Begins with two line breaks so it can be appended directly below other message text.
        ''' Each numbered step is separated by a blank line.
        ''' </summary>
        Private Const InstructionsText As String = vbCrLf & vbCrLf & "1. Click on ""Purchase License"" to purchase a license file for this application." & vbCrLf & vbCrLf & "2. Click on ""Generate Key File"" if you purchased a node locked license." & vbCrLf & vbCrLf & "3. Click on ""Install License"" to install the license file."

        ''' <summary>
        ''' Shared, like the other option fields, so the instance properties below read and write
        ''' one value for every dialog, including dialogs created later.
        ''' </summary>
        Private Shared messageCaption As String = String.Empty
        Private Shared messageText As String = String.Empty
        ''' <summary>
        ''' The default gradient runs from White to Gainsboro.
        ''' </summary>
        Private Shared gradientBegin As Color = Color.White
        Private Shared gradientEnd As Color = Color.Gainsboro
        ''' <summary>
        ''' Shared, so one count covers every instance of the dialog.
        ''' </summary>
        Private Shared m_OpenCount As Integer = 0

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Complaint_Load uses this value as both the window title and the heading label.
        ''' </summary>
        Public Property MessageBoxCaption() As String Implements IMessageBoxOptions.MessageBoxCaption
            Get
                Return messageCaption
            End Get
            Set(ByVal value As String)
                messageCaption = value
            End Set
        End Property

        ''' <summary>
        ''' Read only in Complaint_Load, so a change made after the dialog loads does not show until
        ''' it is loaded again.
        ''' </summary>
        Public Property MessageBoxText() As String Implements IMessageBoxOptions.MessageBoxText
            Get
                Return messageText
            End Get
            Set(ByVal value As String)
                messageText = value
            End Set
        End Property

        ''' <summary>
        ''' Colour at the top edge of the vertical gradient painted in OnPaint.
        ''' </summary>
        Public Property MessageBoxGradientBegin() As Color Implements IMessageBoxOptions.MessageBoxGradientBegin
            Get
                Return gradientBegin
            End Get
            Set(ByVal value As Color)
                gradientBegin = value
            End Set
        End Property

        Public Property MessageBoxGradientEnd() As Color Implements IMessageBoxOptions.MessageBoxGradientEnd
            Get
                Return gradientEnd
            End Get
            Set(ByVal value As Color)
                gradientEnd = value
            End Set
        End Property

        ''' <summary>
        ''' Shared counter of dialog loads; the setter lets callers reset it.
        ''' </summary>
        Public Shared Property OpenCount() As Integer
            Get
                Return m_OpenCount
            End Get
            Set(ByVal value As Integer)
                m_OpenCount = value
            End Set
        End Property

        ''' <summary>
        ''' An override with an empty body skips the base class's background painting.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Vertical mode puts gradientBegin at the top edge and gradientEnd at the bottom, and
            ' the brush covers the whole client area because background painting is skipped.
            Using brush As New Drawing2D.LinearGradientBrush(ClientRectangle, gradientBegin, gradientEnd, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
            ' Called after the fill so Paint event handlers and any further drawing appear on top
            ' of the gradient.
            MyBase.OnPaint(e)
        End Sub

        Private Sub Complaint_Load(ByVal sender As Object, ByVal e As EventArgs)
            Text = messageCaption
            Label1.Text = messageCaption
            ' With messageText "License expired", the box shows that line, a blank line, then the
            ' three numbered steps separated by blank lines.
            TextBox1.Text = messageText & InstructionsText
            ' Counts each load of any instance; nothing in this class decreases it.
            m_OpenCount += 1
        End Sub

        Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Shown modally with this dialog as owner; Using disposes the install form after it
            ' closes.
            Using form As New Forms.InstallLicenseForm()
                form.ShowDialog(Me)
            End Using
        End Sub

        Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Cancelling the file picker leaves this dialog open and unchanged.
            If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                LicenseManager.LoadLicense(OpenFileDialog1.FileName)
                ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to
                ' the caller; if the loaded file leaves the application unlicensed, the dialog
                ' stays open.
                If LicenseManager.Licensed Then
                    DialogResult = DialogResult.OK
                End If
            End If
        End Sub
    End Class
End Namespace
