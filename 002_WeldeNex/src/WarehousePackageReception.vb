' Records packages scanned at the warehouse reception and, where it can, ties each one to a sale
' and a return. A scan typed into TrackingNumberTXT is given a carrier by its length and handed to
' _InsertPackageReception. It is then searched in three shipping sources, and the first matching
' row decides whether the reception is set to status 2, with _addReturn first creating a return
' when the order has none. After each scan, _clearAlerts, _contadores and _loadDataGrid reset the
' input and refresh the counters and grid, which cover only rows created since the start of the
' current day. All database access goes through _GetDataSet, _InsertUpdateData and _execScalar,
' each given a MySqlCommand built here.
Imports MerchantBLLWPF
Imports MySql.Data.MySqlClient

Public Class WarehousePackageReception
    ''' <summary>
    ''' Fills the grid and the counters as soon as the form opens, so the operator sees the day's
    ''' receptions before scanning anything.
    ''' </summary>
    Private Sub ReturnPackageReceip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call _loadDataGrid()
        Call _contadores()
    End Sub

    ''' <summary>
    ''' Acts only when Return is pressed, which a barcode scanner sends after the code. Other keys
    ''' pass through and just build up the text.
    ''' </summary>
    Private Sub TrackingNumberTXT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TrackingNumberTXT.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            Dim trackingNumber As String
            Dim mensajeria As String

            trackingNumber = TrackingNumberTXT.Text
            ' A return's tracking number has at least 4 characters (as ReturnsForm asks). An empty
            ' or shorter scan would be recorded and match any stored number containing it, so it
            ' is cleared and nothing else is done.
            If Len(trackingNumber) < 4 Then
                Call _clearAlerts()
                Exit Sub
            End If

            ' Picks the carrier from the length of the scan. A scan of 34 or more characters
            ' counts as Fedex and is cut to the 12 characters starting at index 22, so a
            ' 34-character barcode keeps its last 12 characters. Exactly 10 characters means DHL
            ' and exactly 22 means Estafeta. Any other length, such as a 12-character number typed
            ' by hand, falls to Otro.
            If Len(trackingNumber) >= 34 Then
                mensajeria = "Fedex"
                trackingNumber = trackingNumber.Substring(22, 12)
            ElseIf Len(trackingNumber) = 10 Then
                mensajeria = "DHL"
            ElseIf Len(trackingNumber) = 22 Then
                mensajeria = "Estafeta"
            Else
                mensajeria = "Otro"
            End If

            ' The reception is handed over before any lookup. A scan with no matching shipment
            ' therefore still reaches _InsertPackageReception and then stops at the empty-result
            ' branch below.
            Call _InsertPackageReception(trackingNumber, mensajeria)

            ' Verificar si es una devolucion que fue recibida antes de ser entregada a ML al comedor
            Dim Command As New MySqlCommand
            ' The parameter is bound once and stays on this Command, so the later UPDATE
            ' statements reuse it by changing only CommandText. For Fedex it holds the trimmed 12
            ' characters, the same value passed to _InsertPackageReception.
            Command.Parameters.AddWithValue("@trackingNumber", trackingNumber)
            ' Three lookups joined by UNION: mediation shipping details, the sales-log view
            ' itself, and shipping label info. Each matches the scan anywhere inside
            ' tracking_number and takes order data from the sales-log view. id_return is the most
            ' recently created return whose reference_order_number equals the order's.
            Command.CommandText = "SELECT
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
                            b.mediation_status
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
                            a.mediation_status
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
                            b.mediation_status
                            FROM
	                            shipping_label_info as a
                            LEFT JOIN mu_v_bitacoraventas_light as b on b.sale_order_id = a.sale_order_id
                            WHERE
	                            a.tracking_number LIKE CONCAT('%', @trackingNumber, '%')"

            ' Only the first row of the combined result is used below, even when the substring
            ' search matches several shipments.
            Dim reader = _GetDataSet(Command, "shipping_info")
            Dim count = reader.Tables(0).Rows.Count

            ' No match in any source leaves the reception as it was handed over, with no status
            ' change and no return.
            If count <= 0 Then
            Else
                ' The order already has a return, so the reception is only set to status 2. No
                ' second return is created.
                If Not IsDBNull(reader.Tables(0).Rows(0).Item("id_return")) Then
                    Command.CommandText = "UPDATE return_package_reception SET reception_status = 2 WHERE tracking_number = @trackingNumber"
                    _InsertUpdateData(Command)
                ElseIf IsDBNull(reader.Tables(0).Rows(0).Item("product_id")) Then
                    ' Without a sales-log row there is no order data, so the reception row is kept
                    ' as inserted and no return is created.
                Else
                    ' The return is built from the first row's product, SKU, order number and
                    ' quantity. These are the fields the LEFT JOIN leaves empty when there is no
                    ' sales-log row, which is why product_id was checked first.
                    Dim productId As Integer
                    productId = reader.Tables(0).Rows(0).Item("product_id")
                    Dim ean As String
                    ean = reader.Tables(0).Rows(0).Item("seller_sku")
                    Dim orderNumber As String
                    orderNumber = reader.Tables(0).Rows(0).Item("reference_order_number")
                    Dim quantity As Integer
                    Dim reasonId As Integer = 1
                    Dim trackingNumberNew As String = trackingNumber

                    Dim shippingCompanyPoint As Integer

                    ' These ids, together with reasonId, are the same for every return created
                    ' from this screen. Only the carrier point varies.
                    Dim warehouseId As Integer = 2
                    Dim typeReturnRequestId As Integer = 5
                    Dim idPostSale As Integer = 7
                    quantity = reader.Tables(0).Rows(0).Item("quantity")
                    Dim comments As String = "Creada automaticamente desde recepcion de paquetes"

                    ' mensajeria can only be Fedex, DHL, Estafeta or Otro at this point. Fedex
                    ' gives point 1, DHL gives 5, and Estafeta and Otro fall to 4.
                    If (InStr(1, mensajeria, "Fedex") > 0) Or (InStr(1, mensajeria, "FedEx") > 0) Then
                        shippingCompanyPoint = 1
                    ElseIf (InStr(1, mensajeria, "DHL") > 0) Or (InStr(1, mensajeria, "Express") > 0) Then
                        shippingCompanyPoint = 5
                    ElseIf (InStr(1, mensajeria, "UPS") > 0) Or (InStr(1, mensajeria, "UPS") > 0) Then
                        shippingCompanyPoint = 8
                    Else
                        shippingCompanyPoint = 4
                    End If

                    Dim idReturnNew As Integer
                    ' The return is created before the status update. If _addReturn fails, the
                    ' reception is not marked 2.
                    idReturnNew = _addReturn(productId, ean, orderNumber, reasonId, trackingNumberNew, shippingCompanyPoint, warehouseId, typeReturnRequestId, idPostSale, quantity, comments)
                    Command.CommandText = "UPDATE return_package_reception SET reception_status = 2 WHERE tracking_number = @trackingNumber"
                    _InsertUpdateData(Command)
                End If

            End If


            ' Runs after every non-short scan, whatever branch was taken. It empties and refocuses
            ' the box for the next scan, then reloads counters and grid so the new reception
            ' appears.
            Call _clearAlerts()
            Call _contadores()
            Call _loadDataGrid()
        End If
    End Sub

    ''' <summary>
    ''' Lets the operator discard a partial or wrong scan without submitting it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call _clearAlerts()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Columns and DataSource are cleared first so
    ''' repeated reloads don't stack extra columns. When today has no rows, the grid stays empty.
    ''' </summary>
    Private Sub _loadDataGrid()
        Dim Command As New MySqlCommand

        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        ' CURDATE() is midnight of the current day on the database server, so the grid restarts
        ' each day.
        Command.CommandText = "select * from mu_v_return_package_reception WHERE date_created>=CURDATE() order by date_created DESC;"
        Dim dr = _GetDataSet(Command, "reception_ds")
        Dim count = dr.Tables(0).Rows.Count


        If count <= 0 Then
        Else
            ' With automatic columns off, only these five view columns are shown. Each is bound
            ' through DataPropertyName and read-only.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 5

            DataGridView1.Columns(0).Name = "tracking_number"
            DataGridView1.Columns(0).HeaderText = "#Guia"
            DataGridView1.Columns(0).DataPropertyName = "tracking_number"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(0).ReadOnly = True


            DataGridView1.Columns(1).Name = "carrier_name"
            DataGridView1.Columns(1).HeaderText = "Paqueteria"
            DataGridView1.Columns(1).DataPropertyName = "carrier_name"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "status_name"
            DataGridView1.Columns(2).HeaderText = "Estatus"
            DataGridView1.Columns(2).DataPropertyName = "status_name"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "user_fullname"
            DataGridView1.Columns(3).HeaderText = "Usuario"
            DataGridView1.Columns(3).DataPropertyName = "user_fullname"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "date_created"
            DataGridView1.Columns(4).HeaderText = "Fecha/Hora"
            DataGridView1.Columns(4).DataPropertyName = "date_created"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            ' Binding comes after the columns are defined, so rows fill the five prepared columns
            ' by DataPropertyName.
            DataGridView1.DataSource = dr.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono sizes the columns to their headers alone as rows are bound
        End If
    End Sub

    ''' <summary>
    ''' Sets the five counters for today: the total and one per carrier label. Each counts distinct
    ''' tracking numbers, so a package scanned twice today counts once.
    ''' </summary>
    Private Sub _contadores()
        Dim Command As New MySqlCommand


        ' The same Command is reused for every counter by changing only its text. None of these
        ' queries take parameters.
        Command.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  return_package_reception WHERE date_created>= CURDATE();"
        Dim total As Integer

        total = _execScalar(Command)

        ' Se capturan y se actualizan los contadores

        If IsDBNull(total) = True Then
            TotalCountTXT.Text = 0
        Else
            TotalCountTXT.Text = total
        End If

        ''''''''''''''''''''''''''''''''''''''Fedex


        Command.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  return_package_reception WHERE date_created>= CURDATE() AND carrier_name = 'Fedex';"
        Dim totalFedex As Integer

        totalFedex = _execScalar(Command)

        ' Se capturan y se actualizan los contadores

        If IsDBNull(total) = True Then
            TotalFedexTxt.Text = 0
        Else
            TotalFedexTxt.Text = totalFedex
        End If

        ''''''''''''''''''''''''''''''''''''''DHL
        Command.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  return_package_reception WHERE date_created>= CURDATE() AND carrier_name = 'DHL';"
        Dim totalDHL As Integer

        totalDHL = _execScalar(Command)

        ' Se capturan y se actualizan los contadores

        If IsDBNull(total) = True Then
            TotalDHLTxt.Text = 0
        Else
            TotalDHLTxt.Text = totalDHL
        End If

        ''''''''''''''''''''''''''''''''''''''Estafeta
        Command.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  return_package_reception WHERE date_created>= CURDATE() AND carrier_name = 'ESTAFETA';"
        Dim totalEstafeta As Integer

        totalEstafeta = _execScalar(Command)

        ' Se capturan y se actualizan los contadores

        If IsDBNull(total) = True Then
            TotalEstafetaTxt.Text = 0
        Else
            TotalEstafetaTxt.Text = totalEstafeta
        End If

        ''''''''''''''''''''''''''''''''''''''Otros

        Command.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  return_package_reception WHERE date_created>= CURDATE() AND carrier_name = 'Otro';"
        Dim totalOtro As Integer

        totalOtro = _execScalar(Command)

        ' Se capturan y se actualizan los contadores

        If IsDBNull(total) = True Then
            TotalOtroTxt.Text = 0
        Else
            TotalOtroTxt.Text = totalOtro
        End If

    End Sub

    ''' <summary>
    ''' Moving focus back to the box makes the next scanner input land there without a click.
    ''' </summary>
    Private Sub _clearAlerts()
        TrackingNumberTXT.Text = ""
        TrackingNumberTXT.Focus()
    End Sub
End Class
