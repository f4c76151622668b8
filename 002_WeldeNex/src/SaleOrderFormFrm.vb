' Windows form for editing a sale order's lines against a MySQL database, with every query going
' through _GetDataSet. On load it fills the order type and customer combos and builds a
' nine-column grid. Unless SourceLBL reads 1, it then loads the order's stored lines for the id in
' TxtSaleOrderId. Products are added through two autocomplete boxes whose suggestion strings carry
' the product_id, which the Enter handlers parse back out. _Totals recomputes the price, cost and
' line counts after each load, add or removal, and Button1 validates the rows, updates stored
' lines and adds new ones.
Imports MySql.Data.MySqlClient
''' <summary>
''' The grid and controls such as SourceLBL, TxtSaleOrderId, TxtExtendedPrice and TotalCostTaxIncLBL
''' are the state the handlers share.
''' </summary>
Public Class SaleOrderFormFrm

    ' Metodos de la clase -----------------------------------------------------------------------

    Private Sub _Totals()
        ' Recomputes the summary from every grid row on each call instead of keeping running
        ' totals, so it works after any load, add or removal. Price is quantity times
        ' suggested_price, while cost is summed per row as entered, not multiplied by quantity.
        ' Example: rows (qty 3, price 10, cost 4) and (qty 2, price 5, cost 1) give TotalQty 5,
        ' TotalPrice 40 and TotalCost 5.
        Dim TotalQty As Integer
        Dim TotalLines As Integer = 0
        Dim TotalCost As Decimal
        Dim TotalPrice As Decimal
        For i = 0 To DataGridView1.Rows.Count - 1
            TotalLines = TotalLines + 1
            TotalQty += DataGridView1.Rows(i).Cells("quantity").Value
            TotalPrice += DataGridView1.Rows(i).Cells("quantity").Value * DataGridView1.Rows(i).Cells("suggested_price").Value 'Cantidad por Precio Unitario Tax Inc, la columna de Precio Total no se llena
            TotalCost += DataGridView1.Rows(i).Cells("cost").Value
        Next
        '1. Precio total extendido tax inc
        TxtExtendedPrice.Text = TotalPrice.ToString("0,0.00")
        ' Kept as plain text so Button1 can read it back with CDec.
        TotalCostTaxIncLBL.Text = TotalCost

        ' Zero and one line both use the singular label; two rows holding 5 pieces show "2 Lineas
        ' 5 Piezas".
        If TotalLines > 0 Then
            If TotalLines = 1 Then
                GroupBox3.Text = TotalLines & " Linea " & TotalQty & " Piezas"
            ElseIf TotalLines > 1 Then
                GroupBox3.Text = TotalLines & " Lineas " & TotalQty & " Piezas"
            End If
        Else
            GroupBox3.Text = TotalLines & " Linea " & TotalQty & " Piezas"
        End If
    End Sub

    Private Sub _LoadProductListbySO()
        ' Cargar los productos de la orden de venta
        Dim cmd As New MySqlCommand
        ' The order id is read from the text box, which must hold an integer, and is concatenated
        ' into the view query.
        Dim orderid As Integer = TxtSaleOrderId.Text
        cmd.CommandText = "SELECT * FROM v_getSaleOrderDetailList2 WHERE sale_order_id = " & orderid
        Dim TotalLines As Integer
        Dim ds As DataSet = _GetDataSet(cmd, "ds_purchasedetail_list")
        '- Obtener el recuento de filas
        TotalLines = ds.Tables(0).Rows.Count 'Buscar en el Data source el total de registros
        If TotalLines > 0 Then 'Si hay resultados en la consulta entonces
            ' This caption is temporary, since _Totals rewrites GroupBox3 once the rows are added.
            GroupBox3.Text = "Resultado: " & TotalLines & " registros"
        Else
            GroupBox3.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            ' With no stored lines the grid is left as it is and _Totals is not called.
            Exit Sub
        End If
        ' Nine values match the nine columns built in Load, in the same order. The detail id in
        ' the last slot is what Button1 uses to tell stored lines from new ones.
        Dim rowp(8) As String
        For i = 0 To ds.Tables(0).Rows.Count - 1
            rowp(0) = CStr(ds.Tables(0).Rows(i).Item("product_id"))
            rowp(1) = CStr(ds.Tables(0).Rows(i).Item("seller_sku"))
            rowp(2) = CStr(ds.Tables(0).Rows(i).Item("product_name"))
            rowp(3) = CStr(ds.Tables(0).Rows(i).Item("quantity"))
            rowp(4) = CStr(ds.Tables(0).Rows(i).Item("product_unit_cost_tax_inc"))
            rowp(5) = CStr(ds.Tables(0).Rows(i).Item("sale_unit_price_tax_inc"))
            ' Margin and total load as 0.
            rowp(6) = CStr(0)
            rowp(7) = CStr(0)
            rowp(8) = CStr(ds.Tables(0).Rows(i).Item("sale_order_detail_id"))
            DataGridView1.Rows.Add(rowp)
        Next
        ' Totals are computed once, after all rows are in.
        _Totals()
    End Sub

    ''' <summary>
    ''' Order matters here: the columns must exist before _LoadProductListbySO adds rows, because
    ''' rows are added by position and read back by column name.
    ''' </summary>
    Private Sub SaleOrderFormFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet
        Dim dt As New DataSet
        Dim dc As New DataSet
        Dim January2020 As New DataSet

        ' LLenar DataSource SaleOrderType_id
        Dim cmd_SaleOrderTypes As New MySqlCommand
        ' A placeholder row with value 0 is unioned in and the list is sorted by name (ORDER BY
        ' 2). SelectedIndex 0 then picks whichever row sorts first.
        cmd_SaleOrderTypes.CommandText = "SELECT 0 as 'sale_order_type_id', '--Elija una opcion--' as 'order_sale_name' UNION  SELECT sale_order_type_id, order_sale_name FROM sale_order_type ORDER BY 2"
        Dim ds_SaleOrderTypes As DataSet = _GetDataSet(cmd_SaleOrderTypes, "ds_sale_order_type_list")
        With CBSaleOrderType_id
            .DataSource = ds_SaleOrderTypes.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With

        ' LLenar DataSource Customer_id
        cmd.CommandText = "SELECT 0 as " & Chr(39) & "customer_id" & Chr(39) & ", " & Chr(39) & "--Elija una opcion--" & Chr(39) & " as " & Chr(39) & "customer_name" & Chr(39) &
                          " UNION SELECT " &
                          "customer_id, " &
                          "customer_name " &
                          "FROM " &
                          "customer " &
                          "WHERE grouptype = 1 AND enable = 1 " &
                          "ORDER BY 2;"
        ' Uses the same placeholder pattern, limited to customers with grouptype 1 and enable 1;
        ' Chr(39) is the single quote around each alias.
        dt = _GetDataSet(cmd, "ds_customer_list")
        With CBCustomer_id
            .DataSource = dt.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0
        End With

        'Preparar el DataGridView1
        DataGridView1.AutoGenerateColumns = False
        ' Columns are built by hand with AutoGenerateColumns off, and their Name values are the
        ' keys every other method passes to Cells(...).
        DataGridView1.ColumnCount = 9
        DataGridView1.Columns(0).Name = "product_id"
        DataGridView1.Columns(0).HeaderText = "SKU"
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).Name = "seller_sku"
        DataGridView1.Columns(1).HeaderText = "SellerSKU"
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).Name = "product_name"
        DataGridView1.Columns(2).HeaderText = "Producto"
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(2).ReadOnly = True
        ' Quantity and suggested price are the only editable columns, and they are the values
        ' Button1 saves.
        DataGridView1.Columns(3).Name = "quantity"
        DataGridView1.Columns(3).HeaderText = "Cantidad"
        DataGridView1.Columns(4).Name = "cost"
        DataGridView1.Columns(4).HeaderText = "Costo U."
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).Name = "suggested_price"
        DataGridView1.Columns(5).HeaderText = "Precio S."
        DataGridView1.Columns(6).Name = "margin"
        DataGridView1.Columns(6).HeaderText = "Margen U."
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(7).Name = "total"
        DataGridView1.Columns(7).HeaderText = "Total"
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(8).Name = "sale_order_detail_id"
        DataGridView1.Columns(8).HeaderText = "Linea"
        DataGridView1.Columns(8).ReadOnly = True

        ' A SourceLBL of 1 skips loading stored lines, so the grid starts empty; any other value
        ' loads the order named in TxtSaleOrderId.
        If SourceLBL.Text = 1 Then
        Else
            _LoadProductListbySO()
        End If

        ' Set only after the grid holds its rows.
        LblLoadComplete.Text = 1

        ' Both suggestion lists come from the same product query and are filled after the grid.
        LoadProductListSuggestBySellerSku()
        LoadProductListSuggestBySku()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub SaleOrderFormFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Disposes the form as it closes, whether the close comes from Button2 or from the window
        ' itself.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the grid in two passes. The first pass checks each row in order and updates stored
    ''' lines, and the second adds rows whose detail id is 0. Because updates run inside the first
    ''' pass, rows before a rejected row are already updated when the method exits.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A. Creacion de una orden de venta nueva 
        ' Procesar los productos para crearlos en la orden de venta ya que existe
        ' Crear los detalles de la Orden de Venta
        Dim usuarioid As Integer = MDIParent1.UserID_lbl.Text
        ' Status 1 is passed to every line added in the second pass.
        Dim statusid As Integer = 1
        Dim sale_order_type_id As Integer = CBSaleOrderType_id.SelectedValue
        Dim customer_id As Integer = CBCustomer_id.SelectedValue
        Dim documentstatusid As Integer
        Dim country_code As String = "MX"
        Dim comment As String
        Dim reference_order_number As String
        Dim so_extendedprice_tax As String
        Dim vendorid As Integer
        Dim productid As String
        Dim documentlinetypeid As String
        Dim glaccountasoc As String
        Dim glaccountcc As String
        Dim laboraccount As String
        Dim documentlinecommentline As String
        Dim documentlinecomment1 As String
        Dim documentlinequantity As String
        Dim sqlssoh1 As String

        Dim OrderSaleid As Integer
        comment = TxtComments.Text
        reference_order_number = TxtReferenceOrderNumber.Text 'Asociado al campo pedimento descargo
        so_extendedprice_tax = TxtExtendedPrice.Text

        Dim len_pedimentodescargo As Integer = Len(reference_order_number)

        ' The reference number needs at least 4 characters; shorter text stops the save before any
        ' database call.
        If len_pedimentodescargo < 4 Then
            MsgBox("Escriba el numero de pedido de referencia para esta orden", MsgBoxStyle.Critical, "Error")
            TxtReferenceOrderNumber.Select()
            Exit Sub
        End If

        'A. Crear variables decimales para hacer conversiones de todos los precios
        Dim sol_price As Decimal
        Dim price As Decimal
        ' Dividing by 1.16 turns a tax-inclusive figure into its without-tax counterpart, so
        ' 116.00 gives 100.00.
        sol_price = CDec(TxtExtendedPrice.Text) / 1.16
        price = CDec(TotalCostTaxIncLBL.Text) / 1.16

        ' La creacion de la OV solo aceptara la captura de la informacion de los productos,
        ' retenciones, impuestos y fletes corre por cuenta de Contabilidad despues, las
        ' cantidades de los productos seran editables
        If SourceLBL.Text = 1 Then
        Else
            ' OrderSaleid is set only here. With SourceLBL at 1 it stays 0, which compares equal
            ' to Nothing at the end and brings up the error message.
            OrderSaleid = TxtSaleOrderId.Text
        End If

        'Definir las variables para enviarlos a la DB
        Dim product_id As String
        Dim quantity As String
        Dim unit_price_tax_inc As String
        Dim unit_price_wo_tax As String
        Dim product_unit_cost_tax_inc As String
        Dim product_unit_cost_wo_tax As String
        Dim product_unit_utility_tax_inc As String
        Dim sale_order_detail_id As String

        'Actualizar los productos de la Orden de Venta
        For i = 0 To DataGridView1.Rows.Count - 1
            product_id = DataGridView1.Rows(i).Cells("product_id").Value
            quantity = DataGridView1.Rows(i).Cells("quantity").Value
            unit_price_tax_inc = DataGridView1.Rows(i).Cells("suggested_price").Value 'Precio unitario original
            ' Price and cost are split by 1.16 for each line, and the results are kept as strings
            ' for the update call.
            unit_price_wo_tax = CDbl(unit_price_tax_inc) / 1.16
            product_unit_cost_tax_inc = DataGridView1.Rows(i).Cells("cost").Value
            product_unit_cost_wo_tax = CDbl(product_unit_cost_tax_inc) / 1.16
            sale_order_detail_id = DataGridView1.Rows(i).Cells("sale_order_detail_id").Value
            ' Utility is sent as the literal "---".
            product_unit_utility_tax_inc = "---"
            ' Each row needs a quantity that is present and above zero, so 0 is rejected too, and
            ' a price that is present. The failing row is selected so the user can find it.
            If Len(quantity) <= 0 Or IsNothing(quantity) Then
                MsgBox("La ""cantidad"" de producto no puede ir vacio, verifiquelo por favor", MsgBoxStyle.Critical)
                DataGridView1.Rows(i).Selected = True
                Exit Sub
            ElseIf quantity <= 0 Then
                MsgBox("La ""cantidad"" de producto no puede ser menor a cero, verifiquelo por favor", MsgBoxStyle.Critical)
                DataGridView1.Rows(i).Selected = True
                Exit Sub
            End If
            If Len(unit_price_tax_inc) <= 0 Or IsNothing(unit_price_tax_inc) Then
                MsgBox("El ""Precio"" del producto no puede ir vacio o ser menor a cero, verifiquelo por favor", MsgBoxStyle.Critical)
                DataGridView1.Rows(i).Selected = True
                Exit Sub
            End If

            ' New rows with detail id 0 are only checked in this pass and are inserted in the next
            ' loop.
            If sale_order_detail_id = 0 Then
                Continue For
            End If
            _updSaleOrderDetail(sale_order_detail_id, quantity, unit_price_tax_inc, unit_price_wo_tax, product_unit_cost_tax_inc, product_unit_cost_wo_tax, product_unit_utility_tax_inc)
        Next

        ' A line added through the SKU boxes has no detail id yet: once every line has passed its
        ' checks, it is added to the order.
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Rows added through the search boxes leave this cell unset, and an unset value
            ' compares equal to 0, so they are picked up here.
            If DataGridView1.Rows(i).Cells("sale_order_detail_id").Value = 0 Then
                unit_price_tax_inc = DataGridView1.Rows(i).Cells("suggested_price").Value
                ' Every cost and tax field is sent as "0.00". Only product_id, quantity, the
                ' tax-inclusive price and that price divided by 1.16 come from the grid.
                _addSaleOrderDetail(OrderSaleid, DataGridView1.Rows(i).Cells("product_id").Value, DataGridView1.Rows(i).Cells("quantity").Value, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", statusid, unit_price_tax_inc, CDbl(unit_price_tax_inc) / 1.16, "", "")
            End If
        Next

        If OrderSaleid = Nothing Then
            MsgBox("Ocurrio un error al crear orden de venta.", MsgBoxStyle.Critical)
        Else
            ' Reports the order id, then closes the form, which disposes it.
            MsgBox("Orden de Venta creada: " & OrderSaleid)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter adds one product, looked up by the id taken from the SKU suggestion text.
    ''' </summary>
    Private Sub TxtSearchSKU_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSKU.KeyDown
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet
        If e.KeyCode = Keys.Enter Then
            Dim Quantityx As Integer
            ' The text must come from the SKU suggestions, "product_id *seller_sku -> name". For
            ' "123 *AB-1 -> Pen", ex is 4 and valor is "123". Text without " *" gives ex 0, and
            ' the whole text is taken as the id.
            Dim ex As Integer = InStr(1, TxtSearchSKU.Text, " *") ' Encotrar el espaciador de la ProductID y el Nombre de Producto
            Dim valor As String = If(ex > 0, TxtSearchSKU.Text.Substring(0, ex - 1), TxtSearchSKU.Text) ' Corte de la obtencion del ID de producto .substring(3x,2x)
            ' The text before " *" must convert to an Integer, because CInt raises an exception
            ' otherwise. Quantityx holds that product id.
            Quantityx = CInt(valor)
            cmd.CommandText = "SELECT" &
                          vbCrLf & Chr(9) & "                            a.product_id," &
                          vbCrLf & Chr(9) & "                            a.seller_sku," &
                          vbCrLf & "                                a.product_name" &
                          vbCrLf & "                                FROM" &
                          vbCrLf & Chr(9) & "                            product AS a" &
                          vbCrLf & "                                WHERE" &
                          vbCrLf & Chr(9) & "                            a.product_id = " & Chr(39) & Quantityx & Chr(39) & ";"
            ds = _GetDataSet(cmd, "ds_product")
            Dim Total As Integer = ds.Tables(0).Rows.Count
            ' When no product matches, the grid is left unchanged.
            If Total = 0 Then
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Exit Sub
            End If

            ' Six values fill up to suggested_price, which starts at "0". Total stays empty.
            Dim rowp(5) As String
            rowp(0) = CStr(ds.Tables(0).Rows(0).Item("product_id"))
            rowp(1) = CStr(ds.Tables(0).Rows(0).Item("seller_sku"))
            rowp(2) = CStr(ds.Tables(0).Rows(0).Item("product_name"))
            rowp(3) = "1"
            rowp(4) = "0"
            rowp(5) = "0"
            DataGridView1.Rows.Add(rowp)
            ' Totals are refreshed after each added row.
            _Totals()
            ' Clearing and refocusing the box lets the next SKU be typed straight away.
            TxtSearchSKU.Text = ""
            TxtSearchSKU.Focus()
        End If
    End Sub

    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet
        If e.KeyCode = Keys.Enter Then
            ' The seller-SKU suggestion reads "seller_sku *product_id -> name", so the markers "*"
            ' and " -" surround the product id; in "AB-1 *123 -> Pen" the text between them is
            ' 123. The result must convert to an Integer.
            Dim Linea As Integer = _ScrapBetween(TxtSearchSellerSku.Text, "*", " -")
            cmd.CommandText = "SELECT" &
                                    vbCrLf & Chr(9) & "                            a.product_id," &
                                    vbCrLf & Chr(9) & "                            a.seller_sku," &
                                    vbCrLf & "                                a.product_name" &
                                    vbCrLf & "                                FROM" &
                                    vbCrLf & Chr(9) & "                            product AS a" &
                                    vbCrLf & "                                WHERE" &
                                    vbCrLf & Chr(9) & "                            a.product_id = " & Chr(39) & Linea & Chr(39)
            ds = _GetDataSet(cmd, "ds_product")
            Dim Total As Integer = ds.Tables(0).Rows.Count
            If Total = 0 Then
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Exit Sub
            End If

            ' The id is matched exactly. Only the first row returned is added. Total,
            ' margin and Linea stay empty.
            Dim row(4) As String
            row(0) = CStr(ds.Tables(0).Rows(0).Item("product_id"))
            row(1) = CStr(ds.Tables(0).Rows(0).Item("seller_sku"))
            row(2) = CStr(ds.Tables(0).Rows(0).Item("product_name"))
            row(3) = "1"
            ' Cost starts at "0.00" and suggested_price is left empty, which Button1's price check
            ' rejects until a price is typed in.
            row(4) = "0.00"
            DataGridView1.Rows.Add(row)
            _Totals()
            TxtSearchSellerSku.Text = ""
            TxtSearchSellerSku.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Suggestions start with seller_sku so that typing a seller SKU matches them. The "
    ''' *product_id" after it is what TxtSearchSellerSku_KeyDown reads back.
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku()
        Dim cmd As New MySqlCommand

        cmd.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku  FROM ralvenor_v_product_master AS a;"
        Dim ds_product_list As DataSet = _GetDataSet(cmd, "ds_product_list")
        Dim col As AutoCompleteStringCollection = New AutoCompleteStringCollection()
        Dim item As Integer
        For item = 0 To ds_product_list.Tables(0).Rows.Count - 1
            col.Add(ds_product_list.Tables(0).Rows(item).Item("seller_sku").ToString() & " *" & ds_product_list.Tables(0).Rows(item).Item("product_id").ToString() & " -> " & ds_product_list.Tables(0).Rows(item).Item("product_name").ToString)
        Next
        TxtSearchSellerSku.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSellerSku.AutoCompleteCustomSource = col
        ' Suggest mode shows a drop-down list without completing the text in place.
        TxtSearchSellerSku.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Builds the same product list with product_id first, which is the order TxtSearchSKU_KeyDown
    ''' splits on " *".
    ''' </summary>
    Private Sub LoadProductListSuggestBySku()
        Dim cmd As New MySqlCommand

        cmd.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku  FROM ralvenor_v_product_master AS a;"
        Dim ds_product_list As DataSet = _GetDataSet(cmd, "ds_product_list")
        Dim col As AutoCompleteStringCollection = New AutoCompleteStringCollection()
        Dim item As Integer
        For item = 0 To ds_product_list.Tables(0).Rows.Count - 1
            col.Add(ds_product_list.Tables(0).Rows(item).Item("product_id").ToString() & " *" & ds_product_list.Tables(0).Rows(item).Item("seller_sku").ToString() & " -> " & ds_product_list.Tables(0).Rows(item).Item("product_name").ToString)
        Next
        TxtSearchSKU.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSKU.AutoCompleteCustomSource = col
        TxtSearchSKU.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Keeps the extended price, cost total and counts current when rows are deleted from the
        ' grid.
        _Totals()
    End Sub

    Private Sub TxtSearchSellerSku_TextChanged(sender As Object, e As EventArgs) Handles TxtSearchSellerSku.TextChanged

    End Sub
End Class
