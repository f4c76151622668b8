' Shows one product's stock moves of one move type within a date range in a grid. A caller sets
' the four public fields before the form loads. The Load handler then runs _loadStockInfo, which
' picks extra subquery columns and header labels by move type, builds a SELECT over
' mu_v_stockmoves and fetches it through _GetDataSet. It binds the first returned table to
' DataGridView1 through six hand-defined columns. Because _loadStockInfo is public, it can be
' called again after the fields change.
Imports MySql.Data.MySqlClient

Public Class WarehouseKardexStockMoves

    ''' <summary>
    ''' Only _loadStockInfo reads these fields, so they must be set before Load fires. The two dates
    ''' go into the query unchanged, as string parameters.
    ''' </summary>
    Public kardex_product_id As Integer = 0
    Public kardex_move_type_id As Integer
    Public kardex_fechaInicio As String
    Public kardex_fechaFinal As String

    Private Sub WarehouseKardexStockMoves_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _loadStockInfo()
    End Sub
    Public Sub _loadStockInfo()
        Dim ds_docu_result As DataSet
        Dim item_count As Integer
        Dim foreignKeyInfo As String
        Dim foreignKeyLabel As String
        Dim documentTypeInfo As String
        Dim documentTypeLabel As String

        Dim mysqlCmd As New MySqlCommand


        ' Clearing the columns and unbinding first lets a repeated call rebuild the grid from
        ' scratch instead of stacking new columns onto the old ones.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        If kardex_move_type_id = 3 Then

            ' Each subquery keeps only the newest row by date_add for the move's source id, so
            ' every move row gets one value. The trailing comma in the string is needed because
            ' a.user_fullname follows it in the SELECT list.
            foreignKeyInfo = "(SELECT x.customer_name FROM v_getSaleOrderDetailList2 as x WHERE x.sale_order_id = a.source order by date_add desc limit 1) as 'customer_name',
                                (SELECT x.reference_order_number FROM v_getSaleOrderDetailList2 as x WHERE x.sale_order_id = a.source order by date_add desc limit 1) as 'reference_order_number',"
            foreignKeyLabel = "#SOiD"
            documentTypeInfo = "Cliente"
            documentTypeLabel = "OrdenCanal"

        ElseIf kardex_move_type_id = 1 Then

            foreignKeyInfo = "(SELECT x.supplier_name FROM v_getPurchaseOrderHeaderByID as x WHERE x.purchase_order_id = a.source order by date_add desc limit 1) as 'customer_name',
                                (SELECT DISTINCT x.invoice_nbr FROM v_getPurchaseOrderDetailByPOID2 AS x WHERE x.purchase_order_id = a.source order by date_add desc limit 1) as 'reference_order_number',"
            foreignKeyLabel = "#POiD"
            documentTypeInfo = "Proveedor"
            documentTypeLabel = "#Factura"

        Else

            ' For any type other than 1 or 3, this string is empty. The query then returns only
            ' source, user_fullname, quantity and date_created, while the labels reuse the type-3
            ' text.
            foreignKeyInfo = ""
            foreignKeyLabel = "#SOiD"
            documentTypeInfo = "Cliente"
            documentTypeLabel = "OrdenCanal"

        End If

        ' The product and type ids are joined into the text as integers. For example, product 42
        ' with type 1 yields "a.product_id = 42 AND a.move_type_id = 1". The dates travel as
        ' parameters, and BETWEEN includes both bounds.
        mysqlCmd.CommandText = "SELECT
	                            a.source,
	                            " & foreignKeyInfo & "
	                            a.user_fullname,
	                            a.quantity,
	                            a.date_created
                            FROM
	                            mu_v_stockmoves as a
                            WHERE
	                            a.product_id = " & kardex_product_id & "
                            AND a.move_type_id = " & kardex_move_type_id & "
                            AND a.date_created BETWEEN @fechaInicio
                            AND @fechaFinal"
        mysqlCmd.Parameters.AddWithValue("@fechaInicio", kardex_fechaInicio)
        mysqlCmd.Parameters.AddWithValue("@fechaFinal", kardex_fechaFinal)

        ds_docu_result = _GetDataSet(mysqlCmd, "ds_list")
        item_count = ds_docu_result.Tables(0).Rows.Count
        ' On an empty result the grid stays cleared and unbound from the earlier step, and no
        ' columns are defined.
        If item_count < 1 Then
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub
        End If

        ' With auto-generation off, only these six columns appear. Each DataPropertyName must
        ' match an alias in the query for its cells to fill.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.ColumnCount = 6

        DataGridView1.Columns(0).Name = "source"
        DataGridView1.Columns(0).HeaderText = foreignKeyLabel
        DataGridView1.Columns(0).DataPropertyName = "source"
        DataGridView1.Columns(0).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(0).ReadOnly = True

        DataGridView1.Columns(1).Name = "customer_name"
        DataGridView1.Columns(1).HeaderText = documentTypeInfo
        DataGridView1.Columns(1).DataPropertyName = "customer_name"
        DataGridView1.Columns(1).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(1).ReadOnly = True


        DataGridView1.Columns(2).Name = "reference_order_number"
        DataGridView1.Columns(2).HeaderText = documentTypeLabel
        DataGridView1.Columns(2).DataPropertyName = "reference_order_number"
        DataGridView1.Columns(2).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(2).ReadOnly = True


        DataGridView1.Columns(3).Name = "quantity"
        DataGridView1.Columns(3).HeaderText = "Cantidad"
        DataGridView1.Columns(3).DataPropertyName = "quantity"
        DataGridView1.Columns(3).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(3).ReadOnly = True

        DataGridView1.Columns(4).Name = "date_created"
        DataGridView1.Columns(4).HeaderText = "FechaCreacion"
        DataGridView1.Columns(4).DataPropertyName = "date_created"
        DataGridView1.Columns(4).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(4).ReadOnly = True

        DataGridView1.Columns(5).Name = "user_fullname"
        DataGridView1.Columns(5).HeaderText = "Usuario"
        DataGridView1.Columns(5).DataPropertyName = "user_fullname"
        DataGridView1.Columns(5).AutoSizeMode =
        DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(5).ReadOnly = True

        ' Binding comes last so the columns defined above already exist to take the matching
        ' fields of the table.
        DataGridView1.DataSource = ds_docu_result.Tables(0)


    End Sub
End Class
