' Exception type whose only constructor is parameterless and visible inside this assembly alone.
Namespace Errors
    Class InitializationException
        Inherits Exception
        Friend Sub New()
        End Sub
    End Class
End Namespace
