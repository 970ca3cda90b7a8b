' Stand-in for ADO (ADODB) over PostgreSQL through Npgsql; not the real ADO.
' Only the members the program uses; the connection string is Npgsql's own.
Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Private _conn As NpgsqlConnection

        ' Seconds to wait while opening; passed to Npgsql's Timeout.
        Public Property ConnectionTimeout As Integer = 15

        Public Sub Open(Optional ConnectionString As String = "")
            Dim b As New NpgsqlConnectionStringBuilder(ConnectionString)
            b.Timeout = ConnectionTimeout
            Dim c As New NpgsqlConnection(b.ConnectionString)
            Try
                c.Open()
            Catch
                c.Dispose()
                Throw
            End Try
            _conn = c
        End Sub

        Public Sub Close()
            _conn.Close()
        End Sub

        Public ReadOnly Property State As Integer
            Get
                If _conn IsNot Nothing AndAlso _conn.State = System.Data.ConnectionState.Open Then
                    Return ObjectStateEnum.adStateOpen
                End If
                Return ObjectStateEnum.adStateClosed
            End Get
        End Property

        Public Function Execute(CommandText As String, ByRef RecordsAffected As Object) As Recordset
            Using cmd As New NpgsqlCommand(CommandText, Npgsql())
                Return Recordset.FromCommand(cmd, RecordsAffected)
            End Using
        End Function

        ' The open Npgsql connection, for Command.
        Friend Function Npgsql() As NpgsqlConnection
            If State <> ObjectStateEnum.adStateOpen Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Return _conn
        End Function
    End Class

End Namespace
