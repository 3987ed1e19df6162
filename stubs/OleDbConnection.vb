''' <summary>
''' Stand-in for System.Data.OleDb.OleDbConnection, compiled in off Windows only: Mono has no OleDb
''' and the Jet provider is a Windows component. It opens nothing and only keeps the connection
''' string that the parameters module hands it.
''' </summary>
Namespace Global.System.Data.OleDb
    Friend Class OleDbConnection
        Public Property ConnectionString As String

        Sub New()

        End Sub

        Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
    End Class
End Namespace
