''' <summary>
''' Registers Npgsql under the provider name the shared data access looks up, then prints each of
''' four tables' rows tab-separated, with a blank line after each table.
''' </summary>
Module Program

    Sub Main()
        DbProviderFactories.RegisterFactory("Npgsql", NpgsqlFactory.Instance)
        dsnCompType = "Npgsql"
        For Each table In {GetItemCode(), GetItemGroup(), GetItemType(), GetCtrlItems()}
            For Each row As DataRow In table.Rows
                Console.WriteLine(String.Join(vbTab, row.ItemArray))
            Next
            Console.WriteLine()
        Next
    End Sub

End Module
