'------------------------------------------------------------------------------
' Stand-in helper for the suite's Oracle access layer: runs parameterised SQL on
' the PostgreSQL connection that the common object opened (Npgsql).
'------------------------------------------------------------------------------
Imports Npgsql

Friend Module StubDb

    Friend Function Command(ByVal cnn As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(sql, cnn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Rows of a query, as a table.</summary>
    Friend Function Query(ByVal cnn As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As NpgsqlCommand = Command(cnn, sql, values)
            Using rd As NpgsqlDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>Fills the key columns the caller added to dt, by name, from the query's rows.</summary>
    Friend Function FillKeys(ByVal cnn As NpgsqlConnection, ByVal dt As DataTable, ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Try
            For Each src As DataRow In Query(cnn, sql, values).Rows
                Dim dr As DataRow = dt.NewRow()
                For Each col As DataColumn In dt.Columns
                    dr(col) = src(col.ColumnName)
                Next
                dt.Rows.Add(dr)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Inserts one row; values bind to @p0, @p1 ... in the order of the columns.</summary>
    Friend Sub Insert(ByVal cnn As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal table As String, ByVal columns As String, ByVal ParamArray values() As Object)
        Dim names As New List(Of String)
        For i As Integer = 0 To values.Length - 1
            names.Add("@p" & i)
        Next
        Using cmd As NpgsqlCommand = Command(cnn, "INSERT INTO " & table & " (" & columns & ") VALUES (" & String.Join(",", names) & ")", values)
            cmd.Transaction = tx
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
