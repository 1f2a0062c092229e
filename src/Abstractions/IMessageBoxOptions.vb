' Contract for a message box's caption, body text and its two background gradient colors.
Namespace Abstractions
    Public Interface IMessageBoxOptions
        Property MessageBoxCaption() As String
        Property MessageBoxText() As String
        Property MessageBoxGradientBegin() As System.Drawing.Color
        Property MessageBoxGradientEnd() As System.Drawing.Color
    End Interface
End Namespace
