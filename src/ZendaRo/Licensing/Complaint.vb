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
        End Sub

        Public Property MessageBoxCaption() As String Implements IMessageBoxOptions.MessageBoxCaption
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property MessageBoxText() As String Implements IMessageBoxOptions.MessageBoxText
            Get
                Return ""
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Public Property MessageBoxGradientBegin() As Color Implements IMessageBoxOptions.MessageBoxGradientBegin
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property

        Public Property MessageBoxGradientEnd() As Color Implements IMessageBoxOptions.MessageBoxGradientEnd
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property

        Public Shared Property OpenCount() As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)
            End Set
        End Property

        ''' <summary>
        ''' An override with an empty body skips the base class's background painting.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        End Sub
    End Class
End Namespace
