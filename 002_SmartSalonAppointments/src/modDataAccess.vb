' Runs one non-query SQL statement against the SQL Server Compact database named by the shared
' connection string, opening a fresh connection per call and logging failures under the
' caller-supplied procedure name.
Imports System
Imports System.Data.SqlServerCe

Module modDataAccess

    Sub RunSQL(ByVal SQL As String, ByVal ProcedureName As String)

        Dim Connection As New SqlCeConnection
        Try
            Dim Command As SqlCeCommand
            Command = New SqlCeCommand

            Connection = New SqlCeConnection(strPublicConnectionString)
            Connection.Open()
            Command = New SqlCeCommand(SQL, Connection)
            Command.ExecuteNonQuery()
            Connection.Close()

        Catch ex As Exception
            ' Failures are logged and shown to the user, not rethrown.
            Connection.Close()
            LogError(ProcedureName & ": " & ex.Message & " ")
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
