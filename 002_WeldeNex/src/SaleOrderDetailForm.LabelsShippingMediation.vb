' Fills the shipping-label, shipping-address and mediation sections of the sale order detail form
' from MySQL queries run through _GetDataSet. The two label loaders query shipping_label_info for
' the order id typed in SaleOrderIdTxt. They differ only in the shipment_type filter (3 or 1) and
' in the grid they fill. _loadShippingInfo copies the first row of the order's view into the
' shipping-instruction boxes, then mirrors those boxes into the shipper and warranty fields.
' _loadMediationinfo fills the mediation fields and grid, then ends by calling
' _loadMediationCustomerServiceInfo with the same reference number. When the shipping or mediation
' lookup returns no row, the matching tab page is removed by key from WarrantyStateTxt.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.Extractor
Partial Public Class SaleOrderDetailForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists labels with shipment_type 3 for the current order, newest first, in
    ''' WarrantyDataGridView. Columns and data source are cleared first, so reloading never stacks a
    ''' second set of columns on the first. With zero rows the method returns right after the query,
    ''' leaving the grid empty and without columns.
    ''' </summary>
    Sub _loadWarrantyLabels()
        WarrantyDataGridView.Columns.Clear()
        WarrantyDataGridView.DataSource = Nothing

        Dim sqlSelect = New MySqlCommand
        Dim dsOrderItems As DataSet
        Dim iRow As Integer
        ' Assigning the text box's string to an Integer relies on implicit conversion, so
        ' non-numeric text throws here before any query runs. A value such as 1520 is then written
        ' directly into the WHERE clause below.
        Dim i As Integer = SaleOrderIdTxt.Text
        ' The INNER JOIN keeps only labels whose user_id has a matching user row, so the grid can
        ' show user_fullname. The shipment_type value is the only thing that separates this list
        ' from the one built by _loadForwardLabels.
        sqlSelect.CommandText = "SELECT
	                        a.`key`,
	                        a.sale_order_id,
	                        a.tracking_number,
	                        a.carrier_name,
	                        a.service_type,
	                        a.shipment_cost,
	                        a.user_id,
	                        a.date_created,
	                        c.user_fullname
                        FROM
	                        shipping_label_info AS a
                        INNER JOIN `user` AS c ON a.user_id = c.user_id
                        WHERE
	                        a.sale_order_id = " & i & " AND a.shipment_type = 3
                        ORDER BY
	                        a.date_created DESC"
        ' The query result is read only through Tables(0), so the table name given here is not
        ' used anywhere else in these methods.
        dsOrderItems = ModelMain._GetDataSet(sqlSelect, "returnlabel_info")
        iRow = dsOrderItems.Tables(0).Rows.Count

        If iRow > 0 Then
            ' Turning off auto-generation keeps key, sale_order_id and user_id, which the query
            ' also returns, out of the grid. Only the six columns defined below appear, each
            ' matched to its field through DataPropertyName.
            WarrantyDataGridView.AutoGenerateColumns = False
            ' Setting ColumnCount to 6 creates six blank text columns, which the following blocks
            ' configure by index 0 to 5.
            WarrantyDataGridView.ColumnCount = 6
            WarrantyDataGridView.Columns(0).Name = "carrier_name"
            WarrantyDataGridView.Columns(0).HeaderText = "Paqueteria"
            WarrantyDataGridView.Columns(0).DataPropertyName = "carrier_name"
            WarrantyDataGridView.Columns(0).ReadOnly = True
            ' DisplayedCells sizes this column to the cells currently visible, so its width
            ' follows the data once the grid is bound.
            WarrantyDataGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            WarrantyDataGridView.Columns(0).Resizable = DataGridViewTriState.True

            WarrantyDataGridView.Columns(1).Name = "service_type"
            WarrantyDataGridView.Columns(1).HeaderText = "Servicio"
            WarrantyDataGridView.Columns(1).DataPropertyName = "service_type"
            WarrantyDataGridView.Columns(1).ReadOnly = True
            WarrantyDataGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            WarrantyDataGridView.Columns(1).Resizable = DataGridViewTriState.True

            WarrantyDataGridView.Columns(2).Name = "tracking_number"
            WarrantyDataGridView.Columns(2).HeaderText = "NoGuia"
            WarrantyDataGridView.Columns(2).DataPropertyName = "tracking_number"
            WarrantyDataGridView.Columns(2).ReadOnly = True
            WarrantyDataGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            WarrantyDataGridView.Columns(2).Resizable = DataGridViewTriState.True

            WarrantyDataGridView.Columns(3).Name = "shipment_cost"
            WarrantyDataGridView.Columns(3).HeaderText = "Costo"
            WarrantyDataGridView.Columns(3).DataPropertyName = "shipment_cost"
            WarrantyDataGridView.Columns(3).ReadOnly = True
            WarrantyDataGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            WarrantyDataGridView.Columns(3).Resizable = DataGridViewTriState.True

            WarrantyDataGridView.Columns(4).Name = "date_created"
            WarrantyDataGridView.Columns(4).HeaderText = "FechaGarantia"
            WarrantyDataGridView.Columns(4).DataPropertyName = "date_created"
            WarrantyDataGridView.Columns(4).ReadOnly = True
            ' The date and user columns use AutoSizeMode None, so their width is fixed by the
            ' AutoResizeColumns call after binding, and the user can still drag them wider or
            ' narrower.
            WarrantyDataGridView.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            WarrantyDataGridView.Columns(4).Resizable = DataGridViewTriState.True

            WarrantyDataGridView.Columns(5).Name = "user_fullname"
            WarrantyDataGridView.Columns(5).HeaderText = "Usuario"
            WarrantyDataGridView.Columns(5).DataPropertyName = "user_fullname"
            WarrantyDataGridView.Columns(5).ReadOnly = True
            WarrantyDataGridView.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            WarrantyDataGridView.Columns(5).Resizable = DataGridViewTriState.True

            ' Binding comes after the columns are defined so that each column finds its field by
            ' DataPropertyName. If the grid were bound first with AutoGenerateColumns off, it
            ' would have no columns to show the data in.
            WarrantyDataGridView.DataSource = dsOrderItems.Tables(0)
            WarrantyDataGridView.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        Else

            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Same steps as _loadWarrantyLabels, but it filters on shipment_type 1 and fills
    ''' ForwardLabelsGridView. Its date column keeps the same "FechaGarantia" header. Zero rows
    ''' again leave the grid cleared and empty.
    ''' </summary>
    Sub _loadForwardLabels()
        ForwardLabelsGridView.Columns.Clear()
        ForwardLabelsGridView.DataSource = Nothing

        Dim sqlSelect = New MySqlCommand
        Dim dsOrderItems As DataSet
        Dim iRow As Integer
        ' The order id goes through the same implicit Integer conversion and the same
        ' concatenation into the SQL text as in _loadWarrantyLabels.
        Dim i As Integer = SaleOrderIdTxt.Text
        sqlSelect.CommandText = "SELECT
	                        a.`key`,
	                        a.sale_order_id,
	                        a.tracking_number,
	                        a.carrier_name,
	                        a.service_type,
	                        a.shipment_cost,
	                        a.user_id,
	                        a.date_created,
	                        c.user_fullname
                        FROM
	                        shipping_label_info AS a
                        INNER JOIN `user` AS c ON a.user_id = c.user_id
                        WHERE
	                        a.sale_order_id = " & i & " AND a.shipment_type = 1
                        ORDER BY
	                        a.date_created DESC"
        dsOrderItems = _GetDataSet(sqlSelect, "forwardlabel_info")
        iRow = dsOrderItems.Tables(0).Rows.Count

        If iRow > 0 Then
            ' Auto-generation is turned off here too, so only the six columns configured below are
            ' shown and the id fields from the query stay hidden.
            ForwardLabelsGridView.AutoGenerateColumns = False
            ForwardLabelsGridView.ColumnCount = 6
            ForwardLabelsGridView.Columns(0).Name = "carrier_name"
            ForwardLabelsGridView.Columns(0).HeaderText = "Paqueteria"
            ForwardLabelsGridView.Columns(0).DataPropertyName = "carrier_name"
            ForwardLabelsGridView.Columns(0).ReadOnly = True
            ForwardLabelsGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ForwardLabelsGridView.Columns(0).Resizable = DataGridViewTriState.True

            ForwardLabelsGridView.Columns(1).Name = "service_type"
            ForwardLabelsGridView.Columns(1).HeaderText = "Servicio"
            ForwardLabelsGridView.Columns(1).DataPropertyName = "service_type"
            ForwardLabelsGridView.Columns(1).ReadOnly = True
            ForwardLabelsGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ForwardLabelsGridView.Columns(1).Resizable = DataGridViewTriState.True

            ForwardLabelsGridView.Columns(2).Name = "tracking_number"
            ForwardLabelsGridView.Columns(2).HeaderText = "NoGuia"
            ForwardLabelsGridView.Columns(2).DataPropertyName = "tracking_number"
            ForwardLabelsGridView.Columns(2).ReadOnly = True
            ForwardLabelsGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ForwardLabelsGridView.Columns(2).Resizable = DataGridViewTriState.True

            ForwardLabelsGridView.Columns(3).Name = "shipment_cost"
            ForwardLabelsGridView.Columns(3).HeaderText = "Costo"
            ForwardLabelsGridView.Columns(3).DataPropertyName = "shipment_cost"
            ForwardLabelsGridView.Columns(3).ReadOnly = True
            ForwardLabelsGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            ForwardLabelsGridView.Columns(3).Resizable = DataGridViewTriState.True

            ForwardLabelsGridView.Columns(4).Name = "date_created"
            ForwardLabelsGridView.Columns(4).HeaderText = "FechaGarantia"
            ForwardLabelsGridView.Columns(4).DataPropertyName = "date_created"
            ForwardLabelsGridView.Columns(4).ReadOnly = True
            ForwardLabelsGridView.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ForwardLabelsGridView.Columns(4).Resizable = DataGridViewTriState.True

            ForwardLabelsGridView.Columns(5).Name = "user_fullname"
            ForwardLabelsGridView.Columns(5).HeaderText = "Usuario"
            ForwardLabelsGridView.Columns(5).DataPropertyName = "user_fullname"
            ForwardLabelsGridView.Columns(5).ReadOnly = True
            ForwardLabelsGridView.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ForwardLabelsGridView.Columns(5).Resizable = DataGridViewTriState.True

            ' Bound after the six columns exist, for the same reason as the warranty grid.
            ForwardLabelsGridView.DataSource = dsOrderItems.Tables(0)
            ForwardLabelsGridView.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        Else

            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' sale_order_id is untyped and is passed to the query as a parameter, not concatenated. Only
    ''' the first row returned by the view is read; any further rows for the same order are ignored.
    ''' </summary>
    Sub _loadShippingInfo(sale_order_id, product_id)
        Dim sqlSelect = New MySqlCommand
        ' The field names in this SELECT must match the names read further down, including
        ' shippinig_statecode spelled exactly as it is here.
        sqlSelect.CommandText = "SELECT a.sale_order_id,a.tracking_number,a.shipping_recipient,a.shipping_id_number,a.shipping_address1,a.shipping_address2,a.shipping_city,a.shipping_zipcode,a.shipping_phone,a.shipping_state,a.shippinig_statecode,a.shipping_neighborhood,a.shipping_municipality,a.comments,a.weight,a.height,a.width,a.length " &
        " FROM " &
        " v_getSaleOrderDetailList2 AS a " &
        " WHERE " &
        " a.sale_order_id = @sale_order_id"
        sqlSelect.Parameters.AddWithValue("@sale_order_id", sale_order_id)


        Dim dsItem As DataSet = _GetDataSet(sqlSelect, "shipping_info")
        Dim iRow As Integer = dsItem.Tables(0).Rows.Count

        ' Every field follows the same pattern: DBNull becomes an empty string, and any other
        ' value is assigned to Text through implicit conversion. For example, a NULL
        ' shipping_address2 clears TxtShippingAddress2 instead of keeping text left over from an
        ' earlier order.
        If iRow > 0 Then
            'SHIPPING INSTRUCTIONS
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_recipient")) Then
                TxtShippingRecipient.Text = ""
            Else
                TxtShippingRecipient.Text = dsItem.Tables(0).Rows(0)("shipping_recipient")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_address1")) Then
                TxtShippingAddress1.Text = ""
            Else
                TxtShippingAddress1.Text = dsItem.Tables(0).Rows(0)("shipping_address1")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_address2")) Then
                TxtShippingAddress2.Text = ""
            Else
                TxtShippingAddress2.Text = dsItem.Tables(0).Rows(0)("shipping_address2")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_zipcode")) Then
                TxtShippingPostalcode.Text = ""
            Else
                TxtShippingPostalcode.Text = dsItem.Tables(0).Rows(0)("shipping_zipcode")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_city")) Then
                TxtShippingCity.Text = ""
            Else
                TxtShippingCity.Text = dsItem.Tables(0).Rows(0)("shipping_city")
            End If

            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_state")) Then
                TxtShippingState.Text = ""
            Else
                TxtShippingState.Text = dsItem.Tables(0).Rows(0)("shipping_state")
            End If
            ' The state code goes into a label, not a text box, and is mirrored to
            ' ShipperStateCodeLBL further down.
            If IsDBNull(dsItem.Tables(0).Rows(0)("shippinig_statecode")) Then
                StateCodeLBL.Text = ""
            Else
                StateCodeLBL.Text = dsItem.Tables(0).Rows(0)("shippinig_statecode")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_neighborhood")) Then
                TxtShippingNeighborhood.Text = ""
            Else
                TxtShippingNeighborhood.Text = dsItem.Tables(0).Rows(0)("shipping_neighborhood")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_phone")) Then
                TxtShippingPhone.Text = ""
            Else
                TxtShippingPhone.Text = dsItem.Tables(0).Rows(0)("shipping_phone")
            End If

            If IsDBNull(dsItem.Tables(0).Rows(0)("shipping_phone")) Then
                TxtShippingPhone.Text = ""
            Else
                TxtShippingPhone.Text = dsItem.Tables(0).Rows(0)("shipping_phone")
            End If
            If IsDBNull(dsItem.Tables(0).Rows(0)("comments")) Then
                TxtComments.Text = ""
            Else
                TxtComments.Text = dsItem.Tables(0).Rows(0)("comments")
            End If

            ' The package dimensions and weight load the same way. A row with weight 2.5 and NULL
            ' height shows 2.5 and an empty height box.
            If IsDBNull(dsItem.Tables(0).Rows(0)("length")) Then
                LenghtTXT.Text = ""
            Else
                LenghtTXT.Text = dsItem.Tables(0).Rows(0)("length")
            End If

            If IsDBNull(dsItem.Tables(0).Rows(0)("width")) Then
                WidthTXT.Text = ""
            Else
                WidthTXT.Text = dsItem.Tables(0).Rows(0)("width")
            End If


            If IsDBNull(dsItem.Tables(0).Rows(0)("height")) Then
                HeightTXT.Text = ""
            Else
                HeightTXT.Text = dsItem.Tables(0).Rows(0)("height")
            End If

            If IsDBNull(dsItem.Tables(0).Rows(0)("weight")) Then
                WeightTXT.Text = ""
            Else
                WeightTXT.Text = dsItem.Tables(0).Rows(0)("weight")
            End If


            'LOAD SHIPPING TX

            ShipperNameTxt.Text = TxtShippingRecipient.Text
            ' The shipper fields, starting with ShipperNameTxt just above, are copied from the
            ' instruction boxes just filled, not from the data row. They therefore inherit the
            ' same empty-string fallbacks, and this block must stay after those assignments.
            ShipperAddressLine1Txt.Text = TxtShippingAddress1.Text
            ShipperAddressLine2Txt.Text = TxtShippingAddress2.Text
            ShipperZipCodeTxt.Text = TxtShippingPostalcode.Text
            ShipperCityTxt.Text = TxtShippingCity.Text
            ShipperStateTxt.Text = TxtShippingState.Text
            ShipperNeighborhoodTxt.Text = TxtShippingNeighborhood.Text

            ShipperPhoneTxt.Text = TxtShippingPhone.Text
            ' The shipper address reference takes the order's comments text.
            ShipperAddressReferenceTxt.Text = TxtComments.Text
            ShipperStateCodeLBL.Text = StateCodeLBL.Text
            ShipperLengthTxt.Text = LenghtTXT.Text
            ShipperWidthTxt.Text = WidthTXT.Text
            ShipperHeightTxt.Text = HeightTXT.Text
            ShipperWeightTxt.Text = WeightTXT.Text

            ' The warranty section receives only the package dimensions and weight, not the
            ' address fields.
            WarrantyLengthTxt.Text = LenghtTXT.Text
            WarrantyWidthTxt.Text = WidthTXT.Text
            WarrantyHeightTxt.Text = HeightTXT.Text
            WarrantyWeightTxt.Text = WeightTXT.Text
        Else
            ' When the view returns no row for the order, the tab keyed "TabPage6" is removed from
            ' WarrantyStateTxt, and none of the shipping, shipper or warranty boxes is changed.
            Me.WarrantyStateTxt.TabPages.RemoveByKey("TabPage6")
        End If

    End Sub

    ''' <summary>
    ''' reference_order_number is untyped and is matched against meli_oid in both mediation tables,
    ''' always as a query parameter. The method has three parts: the claim fields, then the
    ''' shipping-detail grid, then the customer-service fields.
    ''' </summary>
    Sub _loadMediationinfo(reference_order_number)
        Dim sqlSelect = New MySqlCommand
        Dim sqlSelect2 = New MySqlCommand
        'LOAD MEDIATION
        sqlSelect.CommandText = "SELECT
                            a.meli_oid,
                            a.date_created,
                            a.date_claim_opened,
                            a.reason_claim_opened,
                            a.reason_id,
                            a.status_detail,
                            a.tags,
                            a.reason_detail,
                            a.`status`
                            FROM
                            m_melimediations AS a
                            WHERE
                            a.meli_oid = @reference_order_number"
        sqlSelect.Parameters.AddWithValue("@reference_order_number", reference_order_number)

        ' Only the first mediation row is used. Each non-null field is turned into text with
        ' ToString, so a date_claim_opened date appears in the current culture's date format.
        Dim ds1 As DataSet = _GetDataSet(sqlSelect, "mediation_info")
        Dim iRow As Integer = ds1.Tables(0).Rows.Count
        If iRow > 0 Then
            If IsDBNull(ds1.Tables(0).Rows(0)("status")) Then
                MediationStatusTxt.Text = ""
            Else
                MediationStatusTxt.Text = ds1.Tables(0).Rows(0)("status").ToString
            End If
            If IsDBNull(ds1.Tables(0).Rows(0)("date_claim_opened")) Then
                DateClaimOpenTxt.Text = ""
            Else
                DateClaimOpenTxt.Text = ds1.Tables(0).Rows(0)("date_claim_opened").ToString
            End If
            If IsDBNull(ds1.Tables(0).Rows(0)("reason_detail")) Then
                ReasonDetailTxt.Text = ""
            Else
                ReasonDetailTxt.Text = ds1.Tables(0).Rows(0)("reason_detail").ToString
            End If
            If IsDBNull(ds1.Tables(0).Rows(0)("reason_claim_opened")) Then
                ReasonClaimTxt.Text = ""
            Else
                ReasonClaimTxt.Text = ds1.Tables(0).Rows(0)("reason_claim_opened").ToString
            End If
            If IsDBNull(ds1.Tables(0).Rows(0)("tags")) Then
                MediationTagTxt.Text = ""
            Else
                MediationTagTxt.Text = ds1.Tables(0).Rows(0)("tags").ToString
            End If


        Else
            ' Without a mediation row the tab keyed "TabPage8" is removed. The method still goes
            ' on to fill the shipping-detail grid and the customer-service fields.
            Me.WarrantyStateTxt.TabPages.RemoveByKey("TabPage8")
        End If


        ' The grid is cleared before the new query so its five columns can be rebuilt from scratch
        ' on every call.
        DataGridViewMediation.Columns.Clear()
        DataGridViewMediation.DataSource = Nothing
        sqlSelect2.CommandText = "SELECT
                            b.type,
                            b.tracking_number,
                            b.tracking_method,
                            b.`status`,
                            b.sub_status
                            FROM
                            m_melimediations_shipping_details AS b
                            WHERE
                            b.meli_oid = @reference_order_number"
        ' The second command needs its own parameter object, because each MySqlCommand holds its
        ' own Parameters collection.
        sqlSelect2.Parameters.AddWithValue("@reference_order_number", reference_order_number)
        Dim ds2 As DataSet
        ds2 = _GetDataSet(sqlSelect2, "shipping_info")
        iRow = ds2.Tables(0).Rows.Count

        If iRow < 0 Then
            Exit Sub
        End If

        ' These five columns are built and bound even when the query returns zero rows, so the
        ' grid shows its headers over an empty table.
        DataGridViewMediation.AutoGenerateColumns = False
        DataGridViewMediation.ColumnCount = 5
        DataGridViewMediation.Columns(0).Name = "type"
        DataGridViewMediation.Columns(0).HeaderText = "TipoEnvio"
        DataGridViewMediation.Columns(0).DataPropertyName = "type"
        DataGridViewMediation.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewMediation.Columns(0).ReadOnly = True

        DataGridViewMediation.Columns(1).Name = "tracking_number"
        DataGridViewMediation.Columns(1).HeaderText = "TrackingNumber"
        DataGridViewMediation.Columns(1).DataPropertyName = "tracking_number"
        DataGridViewMediation.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewMediation.Columns(1).ReadOnly = True

        DataGridViewMediation.Columns(2).Name = "tracking_method"
        DataGridViewMediation.Columns(2).HeaderText = "Paqueria"
        DataGridViewMediation.Columns(2).DataPropertyName = "tracking_method"
        DataGridViewMediation.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewMediation.Columns(2).ReadOnly = True

        DataGridViewMediation.Columns(3).Name = "status"
        DataGridViewMediation.Columns(3).HeaderText = "Estatus"
        DataGridViewMediation.Columns(3).DataPropertyName = "status"
        DataGridViewMediation.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewMediation.Columns(3).ReadOnly = True

        DataGridViewMediation.Columns(4).Name = "sub_status"
        DataGridViewMediation.Columns(4).HeaderText = "SubEstatus"
        DataGridViewMediation.Columns(4).DataPropertyName = "sub_status"
        DataGridViewMediation.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewMediation.Columns(4).ReadOnly = True


        ' Binding after the columns are set up lets type, tracking_number, tracking_method, status
        ' and sub_status each find their column through DataPropertyName.
        DataGridViewMediation.DataSource = ds2.Tables(0)
        DataGridViewMediation.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text



        ' Called last, so the customer-service fields load with the same reference number whether
        ' or not a mediation row was found above.
        _loadMediationCustomerServiceInfo(reference_order_number)
    End Sub

    ''' <summary>
    ''' Reads only the newest customer-service record for the reference number, through ORDER BY
    ''' date_created DESC LIMIT 1. The INNER JOIN drops records whose user_id has no user row, so
    ''' the newest record with a known user is the one shown.
    ''' </summary>
    Sub _loadMediationCustomerServiceInfo(reference_order_number)
        Dim sqlSelect = New MySqlCommand
        sqlSelect.CommandText = "SELECT
                            a.`key`,
                            a.sale_order_id,
                            a.reference_order_number,
                            a.status_cs,
                            a.real_reason,
                            a.area_cs,
                            a.user_id,
                            a.date_created,
                            b.user_name
                            FROM
                            sale_order_mediation_customer_service AS a
                            INNER JOIN `user` AS b ON a.user_id = b.user_id 
                            WHERE reference_order_number = @reference_order_number ORDER BY date_created DESC LIMIT 1;"
        sqlSelect.Parameters.AddWithValue("@reference_order_number", reference_order_number)

        Dim ds1 As DataSet = _GetDataSet(sqlSelect, "mediation_cs_info")
        Dim iRow As Integer = ds1.Tables(0).Rows.Count

        ' With no record, the empty Else leaves the five fields untouched, so they keep whatever
        ' text they already had.
        If iRow > 0 Then
            If IsDBNull(ds1.Tables(0).Rows(0)("status_cs")) Then
                StatusCSTxt.Text = ""
            Else
                ' status_cs is assigned without ToString, relying on implicit conversion like the
                ' shipping fields. The other four fields use ToString explicitly.
                StatusCSTxt.Text = ds1.Tables(0).Rows(0)("status_cs")
            End If

            If IsDBNull(ds1.Tables(0).Rows(0)("real_reason")) Then
                RealReasonSCTxt.Text = ""
            Else
                RealReasonSCTxt.Text = ds1.Tables(0).Rows(0)("real_reason").ToString
            End If
            If IsDBNull(ds1.Tables(0).Rows(0)("area_cs")) Then
                AreaSCTxt.Text = ""
            Else
                AreaSCTxt.Text = ds1.Tables(0).Rows(0)("area_cs").ToString
            End If

            If IsDBNull(ds1.Tables(0).Rows(0)("user_name")) Then
                CreatedByTxt.Text = ""
            Else
                CreatedByTxt.Text = ds1.Tables(0).Rows(0)("user_name").ToString
            End If

            ' date_created goes through ToString, so the text follows the current culture's date
            ' format and is not reformatted.
            If IsDBNull(ds1.Tables(0).Rows(0)("date_created")) Then
                DateCreatedTxt.Text = ""
            Else
                DateCreatedTxt.Text = ds1.Tables(0).Rows(0)("date_created").ToString
            End If

        Else

        End If
    End Sub

End Class
