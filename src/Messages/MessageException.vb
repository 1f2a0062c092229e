' Exception type for use inside this assembly, with or without a message.
Namespace Messages
    Friend Class MessageException
        Inherits Exception

        Friend Sub New()
        End Sub

        Friend Sub New(ByVal msg As String)
            MyBase.New(msg)
        End Sub
    End Class
End Namespace
