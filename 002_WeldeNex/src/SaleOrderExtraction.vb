' Builds sale-order extractions of stock held in a container location and posts each one to Zoho
' as well as to the local database. On load, the form fills the customer and order-type lists and
' offers container locations that have stock as suggestions. Pressing Enter in the container box
' loads that location's products into ds_product_location_selected, which then feeds both product
' suggestion boxes; pressing Enter in either of those boxes copies the matching rows into the
' grid. Selecting customer 1 shows the warehouse list, reads the intercompany rate and
' recalculates c3 for the rows already in the grid. Button1 checks the input and then, for each
' grid row, writes a header and a detail and posts a Zoho record.
Imports WeldeNex.ModelMain
Imports WeldeNex.ModelZoho
Imports WeldeNex.ModelSales
Imports MySql.Data.MySqlClient

Public Class SaleOrderExtraction
    ''' <summary>
    ''' Shared product rows for the container that was last found. It stays Nothing until a
    ''' container search succeeds, so both product key handlers test it before they read it. Both
    ''' suggestion lists and the grid rows are built from it.
    ''' </summary>
    Private ds_product_location_selected As DataSet
    Private Sub SaleOrerExtraction_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Customer ID Select
        Dim callListSellerByContainer As New MySqlCommand
        ' The UNION adds a placeholder row with id 0, and Button1 rejects any id of 0 or less, so
        ' leaving the placeholder selected blocks the save.
        callListSellerByContainer.CommandText = "SELECT 0 as 'customer_id', '--Elija una opcion--' as 'customer_name' UNION select customer_id,customer_name from customer ORDER BY 2"
        Dim ds_customer_list As DataSet = _GetDataSet(callListSellerByContainer, "ds_customer_list")
        With CustomerIDCB
            .DataSource = ds_customer_list.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0
        End With

        'Sale Order Type ID Select
        Dim callListSaleType As New MySqlCommand
        ' The filter allows only sale_order_type_id 4, so this list has a single entry and
        ' SelectedIndex 0 picks it.
        callListSaleType.CommandText = "SELECT sale_order_type_id,order_sale_name FROM sale_order_type where sale_order_type_id = 4 ORDER BY 2;"
        Dim ds_saleordertype_list As DataSet = _GetDataSet(callListSaleType, "ds_saleordertype_list")
        With SaleOrderTypeIDCB
            .DataSource = ds_saleordertype_list.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With

        ' Container suggestions are loaded after both combos are bound. Focus goes to the
        ' container box because every later step needs a container loaded first.
        LoadContainerSuggest()
        NoContenedorSearchTxt.Focus()
        LoadFlagLbl.Text = 1
    End Sub

    ''' <summary>
    ''' Fills the container box suggestions with locations from warehouses whose warehouse_type_id
    ''' is 1. Quantities are summed per location, and HAVING keeps only locations whose total is
    ''' above zero.
    ''' </summary>
    Private Sub LoadContainerSuggest()
        Dim arrWarehouse As New AutoCompleteStringCollection()
        Dim callList As New MySqlCommand
        callList.CommandText = "SELECT
	                                `a`.`location_id` AS `location_id`,
	                                d.location_name,
	                                sum(a.quantity) as 'qty_available'
                                FROM
	                                `product_location` `a`
	                                LEFT JOIN `location` `d` ON ( `a`.`location_id` = `d`.`location_id` )
	                                LEFT JOIN `location_type` `b` ON ( `d`.`location_type_id` = `b`.`location_type_id` )
	                                LEFT JOIN `warehouse` `c` ON ( `d`.`warehouse_id` = `c`.`warehouse_id` ) 
                                WHERE
	                                warehouse_type_id = 1
                                GROUP BY
	                                `a`.`location_id` 
                                HAVING sum(a.quantity)>0
                                ORDER BY
	                                location_name"

        Dim ds_warehouse_list As DataSet = _GetDataSet(callList, "ds_warehouse_list")
        For i As Integer = 0 To ds_warehouse_list.Tables(0).Rows.Count - 1
            ' Each suggestion reads "location_name -> total", for example "CONT01 -> 40". The
            ' container KeyDown handler later keeps only the text before the first space.
            arrWarehouse.Add(ds_warehouse_list.Tables(0).Rows(i)("location_name").ToString() & " -> " & ds_warehouse_list.Tables(0).Rows(i)("qty_available").ToString)
        Next

        NoContenedorSearchTxt.AutoCompleteSource = AutoCompleteSource.CustomSource
        NoContenedorSearchTxt.AutoCompleteCustomSource = arrWarehouse
        NoContenedorSearchTxt.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Suggestions here start with the seller SKU: "seller_sku *product_id -&gt; reference".
    ''' TxtSearchSellerSku_KeyDown pulls product_id out from between "*" and " -", so the two
    ''' formats must stay in step.
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku()
        Dim arrProductList As New AutoCompleteStringCollection()
        For i As Integer = 0 To ds_product_location_selected.Tables(0).Rows.Count - 1
            arrProductList.Add(ds_product_location_selected.Tables(0).Rows(i)("seller_sku").ToString() + " *" + ds_product_location_selected.Tables(0).Rows(i)("product_id").ToString() + " -> " + ds_product_location_selected.Tables(0).Rows(i)("reference").ToString())
        Next

        TxtSearchSellerSku.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSellerSku.AutoCompleteCustomSource = arrProductList
        TxtSearchSellerSku.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Suggestions here start with the product id: "product_id *seller_sku -&gt; reference".
    ''' TxtSearchSKU_KeyDown takes the text before " *" and compares it with product_id.
    ''' </summary>
    Private Sub LoadProductListSuggestBySku()
        Dim arrProductList As New AutoCompleteStringCollection()
        For i As Integer = 0 To ds_product_location_selected.Tables(0).Rows.Count - 1
            arrProductList.Add(ds_product_location_selected.Tables(0).Rows(i)("product_id").ToString() + " *" + ds_product_location_selected.Tables(0).Rows(i)("seller_sku").ToString() + " -> " + ds_product_location_selected.Tables(0).Rows(i)("reference").ToString())
        Next

        TxtSearchSKU.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSKU.AutoCompleteCustomSource = arrProductList
        TxtSearchSKU.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub NoContenedorSearchTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles NoContenedorSearchTxt.KeyDown
        If e.KeyCode = Keys.Return Then
            Dim PlacemmentCustomText As String = NoContenedorSearchTxt.Text
            ' Only the text before the first space is kept, so the suggestion "CONT01 -> 40"
            ' becomes "CONT01". That value is matched exactly against location_name in the query
            ' below.
            Dim container As String = PlacemmentCustomText.Split(" "c)(0)

            NoContenedorTxt.Text = container

            Dim recordcount As Integer
            Dim callGetAlmacenBySearch As New MySqlCommand
            ' Lists every product row at the chosen location, joined to purchase-order details
            ' whose header reference equals the location name. If several details match one
            ' product, that product appears once per match. zoho_quote_id prefers the parent quote
            ' id, product_zoho_id prefers the quotation's id over the detail's, and both fall back
            ' to 0. pedimento falls back to the location name, and the cost columns fall back to
            ' 0.
            callGetAlmacenBySearch.CommandText = "SELECT
	                                a.product_id,
	                                e.product_name,
	                                e.seller_sku,
	                                g.supplier_name,
	                                a.quantity,
	                                c.reference,
                                    d.location_name,
	                                ifnull(g.pedimento,d.location_name) as pedimento,
	                                ifnull( g.cost_with_vat, 0 ) AS c1,
	                                ifnull( g.cost_without_vat, 0 ) AS c2,
	                                ifnull( g.c3, 0 ) AS c3,
	                                ifnull( g.c4, 0 ) AS c4,
	                                ifnull( g.dof, 0 ) AS dof,
                                    g.num_ralvenor,
	                                /*ifnull(g.invoice_ralvenor_cost,0) as invoice_ralvenor_cost,
	                                ifnull(g.usd_cost,0) as usd_cost,
                                    ifnull(g.container_number,d.location_name) as container_number,*/
                                    CASE WHEN g.zoho_parent_quote_id IS NULL THEN
										ifnull(g.zoho_quote_id,0)
									ELSE
										ifnull(g.zoho_parent_quote_id,0)
									END AS `zoho_quote_id`,

	                                CASE WHEN g.product_zoho_id IS NULL THEN
										ifnull(g.zoho_product_id,0)
									ELSE
										ifnull(g.product_zoho_id,0)
									END AS 'product_zoho_id'
                                FROM
	                                `product_location` `a`
	                                LEFT JOIN `location` `d` ON ( `a`.`location_id` = `d`.`location_id` )
	                                LEFT JOIN `location_type` `b` ON ( `d`.`location_type_id` = `b`.`location_type_id` )
	                                LEFT JOIN `warehouse` `c` ON ( `d`.`warehouse_id` = `c`.`warehouse_id` )
	                                LEFT JOIN product AS e ON ( e.product_id = a.product_id )
	                                LEFT JOIN (
	                                SELECT
		                                `a`.`purchase_order_id`,
		                                a.product_id,
		                                `b`.`purchase_type_id`,
		                                `b1`.`purchase_type_name`,
		                                `x1`.`quote_number`,
		                                `c`.`supplier_name`,
		                                `c`.`supplier_id`,
		                                `a`.`pedimento`,
                                        `a`.`zoho_product_id`,
		                                `b`.`import_type`,
		                                `b`.`reference`,
		                                /*`x1`.`container_name`,
		                                `x1`.`container_number`,
		                                `x1`.`date_delivery`,
		                                `x1`.`quantity_supplier`,
		                                `x1`.`cbm`,
		                                `x1`.`quantity_sbe`,
		                                `x1`.`m_cubico`,
		                                `x1`.`container_sbe`,
		                                `x1`.`reference_sbe`,
		                                `x1`.`link_sbe`,
		                                `x1`.`password_sbe`,*/
		                                `a`.`invoice_nbr`,
		                                `a`.`invoice_amount`,
		                                `a`.`zoho_quote_id`,
                                        `a`.`zoho_parent_quote_id`,
                                         x1.product_zoho_id,
		                                /*`x1`.`invoice_cost`,
		                                `x1`.`comercial_cost`,
		                                x1.usd_cost,
		                                x1.invoice_ralvenor_cost,
		                                `x1`.`exchange_type`,*/
		                                `a`.`real_container_name` ,
                                        a.cost_with_vat,
		                                a.cost_without_vat,
		                                a.c3,
		                                a.c4,
		                                a.dof,
                                        a.num_ralvenor
	                                FROM
		                                `purchase_order_detail` `a`
		                                LEFT JOIN `purchase_order_header` `b` ON ( `a`.`purchase_order_id` = `b`.`purchase_order_id` )
		                                LEFT JOIN `purchase_type` `b1` ON ( `b`.`purchase_type_id` = `b1`.`id_purchase_type` )
		                                LEFT JOIN `supplier` `c` ON ( `b`.`supplier_id` = `c`.`supplier_id` )
		                                LEFT JOIN `product` `d` ON ( `a`.`product_id` = `d`.`product_id` )
		                                LEFT JOIN `m_zohoquotations` `x1` ON ( `a`.`zoho_quote_id` = `x1`.`zoho_id` ) 
	                                ) AS g ON ( g.reference = d.location_name AND g.product_id = a.product_id ) 
                                WHERE d.location_name = @container ORDER BY d.location_name"
            ' The container name is passed as a parameter, not joined into the SQL text.
            callGetAlmacenBySearch.Parameters.AddWithValue("@container", container)

            ds_product_location_selected = _GetDataSet(callGetAlmacenBySearch, "ds_product_location_selected")

            recordcount = ds_product_location_selected.Tables(0).Rows.Count

            ' When nothing is found, the search box stays editable, but
            ' ds_product_location_selected already holds the empty result.
            If recordcount <= 0 Then
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Exit Sub
            End If

            ' Pedimento and num_ralvenor for the header are taken from the first row only.
            PedimentoOrigenTxt.Text = ds_product_location_selected.Tables(0).Rows(0)("pedimento").ToString()
            NoRALVENORTxt.Text = ds_product_location_selected.Tables(0).Rows(0)("num_ralvenor").ToString()

            ' After a successful search the container box is locked, so the grid rows, the header
            ' fields and the suggestions all come from the same container.
            NoContenedorSearchTxt.ReadOnly = True
            LoadProductListSuggestBySku()
            LoadProductListSuggestBySellerSku()
            Exit Sub
        End If
    End Sub
    Private Sub TxtSearchSKU_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSKU.KeyDown
        ' Enter does nothing until a container has been loaded.
        If e.KeyCode = Keys.Return AndAlso ds_product_location_selected IsNot Nothing Then
            ' The start marker is empty and the end marker is " *". For the suggestion "123 *ABC
            ' -> REF", the part before " *" is the product id that the loop compares against.
            Dim skuSearch As String = ModelMain._ScrapBetween(TxtSearchSKU.Text, "", " *")

            ' The loop does not stop at the first match, so every row with that product_id is
            ' added. Pressing Enter again adds the same rows a second time.
            For i As Integer = 0 To ds_product_location_selected.Tables(0).Rows.Count - 1
                If skuSearch = ds_product_location_selected.Tables(0).Rows(i)("product_id").ToString() Then
                    ' The order of the array items must match the grid's column order. The literal
                    ' "0" and "0.00" entries fill the columns that are not taken from the query.
                    Dim arr() As String = {ds_product_location_selected.Tables(0).Rows(i)("product_id"), ds_product_location_selected.Tables(0).Rows(i)("seller_sku"), ds_product_location_selected.Tables(0).Rows(i)("product_name"), ds_product_location_selected.Tables(0).Rows(i)("quantity"), "0", ds_product_location_selected.Tables(0).Rows(i)("c4"), ds_product_location_selected.Tables(0).Rows(i)("c1"), ds_product_location_selected.Tables(0).Rows(i)("c2"), "0.00", ds_product_location_selected.Tables(0).Rows(i)("location_name"), ds_product_location_selected.Tables(0).Rows(i)("pedimento"), "0.00", ds_product_location_selected.Tables(0).Rows(i)("num_ralvenor"), ds_product_location_selected.Tables(0).Rows(i)("zoho_quote_id"), ds_product_location_selected.Tables(0).Rows(i)("product_zoho_id")}
                    Me.DataGridView1.Rows.Add(arr)
                Else
                End If
            Next
            ' The box is cleared and given focus again so the next product can be entered right
            ' away.
            TxtSearchSKU.Text = ""
            TxtSearchSKU.Focus()
        End If
    End Sub

    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        If e.KeyCode = Keys.Return AndAlso ds_product_location_selected IsNot Nothing Then
            ' Here the markers are "*" and " -". For the suggestion "ABC *123 -> REF", the text
            ' between them is "123", which is compared with product_id, just as in the SKU
            ' handler.
            Dim skuSearch As String = ModelMain._ScrapBetween(TxtSearchSellerSku.Text, "*", " -")

            For i As Integer = 0 To ds_product_location_selected.Tables(0).Rows.Count - 1
                If skuSearch = ds_product_location_selected.Tables(0).Rows(i)("product_id").ToString() Then
                    Dim arr() As String = {ds_product_location_selected.Tables(0).Rows(i)("product_id"), ds_product_location_selected.Tables(0).Rows(i)("seller_sku"), ds_product_location_selected.Tables(0).Rows(i)("product_name"), ds_product_location_selected.Tables(0).Rows(i)("quantity"), "0", ds_product_location_selected.Tables(0).Rows(i)("c4"), ds_product_location_selected.Tables(0).Rows(i)("c1"), ds_product_location_selected.Tables(0).Rows(i)("c2"), "0.00", ds_product_location_selected.Tables(0).Rows(i)("location_name"), ds_product_location_selected.Tables(0).Rows(i)("pedimento"), "0.00", ds_product_location_selected.Tables(0).Rows(i)("num_ralvenor"), ds_product_location_selected.Tables(0).Rows(i)("zoho_quote_id"), ds_product_location_selected.Tables(0).Rows(i)("product_zoho_id")}
                    Me.DataGridView1.Rows.Add(arr)
                Else
                End If
            Next
            TxtSearchSellerSku.Text = ""
            TxtSearchSellerSku.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the extraction. For each grid row it creates a sale order header and detail, then
    ''' posts a matching record to Zoho. Checks run first, and any failed check exits before
    ''' anything is written.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim callGetCustomerName As New MySqlCommand
        Dim customerid As Integer = CustomerIDCB.SelectedValue
        Dim saleOrderTypeId As Integer = SaleOrderTypeIDCB.SelectedValue
        Dim sale_order_id As Integer

        Dim num_contenedor As String = NoContenedorTxt.Text
        Dim pedimento As String = PedimentoOrigenTxt.Text

        ' The customer name is used only in the Zoho payload's customer field.
        callGetCustomerName.CommandText = "SELECT customer_name FROM customer WHERE customer_id = " & customerid & ";"
        Dim customername As String = _execScalar(callGetCustomerName)

        If customerid <= 0 Then
            MsgBox("Seleccione el cliente")
            Exit Sub
        End If

        Dim warehouse As Integer
        ' Only customer 1 can go on; every other customer gets the message and exits here. That
        ' customer must also pick a warehouse other than the placeholder 0.
        If customerid = 1 Then
            Try
                ' If SelectedValue cannot be turned into an Integer, that counts as no warehouse
                ' being chosen.
                warehouse = CustomerWarehouseIDCB.SelectedValue
            Catch ex As Exception
                MsgBox("Debe de selecionar un almacen")
                Exit Sub
            End Try
            If warehouse = 0 Then
                MsgBox("Debe de selecionar un almacen")
                Exit Sub
            End If
        Else
            MsgBox("Solo puede hacer extracciones de G1 en MX-Lormelix")
            Exit Sub
        End If
        ' Every requested quantity is checked before any row is written or posted.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If Not IsNumeric(DataGridView1.Rows(i).Cells("quantity_requested").Value) Then
                MsgBox("Escriba una cantidad valida")
                Exit Sub
            End If
        Next

        Dim Token As String = _RefreshZohoToken()
        ' The rate filled in by CustomerIDCB_SelectedValueChanged is read back from the text box
        ' and converted to Decimal. Every detail row receives this same rate.
        Dim tme As Decimal = TasaInterCoTXT.Text
        Dim warehouseId As String = Nothing
        If customerid = 1 Then
            warehouseId = CustomerWarehouseIDCB.SelectedValue.ToString()
        End If

        Dim quantity As Integer
        Dim product_id As Integer
        Dim c1 As Decimal
        Dim c2 As Decimal
        Dim c3 As Decimal
        Dim c4 As Decimal
        ' The string "0.00" converts to Decimal zero. Freight and insurance are posted as zero on
        ' every detail.
        Dim freight_cost_zero As Decimal = "0.00"
        Dim insurance_cost_zero As Decimal = "0.00"
        Dim zohoquoteid As String
        Dim zohoproduct_id As String
        Dim Payload As String
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' A new header is created inside the loop, so a grid with three rows produces three
            ' sale orders. Each of them has one detail and one Zoho record, all sharing the same
            ' container and pedimento.
            sale_order_id = _addSaleOrderHeader(customerid, saleOrderTypeId,
                                        1, "", num_contenedor, pedimento, warehouseId)
            ' Grid cell values are converted to the declared types when assigned.
            ' quantity_requested has already passed the IsNumeric check above.
            quantity = DataGridView1.Rows(i).Cells("quantity_requested").Value
            product_id = DataGridView1.Rows(i).Cells("product_id").Value
            c1 = DataGridView1.Rows(i).Cells("c1").Value
            c2 = DataGridView1.Rows(i).Cells("c2").Value
            c3 = DataGridView1.Rows(i).Cells("c3").Value
            c4 = DataGridView1.Rows(i).Cells("c4").Value
            zohoquoteid = DataGridView1.Rows(i).Cells("zoho_quote_id").Value
            zohoproduct_id = DataGridView1.Rows(i).Cells("zoho_product_id").Value
            ' This detail call takes the values just read from this grid row plus the shared rate,
            ' with zero freight, insurance and the two "0.00" amounts.
            _addSaleOrderDetail(sale_order_id, product_id, quantity, c1, c2, c3, c4, freight_cost_zero, insurance_cost_zero, tme, 1, "0.00", "0.00", zohoquoteid, zohoproduct_id)

            Dim dt As DateTime = DateTime.Now
            Dim format As String = "dd-MMMM-yyyy"
            ' The format gives the day, the full month name and the year. The replacements turn
            ' Spanish month names into English ones, so "dd-marzo-yyyy" becomes "dd-March-yyyy".
            ' When the culture already gives English names, nothing matches and the text is left
            ' unchanged.
            Dim deliveryDate As String = dt.ToString(format)
            deliveryDate = deliveryDate.Replace("enero", "January")
            deliveryDate = deliveryDate.Replace("febrero", "February")
            deliveryDate = deliveryDate.Replace("marzo", "March")
            deliveryDate = deliveryDate.Replace("abril", "April")
            deliveryDate = deliveryDate.Replace("mayo", "May")
            deliveryDate = deliveryDate.Replace("junio", "June")
            deliveryDate = deliveryDate.Replace("julio", "July")
            deliveryDate = deliveryDate.Replace("agosto", "August")
            deliveryDate = deliveryDate.Replace("septiembre", "September")
            deliveryDate = deliveryDate.Replace("octubre", "October")
            deliveryDate = deliveryDate.Replace("noviembre", "November")
            deliveryDate = deliveryDate.Replace("diciembre", "December")

            ' The JSON is built by joining strings. ov carries the new sale order id, seller_SKU
            ' carries the Zoho product id, q carries the quantity, and numero_cotizacion carries
            ' the Zoho quote id. type_order is fixed to "G1" and status to "Pendiente".
            Payload = "{
                                            ""data"": {
                                                ""ov"": " & sale_order_id & ",
                                                ""status"": ""Pendiente"",
                                                ""customer"": """ & customername & """,
                                                ""type_order"": ""G1"",
                                                ""num_contenedor"": """ & num_contenedor & """,
                                                ""pedimento"": """ & pedimento & """,
                                                ""ped_g1"": ""0"",
                                                ""igi"": 0.0,
                                                ""dta"": 0.0,
                                                ""iva"": 0.0,
                                                ""pedimento_tc"": 0.0,
                                                ""seller_SKU"": """ & zohoproduct_id & """,
                                                ""q"": " & quantity & ",
                                                ""fecha_creacion"": """ & deliveryDate & """,
                                                ""numero_cotizacion"": """ & zohoquoteid & """
                                            }
                                        }"
            ' One record is posted per grid row, right after that row's header and detail are
            ' written. If the loop stops partway, the earlier rows have already been written and
            ' posted.
            _AddZohoRecord("order-management", "extracciones_a4", Payload)
        Next
        MsgBox("Se crearon las extracciones correctamente")
        ' The form is closed only after every row has been written and posted.
        Dispose()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closes the form without saving anything.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reacts when the customer changes. For customer 1 it shows and fills the warehouse list,
    ''' loads the intercompany rate and recalculates c3 on the grid rows. For any other customer it
    ''' hides the warehouse controls.
    ''' </summary>
    Private Sub CustomerIDCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles CustomerIDCB.SelectedValueChanged
        Dim customerId As Integer
        Dim callgetWharehouse As New MySqlCommand
        ' While the data source is being bound, the combo can show the text
        ' "System.Data.DataRowView" instead of a name. That case and the placeholder are both
        ' treated as customer 0, so SelectedValue is read only for a real selection.
        If CustomerIDCB.Items.Count > 0 And CustomerIDCB.Text <> "System.Data.DataRowView" And CustomerIDCB.Text <> "--Elija una opcion--" Then
            customerId = CustomerIDCB.SelectedValue.ToString()
        Else
            customerId = 0
        End If

        If customerId = 1 Then
            CustomerWarehouseLabel.Visible = True
            CustomerWarehouseIDCB.Visible = True
            ' Only active locations with ids 4, 398 or 430 are listed, behind a placeholder whose
            ' id is 0. The data comes through _GetDataSetMX instead of _GetDataSet.
            callgetWharehouse.CommandText = "SELECT 0 as location_id, '--Elija una opcion--' as location_ref_name UNION SELECT location_id, reference AS location_ref_name FROM mu_v_locationinfo WHERE location_id in (4,398,430) AND warehouse_active = 1 order by 2;"
            Dim ds_warehouse_rec_list As DataSet = _GetDataSetMX(callgetWharehouse, "ds_warehouse_rec_list")

            ' LoadFlagLbl shows 0 while the warehouse list and the c3 values are being refreshed,
            ' and goes back to 1 once they are done.
            LoadFlagLbl.Text = 0
            With CustomerWarehouseIDCB
                .DataSource = ds_warehouse_rec_list.Tables(0)
                .DisplayMember = "location_ref_name"
                .ValueMember = "location_id"
                .SelectedIndex = 0
            End With
            'Traer la tasa Tasa_InterCo
            Dim callInterco As New MySqlCommand
            ' The rate comes from the configuration row named INTERCO_TME. The text box keeps it
            ' for Button1, and it is also used in the recalculation below.
            callInterco.CommandText = "select `value` FROM m_configuration where `name` = 'INTERCO_TME';"
            Dim interco As Decimal = _execScalar(callInterco)
            TasaInterCoTXT.Text = interco
            Dim cInvRalvenor As Decimal
            Dim cComercialConIntereco As Decimal
            ' Only rows already in the grid are recalculated. Rows added later keep the c3 that
            ' came with them.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Rows with no c2 value are skipped and keep their current c3.
                If IsDBNull(DataGridView1.Rows(i).Cells("c2").Value) Then
                    'Columna vacia c2
                    Continue For
                End If
                cInvRalvenor = DataGridView1.Rows(i).Cells("c2").Value
                ' c3 = c2 × (1 + rate) × 1.16. With c2 = 100 and a rate of 0.05, that is 100 ×
                ' 1.05 × 1.16 = 121.80, which is stored as the text "121.80".
                cComercialConIntereco = cInvRalvenor * (1 + interco) * 1.16
                DataGridView1.Rows(i).Cells("c3").Value = cComercialConIntereco.ToString(format:="N2")
            Next

            LoadFlagLbl.Text = 1
        Else
            ' The warehouse controls are hidden, but the values they already hold are not cleared.
            CustomerWarehouseLabel.Visible = False
            CustomerWarehouseIDCB.Visible = False
        End If
    End Sub

End Class
