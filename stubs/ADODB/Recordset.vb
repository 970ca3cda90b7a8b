' Stand-in for ADO (ADODB) over PostgreSQL through Npgsql; not the real ADO.
' A forward-only Recordset whose rows are all read into memory.
Namespace ADODB

    Public Class Recordset
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        ''' <summary>
        ''' No move method exists, so _pos stays 0 and only the first row is reachable; ADO's
        ''' Recordset can move through every row.
        ''' </summary>
        Private _pos As Integer
        Private ReadOnly _fields As Fields

        Friend Sub New()
            _fields = New Fields(Me)
        End Sub

        ' Runs the command, keeps the rows of its first result set, closes the reader.
        Friend Shared Function FromCommand(cmd As NpgsqlCommand, ByRef RecordsAffected As Object) As Recordset
            Dim rs As New Recordset()
            Dim haveRows As Boolean = False
            Using r As NpgsqlDataReader = cmd.ExecuteReader()
                Do
                    If Not haveRows AndAlso r.FieldCount > 0 Then
                        haveRows = True
                        For i As Integer = 0 To r.FieldCount - 1
                            rs._names.Add(r.GetName(i))
                        Next
                        While r.Read()
                            Dim row(r.FieldCount - 1) As Object
                            r.GetValues(row)
                            rs._rows.Add(row)
                        End While
                    End If
                Loop While r.NextResult()
                r.Close()
                RecordsAffected = r.RecordsAffected
            End Using
            Return rs
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                ' A statement without a result set gives an empty Recordset with EOF True here;
                ' ADO returns a closed Recordset, and reading its EOF raises an error.
                Return _pos >= _rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Friend ReadOnly Property Names As List(Of String)
            Get
                Return _names
            End Get
        End Property

        Friend Function CurrentValue(index As Integer) As Object
            If EOF Then Throw New InvalidOperationException("No current record (EOF).")
            Return _rows(_pos)(index)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset

        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub

        ' By column name (case-insensitive).
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim names As List(Of String) = _rs.Names
                For i As Integer = 0 To names.Count - 1
                    If String.Equals(names(i), CStr(Index), StringComparison.OrdinalIgnoreCase) Then
                        Return New Field(_rs, i)
                    End If
                Next
                Throw New IndexOutOfRangeException("No field named " & CStr(Index) & ".")
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer

        Friend Sub New(rs As Recordset, index As Integer)
            _rs = rs
            _index = index
        End Sub

        ' The current record's value; DBNull.Value for SQL NULL.
        Public ReadOnly Property Value As Object
            Get
                Return _rs.CurrentValue(_index)
            End Get
        End Property
    End Class

End Namespace
