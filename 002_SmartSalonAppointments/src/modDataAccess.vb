Imports System
Imports System.Data.SqlServerCe

Module modDataAccess

    ''' <summary>
    ''' ProcedureName only prefixes the logged error text.
    ''' </summary>
    Sub RunSQL(ByVal SQL As String, ByVal ProcedureName As String)

        Try
            Dim Command As SqlCeCommand
            Dim Connection As New SqlCeConnection
            Command = New SqlCeCommand

            Connection = New SqlCeConnection(strPublicConnectionString)
            Connection.Open()
            Command = New SqlCeCommand(SQL, Connection)
            Command.ExecuteNonQuery()
            Connection.Close()

        Catch ex As Exception
            ' Failures are logged, not rethrown, so callers never learn the command failed.
            LogError(ProcedureName & ": " & ex.Message & " ")
        End Try

    End Sub

End Module
