' Drives a packing station form where a worker scans a sale order number and then a shipping
' label. The form checks the label against the order and records the shipment. The sale order
' box's Enter handler looks the order up, fills the item grid and the expected tracking label,
' then locks itself and unlocks the tracking box. The tracking box stays read-only until a lookup
' succeeds, and its Enter handler reads that grid and label. After recording a shipment, the form
' resets both boxes and calls _getTotalShippedOrders to refresh today's counters, as Load and the
' clear button also do.
Imports System.ComponentModel.Design
Imports System.Data.Odbc
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports WeldeNex.ReportsController.Reports

Public Class WarehouseEmpaque

    ''' <summary>
    ''' Starts the form in its first step: cursor on the sale order box, tracking box locked,
    ''' counters loaded.
    ''' </summary>
    Private Sub WarehouseEmpaque_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.txtbox_sale_order_1.Focus()
        TrackingNumberTXT.ReadOnly = True
        Call _getTotalShippedOrders()
    End Sub

    ''' <summary>
    ''' On Enter, turns the typed sale order into a loaded order. Every rejection plays the alarm,
    ''' shows a message, clears the box and returns focus so the next scan starts fresh. Other keys
    ''' pass through untouched.
    ''' </summary>
    Private Sub txtbox_sale_order_1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_sale_order_1.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then
            Dim cont As Integer
            cont = 0
            Dim so As String
            so = txtbox_sale_order_1.Text
            ' Only one leading zero is removed, so 0045 becomes 045. The stripped value is used
            ' for the queries, while the shipment loop later reads the box text as typed.
            If so.StartsWith("0") Then
                so = so.Substring(1)
            End If
            ' The regex needs one or more digits and nothing else, so an empty box or any letter,
            ' sign or space is rejected here.
            If Not _validate_num(so) Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.Text = "Pedido Invalido"
                txtbox_sale_order_1.Text = ""
                txtbox_sale_order_1.Focus()
                Exit Sub
            End If
            ' At least three digits must remain after the zero strip: 012 becomes 12, which has
            ' length 2 and is rejected.
            If Len(so) <= 2 Or Not IsNumeric(so) Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.Text = "Pedido Invalido"
                txtbox_sale_order_1.Text = ""
                txtbox_sale_order_1.Focus()
                Exit Sub
            End If

            Dim mySearchCmd As New MySqlCommand
            Dim refNo As String
            Dim trackingNo As String

            ' The one parameter stays on the command while its text is swapped, so every query
            ' below filters by the same order.
            mySearchCmd.Parameters.AddWithValue("@sale_order_id", so)

            mySearchCmd.CommandText = "SELECT * FROM v_getSaleOrderDetailList2 WHERE sale_order_id = @sale_order_id"
            Dim ds_get_sale_detail_items As DataSet = _GetDataSet(mySearchCmd, "sale_order_detail")

            ' Shows how many shipping rows already exist for this order. The tracking handler
            ' writes one per item row, so an order already packed once with three items shows 3.
            mySearchCmd.CommandText = "SELECT COUNT(id) FROM m_order_shipping WHERE sale_order_id = @sale_order_id"
            Dim _getCount As Integer = _execScalar(mySearchCmd)
            ContadorLbl.Text = _getCount
            Dim DSnumRows As Integer
            DSnumRows = ds_get_sale_detail_items.Tables(0).Rows.Count
            ' An order with no rows in the view is refused before any row is read, which keeps the
            ' Rows(0) reads below from failing.
            If DSnumRows <= 0 Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.Text = "Pedido Invalido"
                txtbox_sale_order_1.Text = ""
                txtbox_sale_order_1.Focus()
                Exit Sub
            End If
            CustomerIDLBL.Text = ds_get_sale_detail_items.Tables(0).Rows(0).Item("customer_id")

            ' Customers 27 and 23 get fixed display names and take the expected tracking number
            ' from different places. Every other customer uses its own name and the header value.
            If ds_get_sale_detail_items.Tables(0).Rows(0).Item("customer_id") = 27 Then 'ML
                CustomerNameLBL.Text = "ML"

                refNo = ds_get_sale_detail_items.Tables(0).Rows(0).Item("reference_order_number")

                mySearchCmd.CommandText = "SELECT tracking_number FROM sale_order_header WHERE sale_order_id = @sale_order_id"
                trackingNo = _execScalar(mySearchCmd)

                ' A missing header value becomes "0", which the tracking handler reads as no
                ' expected number, so it skips the match check.
                If IsNothing(trackingNo) Or Len(trackingNo) <= 0 Then
                    trackingNo = "0"
                End If


                ' When the row is flagged as a tracking exception, the warranty record's tracking
                ' number replaces the header one.
                If ds_get_sale_detail_items.Tables(0).Rows(0).Item("tracking_number_exception") = 1 Then
                    mySearchCmd.CommandText = "select `tracking_number` from sale_order_warranty where `sale_order_id` = @sale_order_id"

                    trackingNo = _execScalar(mySearchCmd)

                    If IsNothing(trackingNo) Or Len(trackingNo) <= 0 Then
                        trackingNo = "0"
                    End If
                End If
            ElseIf ds_get_sale_detail_items.Tables(0).Rows(0).Item("customer_id") = 23 Then 'LN
                CustomerNameLBL.Text = "LN"
                refNo = ds_get_sale_detail_items.Tables(0).Rows(0).Item("reference_order_number")
                ' For this customer the header is not consulted; the expected number is "0" unless
                ' the warranty exception supplies one.
                trackingNo = "0"
                If ds_get_sale_detail_items.Tables(0).Rows(0).Item("tracking_number_exception") = 1 Then
                    mySearchCmd.CommandText = "select `tracking_number` from sale_order_warranty where `sale_order_id` = @sale_order_id"

                    trackingNo = _execScalar(mySearchCmd)

                    If IsNothing(trackingNo) Or Len(trackingNo) <= 0 Then
                        trackingNo = "0"
                    End If
                End If
            Else
                CustomerNameLBL.Text = ds_get_sale_detail_items.Tables(0).Rows(0).Item("customer_name")
                ' A null reference number becomes "0" instead of being assigned to the String
                ' directly.
                If IsDBNull(ds_get_sale_detail_items.Tables(0).Rows(0).Item("reference_order_number")) Then
                    refNo = "0"
                Else
                    refNo = ds_get_sale_detail_items.Tables(0).Rows(0).Item("reference_order_number")
                End If

                ' Here the header value is kept exactly as returned, with no "0" substitute.
                mySearchCmd.CommandText = "SELECT tracking_number FROM sale_order_header WHERE sale_order_id = @sale_order_id"
                trackingNo = _execScalar(mySearchCmd)
            End If

            ' This label holds the expected number that the tracking handler compares scans
            ' against.
            TrackingNumberLBL.Text = trackingNo
            If ds_get_sale_detail_items.Tables(0).Rows.Count <> 0 Then
                For Each dr As DataRow In ds_get_sale_detail_items.Tables(0).Rows
                    ' Values are added by position, so this array must follow the grid's column
                    ' order. The shipment loop later reads product_id and sale_order_detail_id
                    ' back by column name.
                    Dim arrayColumns() As String = {dr("product_id"), dr("seller_sku"), dr("product_name"), dr("quantity"), dr("sale_order_detail_id"), dr("product_cost_tax_exc")}
                    DataGridView1.Rows.Add(arrayColumns)
                    cont = cont + 1
                Next
                DataGridView1.AutoResizeColumns() ' Mono sizes the columns to their headers alone as rows are added
                GroupBox2.Text = "Total Items: " & cont
                ' Hands input over to the tracking box and locks the order box, so the loaded grid
                ' cannot be swapped before the label is scanned.
                txtbox_sale_order_1.ReadOnly = True
                TrackingNumberTXT.ReadOnly = False
                TrackingNumberTXT.Focus()


            Else
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.Text = "Pedido no se encontro"
                txtbox_sale_order_1.Text = ""
                txtbox_sale_order_1.Focus()
                txtbox_sale_order_1.ReadOnly = False
                TrackingNumberTXT.ReadOnly = True
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' On Enter, classifies the scanned label by length into a carrier, rejects duplicates and
    ''' mismatches, then records every grid item as shipped under that tracking number. Any early
    ''' exit leaves the order loaded so the worker can scan again.
    ''' </summary>
    Private Sub TrackingNumberTXT_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TrackingNumberTXT.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then

            Dim TrackingCodeValid As String
            Dim shippingGuia As String
            Dim validateGuia As String
            Dim trackingnumber As String
            Dim countshipping As Integer
            Dim arraySaleOrders As New ArrayList
            Dim arrayWarrantySO As New ArrayList
            Dim cmdOLSearch As New MySqlCommand

            shippingGuia = Me.TrackingNumberTXT.Text
            validateGuia = Me.TrackingNumberLBL.Text
            Dim userd As String
            userd = MDIParent1.UserID_lbl.Text

            ' Scans of 34 or more characters count as Fedex and keep the 12 characters starting at
            ' index 22. For a 34-character scan that is its last 12; for a longer one, the
            ' trailing characters are dropped. This length test runs first.
            If Len(shippingGuia) >= 34 Then
                TrackingCodeValid = "Fedex"
                shippingGuia = shippingGuia.Substring(22, 12)
                trackingnumber = shippingGuia

                cmdOLSearch.Parameters.AddWithValue("@tracking_number", trackingnumber)
                ' A tracking number already present in m_order_shipping, under any order, is
                ' refused.
                cmdOLSearch.CommandText = "SELECT COUNT(id) FROM m_order_shipping WHERE tracking_number = @tracking_number"
                countshipping = _execScalar(cmdOLSearch)

                If countshipping > 0 Then
                    My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                    TrackingNumberTXT.BackColor = Color.Red
                    TrackingNumberTXT.SelectAll()
                    ErrorLbl.Text = "Guia Duplicada"
                    Exit Sub
                End If

                ' When the lookup set an expected number, the extracted 12 characters must equal
                ' it exactly; with "0", any label passes.
                If validateGuia <> "0" Then
                    If shippingGuia = validateGuia Then
                        TrackingNumberTXT.BackColor = Color.Green
                        ErrorLbl.Text = ""
                    Else
                        My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        TrackingNumberTXT.BackColor = Color.Red
                        TrackingNumberTXT.SelectAll()
                        ErrorLbl.Text = "Guia Incorrecta"
                        Exit Sub
                    End If
                End If
            ElseIf Len(shippingGuia) = 10 Then
                TrackingCodeValid = "DHL"
                trackingnumber = shippingGuia
                cmdOLSearch.Parameters.AddWithValue("@tracking_number", trackingnumber)
                cmdOLSearch.CommandText = "SELECT COUNT(id) FROM m_order_shipping WHERE tracking_number = @tracking_number"
                countshipping = _execScalar(cmdOLSearch)

                If countshipping > 0 Then
                    My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                    TrackingNumberTXT.BackColor = Color.Red
                    TrackingNumberLBL.Select()
                    ErrorLbl.Text = "Guia Duplicada"
                    Exit Sub
                End If

                If validateGuia <> "0" Then
                    If shippingGuia = validateGuia Then
                        TrackingNumberTXT.BackColor = Color.Green
                        ErrorLbl.Text = ""
                    Else
                        If ds_userinfo.Tables(0).Rows(0).Item("printer1") = "1" Then
                            My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        Else
                            My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        End If

                        TrackingNumberTXT.BackColor = Color.Red
                        TrackingNumberLBL.Select()
                        ErrorLbl.Text = "Guia Invalida"
                        Exit Sub
                    End If
                End If
            ElseIf Len(shippingGuia) = 22 Then
                TrackingCodeValid = "ESTAFETA"
                trackingnumber = shippingGuia
                cmdOLSearch.Parameters.AddWithValue("@tracking_number", trackingnumber)
                cmdOLSearch.CommandText = "SELECT COUNT(id) FROM m_order_shipping WHERE tracking_number = @tracking_number"
                countshipping = _execScalar(cmdOLSearch)

                If countshipping > "0" Then
                    My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                    TrackingNumberTXT.BackColor = Color.Red
                    TrackingNumberLBL.Select()
                    ErrorLbl.Text = "Guia Duplicada"
                    Exit Sub
                End If

                If validateGuia <> "0" Then
                    If shippingGuia = validateGuia Then
                        TrackingNumberTXT.BackColor = Color.Green
                        ErrorLbl.Text = ""
                    Else
                        My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        TrackingNumberTXT.BackColor = Color.Red
                        TrackingNumberLBL.Select()
                        ErrorLbl.Text = "Guia Invalida"
                        Exit Sub
                    End If
                End If
            Else
                ' Any other length is stored as Otro with neither the duplicate check nor the
                ' expected-number comparison. For example, a 15-character scan is accepted even
                ' when the lookup found an expected number.
                trackingnumber = shippingGuia
                TrackingCodeValid = "Otro"
                TrackingNumberTXT.BackColor = Color.Green
                ErrorLbl.Text = ""
            End If

            ' For each item row, the status update runs before the shipping insert. The carrier
            ' text written here is what the per-carrier counters filter on.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                _updSaleOrderStatus(txtbox_sale_order_1.Text, DataGridView1.Rows(i).Cells("sale_order_detail_id").Value, 2)

                _InsertOrderShipped(txtbox_sale_order_1.Text, DataGridView1.Rows(i).Cells("sale_order_detail_id").Value, DataGridView1.Rows(i).Cells("product_id").Value, trackingnumber, TrackingCodeValid)
            Next

            ' Returns the form to the order-scan step.
            txtbox_sale_order_1.Text = ""
            TrackingNumberTXT.Text = ""
            txtbox_sale_order_1.Focus()
            TrackingNumberTXT.ReadOnly = True
            txtbox_sale_order_1.ReadOnly = False
            DataGridView1.Rows.Clear()

            TrackingNumberTXT.BackColor = Color.White

            ' Refreshes the counters so the shipment just written shows up.
            Call _getTotalShippedOrders()

        End If
    End Sub

    ''' <summary>
    ''' Abandons the current order and resets the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call _clearAlerts()
    End Sub

    ''' <summary>
    ''' Fills the daily counters and the recent-shipments grid; CURDATE() limits every query to rows
    ''' created since midnight of the database server's date. Counting DISTINCT tracking_number
    ''' makes a package count once however many item rows it has, so three items under one label add
    ''' 1.
    ''' </summary>
    Private Sub _getTotalShippedOrders()
        Dim cmdcount As New MySqlCommand
        cmdcount.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  m_order_shipping WHERE date_created>= CURDATE();"
        Dim contando As Integer
        contando = _execScalar(cmdcount)
        If IsDBNull(contando) = True Then
            TotalCountTXT.Text = 0
        Else
            TotalCountTXT.Text = contando
        End If

        ' Per-carrier counts only take rows whose batch is null or '0', so their sum can be lower
        ' than the total, which has no batch filter. Carrier names here must match the strings the
        ' tracking handler writes.
        cmdcount.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  m_order_shipping WHERE date_created>= CURDATE() AND carrier_name = 'Fedex' AND (batch IS NULL OR batch = '0');"
        Dim contandoFedex As Integer
        contandoFedex = _execScalar(cmdcount)
        If IsDBNull(contando) = True Then
            TotalFedexTxt.Text = 0
        Else
            TotalFedexTxt.Text = contandoFedex
        End If

        cmdcount.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  m_order_shipping WHERE date_created>= CURDATE() AND carrier_name = 'DHL' AND (batch IS NULL OR batch = '0');"
        Dim contandoDHL As Integer
        contandoDHL = _execScalar(cmdcount)
        If IsDBNull(contando) = True Then
            TotalDHLTxt.Text = 0
        Else
            TotalDHLTxt.Text = contandoDHL
        End If

        cmdcount.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  m_order_shipping WHERE date_created>= CURDATE() AND carrier_name = 'ESTAFETA' AND (batch IS NULL OR batch = '0');"
        Dim contandoEstafeta As Integer
        contandoEstafeta = _execScalar(cmdcount)
        If IsDBNull(contando) = True Then
            TotalEstafetaTxt.Text = 0
        Else
            TotalEstafetaTxt.Text = contandoEstafeta
        End If

        cmdcount.CommandText = "SELECT count(DISTINCT tracking_number) as contador FROM  m_order_shipping WHERE date_created>= CURDATE() AND carrier_name = 'Otro' AND (batch IS NULL OR batch = '0');"
        Dim contandoOtro As Integer
        contandoOtro = _execScalar(cmdcount)
        If IsDBNull(contando) = True Then
            TotalOtroTxt.Text = 0
        Else
            TotalOtroTxt.Text = contandoOtro
        End If

        ' Cleared first because this method runs again after each shipment and would otherwise
        ' stack rows.
        DataGridView2.Rows.Clear()
        ' The five most recent shipment rows of today, newest first. These are item rows, not
        ' packages, so one multi-item order can fill several lines.
        cmdcount.CommandText = "SELECT * FROM m_order_shipping WHERE date_created>=CURDATE() ORDER BY date_created DESC LIMIT 5"
        Dim ds_shipped_orders As DataSet = _GetDataSet(cmdcount, "count_order_ds")
        If ds_shipped_orders.Tables(0).Rows.Count <> 0 Then
            For Each dr As DataRow In ds_shipped_orders.Tables(0).Rows
                Dim arrayColumns() As String = {dr("sale_order_id"), dr("tracking_number"), dr("carrier_name")}
                DataGridView2.Rows.Add(arrayColumns)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Resets the inputs to the order-scan step and refreshes the counters. The tracking and
    ''' customer id labels and the item count keep their last text until the next lookup overwrites
    ''' them.
    ''' </summary>
    Private Sub _clearAlerts()
        txtbox_sale_order_1.Text = ""
        txtbox_sale_order_1.ReadOnly = False
        txtbox_sale_order_1.Focus()
        ErrorLbl.Text = ""
        TrackingNumberTXT.Text = ""
        TrackingNumberTXT.BackColor = Color.White
        TrackingNumberTXT.ReadOnly = True
        DataGridView1.Rows.Clear()
        CustomerNameLBL.Text = ""
        Call _getTotalShippedOrders()
    End Sub

    ''' <summary>
    ''' With ^\d+$ the whole string must be one or more digits, so an empty string returns False.
    ''' </summary>
    Private Function _validate_num(num As String) As Boolean
        Dim rx As Regex
        rx = New Regex("^\d+$")
        Dim m As Match
        m = rx.Match(num)
        Return m.Success
    End Function

End Class
