' Shows and edits one product as a card. The product row and its summed inventory fill the text
' fields, and the stock per location, the publications and the kit lines fill three grids. The
' save handlers write the edits back through ModelProduct and ModelMain. TXTProductID.Text is the
' key that every loader and handler reads, and an id of 0 means a product not yet saved.
' LblLoadComplete.Text controls which tabs stay visible and whether supplier suggestions load.
' Load fills only the fields and the stock grid; _loadPublicationInfo and _loadKitItems are public
' and are not called by this class's own handlers.
Imports MySql.Data.MySqlClient

Public Class ProductFormfrm

    ''' <summary>
    ''' Fills the card from one product row and shows an error box when no row matches; in that case
    ''' the fields keep whatever they held before.
    ''' </summary>
    Public Sub _LoadProductInfo(product_id As String)
        Dim cmd As New MySqlCommand

        ' The LEFT JOIN keeps the product even when it has no product_location rows; then every
        ' fiscal column is NULL and total_inv is NULL. Inside the subquery each CASE adds a
        ' quantity only for its own warehouse or location, so each column is 0 rather than NULL
        ' for a product that has rows. total_inv adds four of these columns, so with 5 units in
        ' warehouse 33, 3 in warehouse 11 and none elsewhere it is 8.
        cmd.CommandText = "SELECT
                              `a`.`product_id` AS `product_id`,
                              `a`.`product_name` AS `product_name`,
                              `a`.`seller_sku` AS `seller_sku`,
                              `a`.`codebar` AS `codebar`,
                              `a`.`upc` AS `upc`,
                              `a`.`v_weight` AS `v_weight`,
                              `a`.`weight` AS `weight`,
                              `a`.`height` AS `height`,
                              `a`.`width` AS `width`,
                              `a`.`length` AS `length`,
                              `a`.`cost_tax_exc` AS `cost_tax_exc`,
                              `a`.`active` AS `active`,
                              (fiscal.InvFiscal_CTI+fiscal.InvFiscal_ALMEX+fiscal.InvFiscal_ALMEX2+fiscal.Toluca_Partes) as 'total_inv',
                              a.is_manufacturing
                            FROM `product` `a` 
                            # INVENTARIO FISCAL
                            LEFT JOIN (
                              SELECT
                                x.product_id,
                                SUM(CASE WHEN y.warehouse_id = 33 THEN x.quantity ELSE 0 END) as 'InvFiscal_CTI',
                                SUM(CASE WHEN y.warehouse_id = 11 THEN x.quantity ELSE 0 END) as 'InvFiscal_ALMEX',
                                SUM(CASE WHEN y.warehouse_id = 43 THEN x.quantity ELSE 0 END) as 'InvFiscal_ALMEX2',
                                SUM(CASE WHEN y.location_id = 4196 THEN x.quantity ELSE 0 END) as 'Toluca_Partes',
                                SUM(CASE WHEN y.location_id = 4589 THEN x.quantity ELSE 0 END) as 'Toluca_Produccion'
                              FROM product_location as x
                              INNER JOIN mu_v_locationinfo as y on y.location_id = x.location_id
                              GROUP BY x.product_id
                            ) as fiscal on fiscal.product_id = `a`.product_id
                            WHERE a.product_id = @product_id;"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_product_info")
        ' Only row 0 is read, even if the query returns more rows.
        Dim iRowCount As Integer = dsItem.Tables(0).Rows.Count
        If iRowCount > 0 Then

            TXTProductID.Text = product_id
            TXTProductName.Text = dsItem.Tables(0).Rows(0)("product_name")
            TXTSellerSku.Text = dsItem.Tables(0).Rows(0)("seller_sku")


            ' A NULL barcode is shown as "0", and the save handler writes that "0" back because it
            ' sends TXTBarCode.Text as it stands.
            If IsDBNull(dsItem.Tables(0).Rows(0)("codebar")) Then
                TXTBarCode.Text = "0"
            Else
                TXTBarCode.Text = dsItem.Tables(0).Rows(0)("codebar")
            End If

            ' The other fields Guardar writes back, so that saving keeps what is stored.
            WeightTXT.Text = dsItem.Tables(0).Rows(0)("weight").ToString
            HeightTXT.Text = dsItem.Tables(0).Rows(0)("height").ToString
            WidthTXT.Text = dsItem.Tables(0).Rows(0)("width").ToString
            LenghtTXT.Text = dsItem.Tables(0).Rows(0)("length").ToString
            TXTCostTaxExc.Text = dsItem.Tables(0).Rows(0)("cost_tax_exc").ToString
            ' The value is compared as text, so only a stored 1 checks the box; NULL or any other
            ' value leaves it unchecked.
            CheckBox1.Checked = dsItem.Tables(0).Rows(0)("active").ToString = "1"

            If IsDBNull(dsItem.Tables(0).Rows(0)("v_weight")) Then
                VWeightTXT.Text = "0"
            Else
                VWeightTXT.Text = dsItem.Tables(0).Rows(0)("v_weight")
            End If

            ' A NULL is_manufacturing counts as not manufacturing, and the BOM button is shown
            ' only for manufacturing products.
            Dim isManufacturing As Boolean = If(Not IsDBNull(dsItem.Tables(0).Rows(0)("is_manufacturing")) AndAlso CInt(dsItem.Tables(0).Rows(0)("is_manufacturing")) = 1, True, False)

            If isManufacturing Then
                isManufacturingChk.Checked = True
                BomBtn.Visible = True
            Else
                isManufacturingChk.Checked = False
                BomBtn.Visible = False
            End If

            ' Incoming quantity is not queried here and is always reset to 0.
            QtyIncomingTXT.Text = 0

            ' total_inv is NULL when the product has no product_location rows, so the available
            ' quantity is shown as 0.
            If IsDBNull(dsItem.Tables(0).Rows(0)("total_inv")) Then
                QtyAvailableTXT.Text = 0
            Else
                QtyAvailableTXT.Text = dsItem.Tables(0).Rows(0)("total_inv")
            End If


        Else
            MsgBox("No se encontraron resultados", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the stock grid from the id in TXTProductID.Text. Assigning that text to an Integer
    ''' converts it, so the field must hold a number.
    ''' </summary>
    Public Sub _loadStockInfo()
        ' Columns and the data source are cleared first, so that setting ColumnCount to 5 makes
        ' fresh columns and repeated calls do not pile up columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        Dim cmd As New MySqlCommand
        Dim product_id As Integer = TXTProductID.Text
        cmd.CommandText = "SELECT * FROM mu_v_product_to_location WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        ' The quantity filter must be appended before ORDER BY, or the SQL would have the WHERE
        ' condition after the ordering clause.
        If ChkView1.Checked Then
            cmd.CommandText &= " AND (quantity<>0)"
        End If
        cmd.CommandText &= " ORDER BY warehouse_name,location_name"
        Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_product_to_location")
        Dim iRowCount As Integer = dsItem.Tables(0).Rows.Count
        If iRowCount < 0 Then
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            ' With auto-generation off, only the five mapped columns are shown, even though the
            ' view returns every column.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 5
            '00 -> reference, location_name, quantity, date_creation, date_updated
            DataGridView1.Columns(0).Name = "reference"
            DataGridView1.Columns(0).HeaderText = "Referencia"
            DataGridView1.Columns(0).DataPropertyName = "reference"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(1).Name = "location_name"
            DataGridView1.Columns(1).HeaderText = "Ubicacion"
            DataGridView1.Columns(1).DataPropertyName = "location_name"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).Name = "quantity"
            DataGridView1.Columns(2).HeaderText = "Cantidad"
            DataGridView1.Columns(2).DataPropertyName = "quantity"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).Name = "date_creation"
            DataGridView1.Columns(3).HeaderText = "FechaCreacion"
            DataGridView1.Columns(3).DataPropertyName = "date_creation"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(4).Name = "date_updated"
            DataGridView1.Columns(4).HeaderText = "FechaActualizacion"
            DataGridView1.Columns(4).DataPropertyName = "date_updated"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            ' Binding comes after the columns are defined, so each DataPropertyName picks its
            ' field from the table.
            DataGridView1.DataSource = dsItem.Tables(0)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the publications grid. When there are no rows the grid stays cleared and GroupBox5
    ''' keeps its earlier caption.
    ''' </summary>
    Public Sub _loadPublicationInfo()
        DataGridView2.Columns.Clear()
        DataGridView2.DataSource = Nothing
        Dim cmd As New MySqlCommand
        Dim product_id As Integer = TXTProductID.Text
        cmd.CommandText = "SELECT * FROM mu_v_product_to_publicationinfo WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_product_to_publication_info")
        Dim iRowCount As Integer = dsItem.Tables(0).Rows.Count
        If iRowCount > 0 Then
            GroupBox5.Text = "Publicaciones: " & iRowCount
            DataGridView2.AutoGenerateColumns = False
            DataGridView2.ColumnCount = 5
            DataGridView2.Columns(0).Name = "channel_name"
            DataGridView2.Columns(0).HeaderText = "Canal"
            DataGridView2.Columns(0).DataPropertyName = "channel_name"
            DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(0).ReadOnly = True
            ' The two reference columns are not set ReadOnly, unlike the others, so the user can
            ' type in them.
            DataGridView2.Columns(1).Name = "reference1"
            DataGridView2.Columns(1).HeaderText = "Referencia 1"
            DataGridView2.Columns(1).DataPropertyName = "reference1"
            DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            DataGridView2.Columns(2).Name = "reference2"
            DataGridView2.Columns(2).HeaderText = "Referencia 2"
            DataGridView2.Columns(2).DataPropertyName = "reference2"
            DataGridView2.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(3).Name = "date_created"
            DataGridView2.Columns(3).HeaderText = "FechaCreacion"
            DataGridView2.Columns(3).DataPropertyName = "date_created"
            DataGridView2.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(3).ReadOnly = True
            ' The hidden id column is what DataGridView2_UserDeletingRow reads to delete the
            ' publication row.
            DataGridView2.Columns(4).Name = "id"
            DataGridView2.Columns(4).HeaderText = "id"
            DataGridView2.Columns(4).DataPropertyName = "id"
            DataGridView2.Columns(4).ReadOnly = True
            DataGridView2.Columns(4).Visible = False

            DataGridView2.DataSource = dsItem.Tables(0)
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this filters by supplier. It builds autocomplete entries from that
    ''' supplier's active products, each shaped "sku *id -&gt; name", for example "AB-1 *42 -&gt;
    ''' Cable". TxtSearchSellerSku_KeyDown later takes the id, 42, from between "*" and " -".
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku(supplier_id As String)

        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku, a.cost_tax_inc, a.supplier_id, a.supplier_name 
                            FROM v_getProductListFull_2 AS a WHERE a.active = 1 AND a.supplier_id = @supplier_id"
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_product_list")

        Dim coll As New AutoCompleteStringCollection()

        For i As Integer = 0 To dsItem.Tables(0).Rows.Count - 1
            coll.Add(dsItem.Tables(0).Rows(i)("seller_sku").ToString & " *" & dsItem.Tables(0).Rows(i)("product_id").ToString & " -> " & dsItem.Tables(0).Rows(i)("product_name").ToString)
        Next

        ' A new custom source replaces any list set by an earlier supplier choice.
        TxtSearchSellerSku.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSellerSku.AutoCompleteCustomSource = coll
        TxtSearchSellerSku.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Appends the product's stored kit lines to DataGridView3 without clearing it first, so
    ''' calling it twice shows every line twice.
    ''' </summary>
    Public Sub _loadKitItems(main_product_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT a.kit_id, a.product_id, a.kit_product_id, a.quantity, a.date_created, a.user_id, b.seller_sku, b.product_name, b.cost_tax_inc " &
                            " FROM product_kit AS a " &
                            " INNER JOIN v_getProductListFull_2 AS b ON a.kit_product_id = b.product_id " &
                            " WHERE a.product_id = @product_id"
        cmd.Parameters.AddWithValue("@product_id", main_product_id)

        Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_kit_items")
        Dim iRowCount As Integer = dsItem.Tables(0).Rows.Count
        If iRowCount > 0 Then
            Dim row(5) As String
            Dim summary_price_tax_in As Decimal
            For i As Integer = 0 To dsItem.Tables(0).Rows.Count - 1
                ' A component with no cost is shown with a cost of 0.
                If IsDBNull(dsItem.Tables(0).Rows(i)("cost_tax_inc")) Then
                    summary_price_tax_in = 0
                Else
                    summary_price_tax_in = dsItem.Tables(0).Rows(i)("cost_tax_inc")
                End If


                ' Rows.Add fills cells by position, so the grid's columns must follow this order:
                ' component id, sku, name, quantity, kit_id, cost. Button5 reads the same cells
                ' back by the names kit_product_id, kit_seller_sku, kit_quantity and kit_id.
                row = New String() {dsItem.Tables(0).Rows(i)("kit_product_id"), dsItem.Tables(0).Rows(i)("seller_sku"), dsItem.Tables(0).Rows(i)("product_name"), dsItem.Tables(0).Rows(i)("quantity"), dsItem.Tables(0).Rows(i)("kit_id"), summary_price_tax_in}
                DataGridView3.Rows.Add(row)
            Next
        End If

    End Sub


    ''' <summary>
    ''' When LblLoadComplete.Text is "0", the log, kits and publications tabs are removed before
    ''' anything loads.
    ''' </summary>
    Private Sub ProductFormfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If LblLoadComplete.Text = "0" Then
            TabControl1.TabPages.Remove(TabPage4) 'log
            TabControl1.TabPages.Remove(TabPage6) 'kits 
            TabControl1.TabPages.Remove(TabPage5) 'Publicaciones
        End If

        ' The id text is compared with a number, so it must be numeric; an id of 0 leaves the card
        ' empty for a new product.
        If TXTProductID.Text <> 0 Then
            _LoadProductInfo(TXTProductID.Text)
            _loadStockInfo()
        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Saving either inserts or updates, and then logs the action either way. Val reads the leading
    ''' number of each field, so "12.5kg" gives 12.5 and an empty field gives 0. With a cost of 250,
    ''' 290 is sent as the price with tax and 250 as the price without tax.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnUpdProductInfo.Click
        ' Id 0 creates the product; otherwise the card's fields overwrite it and the fields the card
        ' does not show are written back as stored. Cost is before tax; with tax it is 1.16 times.
        Dim cost As Decimal = Val(TXTCostTaxExc.Text)
        Dim active As Integer = If(CheckBox1.Checked, 1, 0)
        Dim result As String = "UPDATED"
        If TXTProductID.Text = 0 Then
            ' The new id returned here replaces 0 in the id field, so a second save updates this
            ' product instead of inserting another, and the log line below uses the new id.
            TXTProductID.Text = ModelProduct._addProduct(TXTProductName.Text, 1, "", TXTSellerSku.Text, TXTSellerSku.Text, TXTBarCode.Text, "", active, 0, 0, cost * 1.16, cost, 0, Val(VWeightTXT.Text), Val(WeightTXT.Text), Val(HeightTXT.Text), Val(LenghtTXT.Text), Val(WidthTXT.Text), MDIParent1.UserID_lbl.Text, cost * 1.16, cost, 0, 0)
            result = "INSERTED"
        Else
            Dim cmd As New MySqlCommand
            ' The stored row is read again so that type, part number, upc, category, supplier,
            ' price, discount, full costs and is_kit are passed back unchanged. Rows(0) requires
            ' that the product still exists.
            cmd.CommandText = "SELECT * FROM product WHERE product_id = @product_id"
            cmd.Parameters.AddWithValue("@product_id", TXTProductID.Text)
            Dim p As DataRow = ModelMain._GetDataSet(cmd, "ds_product").Tables(0).Rows(0)
            If Not ModelProduct._ProductFullUpdate(TXTProductName.Text, p("product_type_id"), "", p("partnumber"), TXTSellerSku.Text, TXTBarCode.Text, p("upc"), active, p("category_id"), p("supplier_id"), cost * 1.16, cost, p("default_price"), Val(VWeightTXT.Text), Val(WeightTXT.Text), Val(HeightTXT.Text), Val(LenghtTXT.Text), Val(WidthTXT.Text), MDIParent1.UserID_lbl.Text, TXTProductID.Text, p("full_cost_tax_inc"), p("full_cost_tax_exc"), p("discount"), p("is_kit")) Then
                ' The full update hides its error; name and cost still go through the simple update.
                result = "PARCIAL " & ModelProduct._PrductSimpleUpdate(TXTProductID.Text, cost * 1.16, TXTProductName.Text)
            End If
        End If
        ' The log entry stores "sku|name|cost" together with the result, which is "INSERTED",
        ' "UPDATED" or "PARCIAL " followed by the simple update's return value.
        ModelProduct._ProductChangeLog(TXTProductID.Text, TXTSellerSku.Text & "|" & TXTProductName.Text & "|" & cost, result, 0, Val(MDIParent1.UserID_lbl.Text))
        MsgBox("Se guardo correctamente la información: " & TXTProductID.Text & " (" & result & ")", MsgBoxStyle.Information, "Producto")
    End Sub

    ''' <summary>
    ''' Does something only when the id is 0: it asks for an id and puts focus in the id field.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If TXTProductID.Text <> 0 Then
        Else
            MsgBox("Escriba la referencia interna", MsgBoxStyle.Critical, "Error")
            TXTProductID.Select()
        End If

    End Sub

    Private Sub BtnOnHandUpd_Click(sender As Object, e As EventArgs) Handles BtnOnHandUpd.Click
        Dim f As New ProductStockUpdatefrm
        ' The dialog gets the product through its label before it is shown; ShowDialog blocks
        ' until the dialog closes, so the reload below sees its changes.
        f.ProductIDLBL.Text = TXTProductID.Text

        f.ShowDialog()
        ' The dialog refreshes the default card; this card may be another instance.
        _loadStockInfo()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Uses the default instance of the publication form, and this card's publications grid is
        ' not reloaded when it closes.
        ProductPublicationFormfrm.ProductIDLBL.Text = TXTProductID.Text
        ProductPublicationFormfrm.ShowDialog()


    End Sub

    ''' <summary>
    ''' Answering No cancels the row removal. Answering Yes deletes the stored publication that
    ''' matches both this product and the hidden id, and the grid then drops the row itself because
    ''' Cancel stays false.
    ''' </summary>
    Private Sub DataGridView2_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView2.UserDeletingRow

        Dim result As Integer = MessageBox.Show("¿Desea eliminar esta fila?", "Aviso", MessageBoxButtons.YesNo)

        'Check if the click was "no" 
        If result = DialogResult.No Then
            e.Cancel = True
            Return
        End If

        If result = DialogResult.Yes Then
            Dim id As Integer
            Dim product_id As Integer
            Dim ref1 As String
            Dim cmd As New MySqlCommand
            product_id = TXTProductID.Text
            id = e.Row.Cells("id").Value
            ref1 = e.Row.Cells("reference1").Value
            cmd.CommandText = "DELETE FROM product_to_publication WHERE product_id = @product_id AND id = @id"
            cmd.Parameters.AddWithValue("@product_id", product_id)
            cmd.Parameters.AddWithValue("@id", id)
            ModelMain._InsertUpdateData(cmd)
        End If


    End Sub


    Private Sub ProductFormfrm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub


    ''' <summary>
    ''' Suggestions load only once LblLoadComplete.Text is 1, so value changes before that, such as
    ''' while the combo box is being bound, do nothing.
    ''' </summary>
    Private Sub KitSupplierCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles KitSupplierCB.SelectedValueChanged
        If LblLoadComplete.Text = 1 Then
            LoadProductListSuggestBySellerSku(KitSupplierCB.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Enter turns the selected suggestion into a new kit line with quantity 1 and kit_id 0.
    ''' Button5 treats a kit_id of 0 as a line that is not yet saved.
    ''' </summary>
    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim product_id As String
            Dim cmd As New MySqlCommand
            ' The id is taken from between the "*" and " -" markers of the "sku *id -> name"
            ' suggestion format; text typed in any other shape gives no match.
            product_id = ModelMain._ScrapBetween(TxtSearchSellerSku.Text, "*", " -")
            cmd.CommandText = "SELECT * FROM v_getProductListFull_2 WHERE product_id = @product_id"
            cmd.Parameters.AddWithValue("@product_id", product_id)

            Dim dsItem As DataSet = ModelMain._GetDataSet(cmd, "ds_product_info")
            Dim iRowCount As Integer = dsItem.Tables(0).Rows.Count
            ' With no match, the counter caption reads "0 Items" and no line is added.
            If iRowCount <= 0 Then
                GroupBox3.Text = "0 Items"
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Return
            End If

            Dim summary_price_tax_in As Decimal
            If IsDBNull(dsItem.Tables(0).Rows(0)("cost_tax_inc")) Then
                summary_price_tax_in = 0
            Else
                summary_price_tax_in = dsItem.Tables(0).Rows(0)("cost_tax_inc")
            End If

            Dim row(5) As String
            row = New String() {dsItem.Tables(0).Rows(0)("product_id"), dsItem.Tables(0).Rows(0)("seller_sku"), dsItem.Tables(0).Rows(0)("product_name"), 1, 0, summary_price_tax_in}
            DataGridView3.Rows.Add(row)
            TxtSearchSellerSku.Text = ""
            TxtSearchSellerSku.Focus()


        End If
    End Sub

    ''' <summary>
    ''' Saves the kit lines in grid order. A line with kit_id 0 is inserted unless the component is
    ''' already in the kit, and its new kit_id is then read back into the grid, so saving again
    ''' updates that line instead of inserting it. Lines that already have a kit_id are updated.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim product_id As Integer
        Dim kit_product_id As Integer
        Dim kit_quantity As Integer
        Dim kit_id As Integer
        Dim kit_seller_sku As String
        Dim cmd As New MySqlCommand
        product_id = TXTProductID.Text
        For i As Integer = 0 To DataGridView3.Rows.Count - 1
            kit_product_id = DataGridView3.Rows(i).Cells("kit_product_id").Value
            kit_quantity = DataGridView3.Rows(i).Cells("kit_quantity").Value
            kit_id = DataGridView3.Rows(i).Cells("kit_id").Value
            kit_seller_sku = DataGridView3.Rows(i).Cells("kit_seller_sku").Value
            If DataGridView3.Rows(i).Cells("kit_id").Value = 0 Then
                If ModelProduct._existKit(product_id, kit_product_id) = False Then
                    ModelProduct._addKitProduct(product_id, kit_product_id, kit_quantity)
                    Dim cmdKit As New MySqlCommand
                    cmdKit.CommandText = "SELECT kit_id FROM product_kit WHERE product_id = @product_id AND kit_product_id = @kit_product_id"
                    cmdKit.Parameters.AddWithValue("@product_id", product_id)
                    cmdKit.Parameters.AddWithValue("@kit_product_id", kit_product_id)
                    Dim dsKit As DataSet = ModelMain._GetDataSet(cmdKit, "ds_kit_id")
                    If dsKit.Tables(0).Rows.Count > 0 Then
                        DataGridView3.Rows(i).Cells("kit_id").Value = dsKit.Tables(0).Rows(0)("kit_id").ToString
                    End If
                Else
                    ' A duplicate ends the save at this row: earlier rows are already written,
                    ' later rows are skipped, and is_kit is left unchanged.
                    MsgBox("Este item ya se encuentra en la lista: " & kit_seller_sku & "", Nothing, vbNullString)
                    Return
                End If

            Else
                ModelProduct._updKitProduct(kit_id, product_id, kit_product_id, kit_quantity)
            End If


        Next

        ' is_kit follows whether the grid holds any lines, so saving an empty grid turns the kit
        ' flag off.
        If DataGridView3.Rows.Count > 0 Then
            cmd.CommandText = "UPDATE product SET is_kit = 1 WHERE product_id = @product_id"
        Else
            cmd.CommandText = "UPDATE product SET is_kit = 0 WHERE product_id = @product_id"
        End If
        cmd.Parameters.AddWithValue("@product_id", product_id)

        ModelMain._InsertUpdateData(cmd)
        MsgBox("Se guardo correctamente la información", Nothing, vbNullString)

    End Sub

    ''' <summary>
    ''' Answering No cancels the removal. Answering Yes deletes by product and component id, so even
    ''' an unsaved line (kit_id 0) with a real component id issues a delete; only a component id of
    ''' 0 skips the call.
    ''' </summary>
    Private Sub DataGridView3_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView3.UserDeletingRow

        Dim result As Integer = MessageBox.Show("¿Desea eliminar esta linea?", "Aviso", MessageBoxButtons.YesNo)

        'Check if the click was "no" 
        If result = DialogResult.No Then
            e.Cancel = True
            Return
        End If

        If result = DialogResult.Yes Then
            Dim kit_product_id As Integer
            Dim product_id As Integer

            product_id = TXTProductID.Text
            kit_product_id = e.Row.Cells("kit_product_id").Value

            If kit_product_id <> 0 Then
                ModelProduct._delKitProduct(product_id, kit_product_id)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reloads stock with the new filter setting, but only when a product is loaded.
    ''' </summary>
    Private Sub ChkView1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkView1.CheckedChanged
        If TXTProductID.Text <> 0 Then
            _loadStockInfo()
        End If

    End Sub

    ''' <summary>
    ''' Opens the BOM list as a non-modal child of the same MDI parent, passing id, sku and name
    ''' through its text fields.
    ''' </summary>
    Private Sub BomBtn_Click(sender As Object, e As EventArgs) Handles BomBtn.Click

        Dim frm As New MOBomList
        frm.ProductIDTxt.Text = TXTProductID.Text
        frm.SellerSkuTxt.Text = TXTSellerSku.Text
        frm.ProductNameTxt.Text = TXTProductName.Text
        frm.MdiParent = Me.MdiParent
        frm.Show()

    End Sub
End Class
