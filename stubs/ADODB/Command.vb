' Stand-in for ADO (ADODB) over PostgreSQL through Npgsql; not the real ADO.
' "?" placeholders become @p1, @p2, ... and each value goes to the server untyped
' (as text), so PostgreSQL converts it to the column's type.
Namespace ADODB

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""

        Public Function Execute(ByRef RecordsAffected As Object, ByRef Parameters As Object) As Recordset
            If ActiveConnection Is Nothing Then
                Throw New InvalidOperationException("Command has no ActiveConnection.")
            End If
            Using cmd As New NpgsqlCommand(Rewrite(CommandText), ActiveConnection.Npgsql())
                For Each v As Object In DirectCast(Parameters, Array)
                    Dim p As New NpgsqlParameter("p" & (cmd.Parameters.Count + 1), NpgsqlDbType.Unknown)
                    If v Is Nothing OrElse TypeOf v Is DBNull Then p.Value = DBNull.Value Else p.Value = CStr(v)
                    cmd.Parameters.Add(p)
                Next
                Return Recordset.FromCommand(cmd, RecordsAffected)
            End Using
        End Function

        ' Each ? outside a single-quoted literal becomes @p1, @p2, ... in order.
        Private Shared Function Rewrite(sql As String) As String
            Dim sb As New System.Text.StringBuilder()
            Dim inQuote As Boolean = False
            Dim n As Integer = 0
            For Each ch As Char In If(sql, "")
                If ch = "'"c Then inQuote = Not inQuote
                If ch = "?"c AndAlso Not inQuote Then
                    n += 1
                    sb.Append("@p").Append(n)
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
