''' <summary>
''' Application exception that passes an optional message to the base Exception.
''' </summary>
Public Class MyException
    Inherits Exception


    Sub New()

    End Sub

    Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
