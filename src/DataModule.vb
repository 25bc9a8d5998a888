''' <summary>
''' Runs a SQL string through the ADO.NET provider registered under a given name and buffers the
''' result in a DataTable; the module fields hold the default provider name and connection string.
''' </summary>
Module DataModule

    Public dsnCompType As String = "System.Data.SqlClient"
    Public dsnCompStr As String = My.MySettings.Default.MyConnStr

    Function getdata(dbType As String, connStr As String, sql As String) As DataTable
        Dim factory = DbProviderFactories.GetFactory(dbType)
        Using conn = factory.CreateConnection()
            conn.ConnectionString = connStr
            conn.Open()
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Dim table As New DataTable
            ' Load reads the whole result before the Using block disposes the connection, so the
            ' returned table stays usable afterwards.
            table.Load(cmd.ExecuteReader())
            Return table
        End Using
    End Function

End Module
