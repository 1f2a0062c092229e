Imports System.Drawing
Imports System.Windows.Forms

Namespace Forms
    Public Class InstallLicenseForm

        ''' <summary>
        ''' Same White-to-Gainsboro defaults as the reminder dialog.
        ''' </summary>
        Private Shared gradientBegin As Color = Color.White
        Private Shared gradientEnd As Color = Color.Gainsboro

        Private process1 As System.Diagnostics.Process
        Private stringValue1 As String
        Private stringValue2 As String
        Private stringValue3 As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' An empty override, so the base class paints no background.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        End Sub
    End Class
End Namespace
