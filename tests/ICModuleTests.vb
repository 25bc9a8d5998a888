''' <summary>
''' Tests four lookups against PostgreSQL: each test empties a table, inserts rows through
''' positional parameters, then compares the lookup's rows, joined into strings, with an expected
''' order.
''' </summary>
Public Class ICModuleTests

    ''' <summary>
    ''' Runs before the class is first used, so the lookups resolve the Npgsql factory instead of
    ''' the SqlClient default.
    ''' </summary>
    Shared Sub New()
        DbProviderFactories.RegisterFactory("Npgsql", NpgsqlFactory.Instance)
        dsnCompType = "Npgsql"
    End Sub

    Private Shared Sub Fill(table As String, ParamArray values As Object())
        Using conn As New NpgsqlConnection(dsnCompStr)
            conn.Open()
            Call New NpgsqlCommand("delete from " & table, conn).ExecuteNonQuery()
            ' Two values become two one-column rows and any other count becomes two two-column
            ' rows, so four values give ($1, $2), ($3, $4).
            Dim cmd As New NpgsqlCommand($"insert into {table} values {If(values.Length = 2, "($1), ($2)", "($1, $2), ($3, $4)")}", conn)
            For Each value In values
                ' Unnamed parameters bind to $1, $2 and so on in the order they are added.
                cmd.Parameters.Add(New NpgsqlParameter With {.Value = value})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Rows(table As DataTable) As String()
        ' A row holding A1 and Zinc becomes "A1 Zinc".
        Return table.Rows.Cast(Of DataRow).Select(Function(row) String.Join(" ", row.ItemArray)).ToArray()
    End Function

    <Fact>
    Sub GetItemCodeOrdersByDescriptionWithEveryColumn()
        Fill("icitems", "A1", "Zinc", "B2", "Bolt")
        ' Bolt sorts before Zinc, so B2 comes first even though it was inserted second.
        Assert.Equal({"B2 Bolt", "A1 Zinc"}, Rows(GetItemCode()))
    End Sub

    <Fact>
    Sub GetItemGroupIsSorted()
        Fill("icitemgroup", "Tools", "Bolts")
        Assert.Equal({"Bolts", "Tools"}, Rows(GetItemGroup()))
    End Sub

    <Fact>
    Sub GetItemTypeIsSorted()
        Fill("icitemtype", "Stock", "Service")
        Assert.Equal({"Service", "Stock"}, Rows(GetItemType()))
    End Sub

    <Fact>
    Sub GetCtrlItemsOrdersByDescriptionWithEveryColumn()
        Fill("icitemctrl", "C1", "Weight", "D2", "Length")
        Assert.Equal({"D2 Length", "C1 Weight"}, Rows(GetCtrlItems()))
    End Sub

End Class
