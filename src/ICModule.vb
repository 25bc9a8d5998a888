''' <summary>
''' Runs four fixed lookup queries through getdata, using the shared dsnCompType and dsnCompStr
''' settings, and returns each result as a sorted DataTable.
''' </summary>
Module ICModule

    Function GetItemCode() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from icitems order by itemdesc")
    End Function

    Function GetItemGroup() As DataTable
        ' Returns only the itemgroup column, so callers get group names and no other fields.
        Return getdata(dsnCompType, dsnCompStr, "select itemgroup from icitemgroup order by itemgroup")
    End Function

    Function GetItemType() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select itemType from icitemType order by itemtype")
    End Function

    Function GetCtrlItems() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from icitemctrl order by ctrldesc")
    End Function

End Module
