''' <summary>
''' Builds export DataTables by reflection from lists of three data-layer types, one method per
''' type, each with the same steps. It adds a column per public instance property, then one row per
''' item with values in property order, and sets a fixed table name at the end.
''' </summary>
Public Class clsConvertToDataTable
    Function vwExcelExportToDataTable(items As System.Collections.Generic.List(Of Dal.vwExcelExport)) As DataTable
        Dim dt As New DataTable(GetType(Dal.vwExcelExport).Name)
        ' Columns are added without a type, so each takes the DataColumn default of String and
        ' property values are stored as text.
        Dim props As System.Reflection.PropertyInfo() = GetType(Dal.vwExcelExport).GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        For Each prop As System.Reflection.PropertyInfo In props
            dt.Columns.Add(prop.Name)
        Next
        For Each item As Dal.vwExcelExport In items
            ' The values array is sized to the property count, so positions line up with the
            ' columns added above.
            Dim values As Object() = New Object(props.Length - 1) {}
            For i As Integer = 0 To props.Length - 1
                values(i) = props(i).GetValue(item, Nothing)
            Next
            dt.Rows.Add(values)
        Next
        ' Naming the table replaces the type name given in the constructor; an empty list gives a
        ' table with columns and no rows.
        dt.TableName = "Products"
        Return dt
    End Function
    Function TierPriceExportToDataTable(items As System.Collections.Generic.List(Of Dal.TierPriceImport)) As DataTable
        Dim dt As New DataTable(GetType(Dal.TierPriceImport).Name)
        Dim props As System.Reflection.PropertyInfo() = GetType(Dal.TierPriceImport).GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        For Each prop As System.Reflection.PropertyInfo In props
            dt.Columns.Add(prop.Name)
        Next
        For Each item As Dal.TierPriceImport In items
            Dim values As Object() = New Object(props.Length - 1) {}
            For i As Integer = 0 To props.Length - 1
                values(i) = props(i).GetValue(item, Nothing)
            Next
            dt.Rows.Add(values)
        Next
        ' The same steps apply for tier prices, with the table named QuaneRexTierPrices.
        dt.TableName = "QuaneRexTierPrices"
        Return dt
    End Function
    Function ManufacturerExportToDataTable(items As System.Collections.Generic.List(Of Dal.ManufacturerImport)) As DataTable
        Dim dt As New DataTable(GetType(Dal.ManufacturerImport).Name)
        Dim props As System.Reflection.PropertyInfo() = GetType(Dal.ManufacturerImport).GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        For Each prop As System.Reflection.PropertyInfo In props
            dt.Columns.Add(prop.Name)
        Next
        For Each item As Dal.ManufacturerImport In items
            Dim values As Object() = New Object(props.Length - 1) {}
            For i As Integer = 0 To props.Length - 1
                values(i) = props(i).GetValue(item, Nothing)
            Next
            dt.Rows.Add(values)
        Next
        ' Manufacturer rows end up in a table named QuaneRexManufacturers.
        dt.TableName = "QuaneRexManufacturers"
        Return dt
    End Function
End Class
