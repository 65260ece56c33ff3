' Stand-in for System.Data.OracleClient: no Oracle server or client can be had here, so these
' classes hand the program's SQL on to a local PostgreSQL server through Npgsql. Only the members
' that the program calls are here. Bind variables are written :name, and result columns come back
' in upper case, as Oracle returns unquoted names.

Namespace System.Data.OracleClient

    Public Class OracleConnection
        Friend ReadOnly mcnn As NpgsqlConnection

        Public Sub New()
            mcnn = New NpgsqlConnection()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mcnn = New NpgsqlConnection(connectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return mcnn.State
            End Get
        End Property

        Public Sub Open()
            mcnn.Open()
        End Sub

        Public Sub Close()
            mcnn.Close()
        End Sub
    End Class

    Public Class OracleCommand
        Friend ReadOnly mcmd As New NpgsqlCommand()

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OracleConnection)
            mcmd.CommandText = commandText
            mcmd.Connection = connection.mcnn
        End Sub

        Public ReadOnly Property Parameters As New OracleParameterCollection(Me)

        Public Function ExecuteScalar() As Object
            Return mcmd.ExecuteScalar()
        End Function
    End Class

    Public Class OracleParameterCollection
        Private ReadOnly mcmd As OracleCommand

        Friend Sub New(ByVal command As OracleCommand)
            mcmd = command
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Return mcmd.mcmd.Parameters.AddWithValue(parameterName.TrimStart(":"c), value)
        End Function
    End Class

    Public Class OracleDataAdapter
        Private ReadOnly mcmd As OracleCommand

        Public Sub New(ByVal selectCommand As OracleCommand)
            mcmd = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim intRows As Integer
            Using da As New NpgsqlDataAdapter(mcmd.mcmd)
                intRows = da.Fill(dataTable)
            End Using
            For Each col As DataColumn In dataTable.Columns
                col.ColumnName = col.ColumnName.ToUpperInvariant()
            Next
            Return intRows
        End Function
    End Class

End Namespace
