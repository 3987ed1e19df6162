''' <summary>
''' Checks that a thrown MyException keeps its message and carries no inner exception.
''' </summary>
Public Class MyExceptionTests

    <Fact>
    Sub ThrownMessageIsCaughtAsMyException()
        Dim ex = Assert.Throws(Of MyException)(Sub() Throw New MyException("Нет файла шаблона"))
        Assert.Equal("Нет файла шаблона", ex.Message)
        Assert.Null(ex.InnerException)
    End Sub

End Class
