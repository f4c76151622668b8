' Searches sales, mediation shipping details and shipping labels for a tracking number fragment,
' lists the matches in a grid, and lets the user open sale details or open or create a return from
' a row. Pressing Enter in the text box or clicking Button1 runs _search, which rebuilds the
' grid's twelve columns and binds the query result; Button2 empties the grid and the text box.
' CellFormatting and the double-click handler both depend on that layout: they read cells by the
' column names set in _search, and double-clicks are routed by the indexes 0 and 7. Changing the
' column order in _search therefore means changing the double-click handler too.
Imports MySql.Data.MySqlClient

Public Class ReturnSearchbyTrackingNumber
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TrackingNumberTxt.KeyPress
        ' Character 13 is the carriage return sent by the Enter key, so pressing Enter runs the
        ' same search as Button1; other keys are typed normally.
        If e.KeyChar = Convert.ToChar(13) Then
            _search()

        End If
    End Sub
    ''' <summary>
    ''' Runs the union query for the text in TrackingNumberTxt and rebuilds the grid from scratch,
    ''' or shows a message and leaves the grid empty when nothing matches.
    ''' </summary>
    Private Sub _search()
        Dim cmd As MySqlCommand = New MySqlCommand
        Dim dataset As DataSet
        Dim _trackingNumber As String = TrackingNumberTxt.Text

        ' Clearing the columns and unbinding first means a search with no results leaves an empty
        ' grid instead of the previous results.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' Three sources are merged: mediation shipping details, the sales view itself, and
        ' shipping labels. UNION drops rows that are identical across them. Rows from the first
        ' and third parts come from a LEFT JOIN, so their order columns can be NULL when no sale
        ' matches. id_return is the newest return for the order by date_created, or NULL if there
        ' is none. return_shipment_provider is the carrier of a mediation's return shipment, NULL in
        ' the other two parts.
        cmd.CommandText = "SELECT
	                        b.sale_order_id,
	                        b.reference_order_number,
	                        b.product_id,
	                        b.seller_sku, 
                            b.product_name,
                            b.supplier_name,
                            b.quantity,
	                            (
		                            SELECT
			                            `x1`.`id_return`
		                            FROM
			                            `return` `x1`
		                            WHERE
			                            (
				                            CONVERT (
					                            `x1`.`reference_order_number` USING utf8
				                            ) = `a`.`meli_oid`
			                            )
		                            ORDER BY
			                            `x1`.`date_created` DESC
		                            LIMIT 1
	                            ) AS `id_return`,
                            a.tracking_number,
                            b.mediation_status,
                            a.tracking_method AS return_shipment_provider
                            FROM
	                            m_melimediations_shipping_details a
                            LEFT JOIN mu_v_bitacoraventas_light b ON a.meli_oid = b.reference_order_number
                            WHERE
	                            a.tracking_number LIKE CONCAT('%', @trackingNumber, '%')

                            UNION
                            SELECT
	                            a.sale_order_id,
	                            a.reference_order_number,
	                            a.product_id,
	                            a.seller_sku,
	                            a.product_name,
	                            a.supplier_name,
	                            a.quantity,
	                            (
		                            SELECT
			                            `x1`.`id_return`
		                            FROM
			                            `return` `x1`
		                            WHERE
			                            (
				                            CONVERT (
					                            `x1`.`reference_order_number` USING utf8
				                            ) = `a`.`reference_order_number`
			                            )
		                            ORDER BY
			                            `x1`.`date_created` DESC
		                            LIMIT 1
	                            ) AS `id_return`,
	                            a.tracking_number,
                            a.mediation_status,
                            NULL AS return_shipment_provider
                            FROM
	                            mu_v_bitacoraventas_light a
                            WHERE
	                            a.tracking_number LIKE CONCAT('%', @trackingNumber, '%')

                            UNION

                            SELECT
	                            b.sale_order_id,
	                            b.reference_order_number,
	                            b.product_id,
	                            b.seller_sku,
	                            b.product_name,
	                            b.supplier_name,
	                            b.quantity,
	                            (
		                            SELECT
			                            `x1`.`id_return`
		                            FROM
			                            `return` `x1`
		                            WHERE
			                            (
				                            CONVERT (
					                            `x1`.`reference_order_number` USING utf8
				                            ) = `b`.`reference_order_number`
			                            )
		                            ORDER BY
			                            `x1`.`date_created` DESC
		                            LIMIT 1
	                            ) AS `id_return`,
	                            a.tracking_number,
                            b.mediation_status,
                            NULL AS return_shipment_provider
                            FROM
	                            shipping_label_info as a
                            LEFT JOIN mu_v_bitacoraventas_light as b on b.sale_order_id = a.sale_order_id
                            WHERE
	                            a.tracking_number LIKE CONCAT('%', @trackingNumber, '%')"
        ' The single parameter fills all three @trackingNumber references. Each part uses LIKE
        ' with % on both sides, so "1234" also matches "AB12345". An empty text box becomes '%%',
        ' which matches every non-NULL tracking number in all three sources.
        cmd.Parameters.AddWithValue("@trackingNumber", _trackingNumber)
        ' The table name "shipping_info" is passed along with the command; only Tables(0) of the
        ' returned set is read below.
        dataset = ModelMain._GetDataSet(cmd, "shipping_info")
        Dim count As Integer = dataset.Tables(0).Rows.Count

        If count > 0 Then

            ' With automatic columns turned off, only the twelve columns defined below are shown.
            ' Each one binds to a query column through DataPropertyName, so those names must match
            ' the query's column aliases.
            DataGridView1.AutoGenerateColumns = False
            ' Setting ColumnCount creates twelve plain text columns indexed 0 to 11. Index 0
            ' (sale_order_id) and index 7 (id_return) are the positions the double-click handler
            ' checks.
            DataGridView1.ColumnCount = 12
            DataGridView1.Columns(0).Name = "sale_order_id"
            DataGridView1.Columns(0).HeaderText = "#SOiD"
            DataGridView1.Columns(0).DataPropertyName = "sale_order_id"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(1).Name = "reference_order_number"
            DataGridView1.Columns(1).HeaderText = "PedidoCanal"
            DataGridView1.Columns(1).DataPropertyName = "reference_order_number"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "product_id"
            DataGridView1.Columns(2).HeaderText = "SKU"
            DataGridView1.Columns(2).DataPropertyName = "product_id"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).Name = "seller_sku"
            DataGridView1.Columns(3).HeaderText = "SellerSku"
            DataGridView1.Columns(3).DataPropertyName = "seller_sku"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "product_name"
            DataGridView1.Columns(4).HeaderText = "Item"
            DataGridView1.Columns(4).DataPropertyName = "product_name"
            ' NotSet lets the product name column follow the grid-wide autosize setting instead of
            ' fitting its displayed cells like the other columns.
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "supplier_name"
            DataGridView1.Columns(5).HeaderText = "PRoveedor"
            DataGridView1.Columns(5).DataPropertyName = "supplier_name"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "quantity"
            DataGridView1.Columns(6).HeaderText = "Cantidad"
            DataGridView1.Columns(6).DataPropertyName = "quantity"
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "id_return"
            DataGridView1.Columns(7).HeaderText = "#DevID"
            DataGridView1.Columns(7).DataPropertyName = "id_return"
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "tracking_number"
            DataGridView1.Columns(8).HeaderText = "TrackingNumber"
            DataGridView1.Columns(8).DataPropertyName = "tracking_number"
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "return_tracking_number"
            DataGridView1.Columns(9).HeaderText = "ReturnTrackingNumber"
            DataGridView1.Columns(9).DataPropertyName = "return_tracking_number"
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(9).ReadOnly = True

            DataGridView1.Columns(10).Name = "return_shipment_provider"
            DataGridView1.Columns(10).HeaderText = "return_shipment_provider"
            DataGridView1.Columns(10).DataPropertyName = "return_shipment_provider"
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(10).ReadOnly = True
            ' The provider column is hidden but kept, because the double-click handler reads it by
            ' name to pick the shipping provider type for a new return.
            DataGridView1.Columns(10).Visible = False

            DataGridView1.Columns(11).Name = "mediation_status"
            DataGridView1.Columns(11).HeaderText = "mediation_status"
            DataGridView1.Columns(11).DataPropertyName = "mediation_status"
            DataGridView1.Columns(11).ReadOnly = True
            ' The mediation status column is hidden but kept, because CellFormatting reads it to
            ' color each row's sale_order_id cell.
            DataGridView1.Columns(11).Visible = False

            ' Binding happens only after all columns are defined, so values fill the prepared
            ' columns by DataPropertyName.
            DataGridView1.DataSource = dataset.Tables(0)
        Else
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        End If

    End Sub

    ''' <summary>
    ''' Runs the same search as pressing Enter in the text box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        _search()
    End Sub

    ''' <summary>
    ''' Resets the screen. With the columns gone, CellFormatting finds no mediation_status column
    ''' and does nothing.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        TrackingNumberTxt.Text = ""
    End Sub

    ''' <summary>
    ''' Routes by column: a double-click on #DevID opens the row's latest return, or offers to
    ''' create one; a double-click on #SOiD opens the sale detail form. Other columns do nothing.
    ''' All values are read from CurrentRow by column name.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex() = 7 Then
            Dim returnId As Integer
            ' A NULL id_return means the subquery found no return for the order, so the user is
            ' offered to create one.
            If IsDBNull(DataGridView1.CurrentRow.Cells("id_return").Value) Then
                returnId = 0
                Dim showApply = MessageBox.Show("¿Desea crear una devolucion de este pedido?", "Aviso", MessageBoxButtons.YesNo)

                If showApply = DialogResult.No Then
                    Return
                End If

                ' product_id is NULL for rows from a LEFT JOIN part that found no sale, so there
                ' is nothing to base a return on.
                If IsDBNull(DataGridView1.CurrentRow.Cells("product_id").Value) Then
                    MessageBox.Show("Este pedido no tiene venta asociada", "Aviso")
                    Return
                End If
                ' These assignments rely on implicit conversion from the cell values to Integer
                ' and String.
                Dim _productId As Integer = DataGridView1.CurrentRow.Cells("product_id").Value
                Dim _sellerSku As String = DataGridView1.CurrentRow.Cells("seller_sku").Value
                Dim _referenceOrderNumber As String = DataGridView1.CurrentRow.Cells("reference_order_number").Value
                Dim _returnReasonType As Integer = 1
                Dim _trackingNumber As String = DataGridView1.CurrentRow.Cells("tracking_number").Value
                Dim _shippingProviderType As Integer

                ' Only mediation rows carry a provider. For the other two parts the cell holds
                ' DBNull, whose ToString gives an empty string, so those returns get the fallback
                ' type 4.
                Dim _returnReceivedStoreId As String = DataGridView1.CurrentRow.Cells("return_shipment_provider").Value.ToString

                ' InStr gives the 1-based position of the match, or 0 when there is none. The
                ' tests run in order, so the first match wins. For example, "FedEx Express" gives
                ' 1 before the Express test is reached, "DHL Express" gives 5, "UPS Ground" gives
                ' 8, and an empty string gives 4.
                If (InStr(1, _returnReceivedStoreId, "Fedex") > 0) Or (InStr(1, _returnReceivedStoreId, "FedEx") > 0) Then
                    _shippingProviderType = 1
                Else
                    If (InStr(1, _returnReceivedStoreId, "DHL") > 0) Or (InStr(1, _returnReceivedStoreId, "Express") > 0) Then
                        _shippingProviderType = 5
                    Else
                        If (InStr(1, _returnReceivedStoreId, "UPS") > 0) Or (InStr(1, _returnReceivedStoreId, "UPS") > 0) Then
                            _shippingProviderType = 8
                        Else

                            _shippingProviderType = 4

                        End If
                    End If
                End If
                ' Approver, status and receipt type are fixed values, as is the reason type 1
                ' above. Every return created from this screen gets the same ones.
                Dim _approvedById As Integer = 1
                Dim _returnStatusType As Integer = 5

                Dim _returnReceiptType As Integer = 7
                Dim _quantity As Integer = DataGridView1.CurrentRow.Cells("quantity").Value

                ' The comment text marks the return as created from this search and not entered by
                ' hand.
                Dim _comments As String = "Creada automaticamente"

                ' The new return's id replaces the 0 set above and is handed to ReturnsForm to
                ' open.
                returnId = ModelReturns._addReturn(_productId, _sellerSku, _referenceOrderNumber, _returnReasonType, _trackingNumber, _shippingProviderType,
                                      _approvedById, _returnStatusType, _returnReceiptType, _quantity, _comments)

                ' Disposing the default form instance makes the next access build a fresh form, so
                ' nothing from an earlier opening remains. SourceLBL and ReturnIdTXT are set on
                ' that fresh form before it is shown.
                ReturnsForm.Dispose()
                ReturnsForm.SourceLBL.Text = 0
                ReturnsForm.ReturnIdTXT.Text = returnId
                ReturnsForm.Show()


            Else
                ' An existing return is opened by its id without creating anything. The form is
                ' opened the same way as for a new return.
                returnId = DataGridView1.CurrentRow.Cells("id_return").Value
                ReturnsForm.Dispose()
                ReturnsForm.SourceLBL.Text = 0
                ReturnsForm.ReturnIdTXT.Text = returnId
                ReturnsForm.Show()
            End If

        ElseIf e.ColumnIndex() = 0 Then
            ' The detail form is disposed before the NULL check, so even a double-click on a row
            ' without a sale discards any earlier instance.
            SaleOrderDetailForm.Dispose()
            Dim _sale_order_id As Integer
            Dim _dataset As DataSet
            Dim cmd As MySqlCommand = New MySqlCommand

            ' A row from a LEFT JOIN part with no matching sale has a NULL sale_order_id.
            ' Such a row has no sale to show, so nothing is opened for it.
            If IsDBNull(DataGridView1.CurrentRow.Cells("sale_order_id").Value) Then
                Exit Sub
            End If
            _sale_order_id = DataGridView1.CurrentRow.Cells("sale_order_id").Value
            ' The grid holds only some of the sale's columns, so the full row is read again from
            ' the same view by sale_order_id.
            cmd.CommandText = "SELECT * FROM mu_v_bitacoraventas_light WHERE sale_order_id = " & _sale_order_id
            _dataset = ModelMain._GetDataSet(cmd, "sale_info")

            ' Only the first returned row is used to fill the form.
            SaleOrderDetailForm.SaleOrderDetailIdLBL.Text = _dataset.Tables(0).Rows(0).Item("sale_order_detail_id")
            SaleOrderDetailForm.CustomerIdLBL.Text = _dataset.Tables(0).Rows(0).Item("customer_id")
            SaleOrderDetailForm.ProductNameTxt.Text = _dataset.Tables(0).Rows(0).Item("product_name")
            SaleOrderDetailForm.SaleOrderStatusIdTxt.Text = _dataset.Tables(0).Rows(0).Item("sale_order_status_id")

            SaleOrderDetailForm.SaleOrderStatusNameTxt.Text = _dataset.Tables(0).Rows(0).Item("status_name")

            ' NULL fallbacks differ by field: the recipient shows "NA", the id number shows 0, and
            ' the reference order, carrier, tracking and shipping status fields are left empty.
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("shipping_recipient")) Then
                SaleOrderDetailForm.ShippingRecipientTxt.Text = "NA"
            Else
                SaleOrderDetailForm.ShippingRecipientTxt.Text = _dataset.Tables(0).Rows(0).Item("shipping_recipient")
            End If
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("shipping_id_number")) Then
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = 0
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = _dataset.Tables(0).Rows(0).Item("shipping_id_number")
            End If
            SaleOrderDetailForm.SODateAddTxt.Text = _dataset.Tables(0).Rows(0).Item("date_add").ToString()
            SaleOrderDetailForm.ProductIdTXT.Text = _dataset.Tables(0).Rows(0).Item("product_id")
            SaleOrderDetailForm.SellerSkuTxt.Text = _dataset.Tables(0).Rows(0).Item("seller_sku")
            SaleOrderDetailForm.SupplierNameTxt.Text = _dataset.Tables(0).Rows(0).Item("supplier_name")
            SaleOrderDetailForm.QuantityTxt.Text = _dataset.Tables(0).Rows(0).Item("quantity")
            SaleOrderDetailForm.SupplierIdTxt.Text = _dataset.Tables(0).Rows(0).Item("supplier_id")
            ' Both cost fields are always set to 0 here; the query's cost values, if any, are not
            ' used.
            SaleOrderDetailForm.CostTaxExcTxt.Text = 0
            SaleOrderDetailForm.CostTaxIncTxt.Text = 0
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("reference_order_number")) Then
                SaleOrderDetailForm.ReferenceOrderTxt.Text = ""
            Else
                SaleOrderDetailForm.ReferenceOrderTxt.Text = _dataset.Tables(0).Rows(0).Item("reference_order_number")
            End If

            ' The channel box is filled from customer_name.
            SaleOrderDetailForm.ChannelTxt.Text = _dataset.Tables(0).Rows(0).Item("customer_name")
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("carrier_name")) Then
                SaleOrderDetailForm.CarrierTxt.Text = ""
            Else
                SaleOrderDetailForm.CarrierTxt.Text = _dataset.Tables(0).Rows(0).Item("carrier_name")
            End If
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("tracking_number")) Then
                SaleOrderDetailForm.TrackingNumberTxt.Text = ""
            Else
                SaleOrderDetailForm.TrackingNumberTxt.Text = _dataset.Tables(0).Rows(0).Item("tracking_number")
            End If
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("ml_shipping_status")) Then
                SaleOrderDetailForm.ShippingStatus.Text = ""
            Else
                SaleOrderDetailForm.ShippingStatus.Text = _dataset.Tables(0).Rows(0).Item("ml_shipping_status")
            End If
            ' A NULL or 0 is_kit removes TabPage2 and sets isKitLBL to 0; any other value keeps
            ' the tab and sets it to 1. Because the form was just recreated, the tab is still
            ' there to remove.
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("is_kit")) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = 0
            Else
                If _dataset.Tables(0).Rows(0).Item("is_kit") = 0 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = 0
                Else
                    SaleOrderDetailForm.isKitLBL.Text = 1
                End If
            End If
            ' A count_items value that is NULL or at most 1 removes TabPage3 and sets isCartLBL to
            ' 0. A value of 3, for example, keeps the tab and sets isCartLBL to 1.
            If IsDBNull(_dataset.Tables(0).Rows(0).Item("count_items")) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = 0
            Else
                If _dataset.Tables(0).Rows(0).Item("count_items") <= 1 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = 0
                Else
                    SaleOrderDetailForm.isCartLBL.Text = 1
                End If
            End If

            SaleOrderDetailForm.SaleOrderIdTxt.Text = _sale_order_id
            ' Unlike ReturnsForm, this form opens modally, so the grid waits until it is closed.
            SaleOrderDetailForm.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Colors each row's sale_order_id cell from the hidden mediation_status value while the grid
    ''' paints.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        ' Header cells have a negative row index and have no status to read.
        If e.RowIndex >= 0 Then
            ' Formatting can fire while the grid has no columns, for example after a reset or
            ' while columns are rebuilt, and reading a missing column by name would fail.
            If DataGridView1.Columns("mediation_status") Is Nothing Then

                Exit Sub
            Else

                ' Convert.ToString turns DBNull into an empty string, so rows without a mediation
                ' status fall through to white.
                Dim _val As String = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("mediation_status").Value)
                ' Open claims or disputes are red, closed ones are yellow, and open or closed
                ' returns are blue. Any other status, including none, is white. Every row gets an
                ' explicit color, so a color never carries over when a row's value changes.
                If _val = "claim_opened" Or _val = "dispute_opened" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.IndianRed
                ElseIf _val = "claim_closed" Or _val = "dispute_closed" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightYellow
                ElseIf _val = "return_opened" Or _val = "return_closed" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightSkyBlue
                Else
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.White
                End If


            End If
        End If

    End Sub
End Class
