' Lets a user register new product returns or edit an existing one, reading lookups from MySQL and
' writing through ModelMain helpers. Load fills the combo boxes and then either prepares an empty
' form (SourceLBL holds 1) or loads the return whose id is in ReturnIdTXT into the fields and as
' the first grid row. Both branches enable or disable the product search controls from the user's
' warehouse_returns flag. After load, choosing a supplier fills autocomplete suggestions for the
' two search boxes, and Enter in either box turns the chosen suggestion into a grid row. Button1
' validates the header fields, then writes one return per grid row; when an edited return is saved
' in status 5, it also asks for a warehouse location and records a stock movement.
Imports MySql.Data.MySqlClient
Imports NPOI.HSSF.Record
Imports Telerik.WinControls.UI

Public Class ReturnsForm
    ''' <summary>
    ''' Read right after ReturnsLocationList.ShowDialog in the save handler; it starts at 0, and 0
    ''' is treated as no warehouse chosen.
    ''' </summary>
    Public selected_location_id As Integer = 0
    Private Sub ReturnsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' One command object is reused for the first five lookups. Only CommandText changes
        ' between them and no parameters are added, so nothing carries over from one query to the
        ' next.
        Dim scmd_channel As MySqlCommand = New MySqlCommand
        Dim ds_channel As DataSet
        Dim ds_reason As DataSet
        Dim ds_returntatus As DataSet
        Dim ds_merchandisestate As DataSet
        Dim ds_carrier As DataSet
        Dim ds_supplier As DataSet

        ' Channel has no placeholder row, so SelectedIndex 0 selects the first real channel in
        ' name order.
        scmd_channel.CommandText = "SELECT channel_id, channel_name FROM channel ORDER BY 2"
        ds_channel = ModelMain._GetDataSet(scmd_channel, "ds_channel_list")
        With CBChannel_id
            .DataSource = ds_channel.Tables(0)
            .DisplayMember = "channel_name"
            .ValueMember = "channel_id"
            .SelectedIndex = 0
        End With

        ' The UNION adds a placeholder row with id 0. The save handler treats 0 as nothing
        ' selected for carrier, reason and merchandise state, and for status only when editing.
        scmd_channel.CommandText = "SELECT 0 as 'carrier_id', '--Elija una opcion--' as 'carrier_name' UNION SELECT carrier_id, carrier_name FROM carrier ORDER BY 2"
        ds_carrier = ModelMain._GetDataSet(scmd_channel, "ds_carrier_list")
        With CBCarrier_id
            .DataSource = ds_carrier.Tables(0)
            .DisplayMember = "carrier_name"
            .ValueMember = "carrier_id"
            .SelectedIndex = 0
        End With

        ' Only statuses 1, 2 and 5 can be chosen. New returns are always saved as 1, and saving an
        ' edited return as 5 triggers location choice and stock entry.
        scmd_channel.CommandText = "SELECT 0 as 'id', '--Elija una opcion--' as 'return_status_name' UNION SELECT id, return_status_name FROM return_status WHERE id IN (1,2,5) ORDER BY 2"
        ds_returntatus = ModelMain._GetDataSet(scmd_channel, "ds_returnstatus_list")
        With ReturnStatusIdCB
            .DataSource = ds_returntatus.Tables(0)
            .DisplayMember = "return_status_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        scmd_channel.CommandText = "SELECT 0 as 'id', '--Elija una opcion--' as 'reason_name' UNION SELECT id, reason_name FROM return_reason ORDER BY 2"
        ds_reason = ModelMain._GetDataSet(scmd_channel, "ds_reason_list")
        With ReasonIdCB
            .DataSource = ds_reason.Tables(0)
            .DisplayMember = "reason_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        scmd_channel.CommandText = "SELECT 0 as 'id', '--Elija una opcion--' as 'merchandise_state_name' UNION SELECT id, merchandise_state_name FROM return_merchandise_state ORDER BY 2"
        ds_merchandisestate = ModelMain._GetDataSet(scmd_channel, "ds_merchandisestate_list")
        With MerchandiseStateIdCB
            .DataSource = ds_merchandisestate.Tables(0)
            .DisplayMember = "merchandise_state_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        ' Only active suppliers are offered, so product suggestions can only come from an active
        ' supplier.
        Dim scmd_supplier As New MySqlCommand
        scmd_supplier.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ds_supplier = ModelMain._GetDataSet(scmd_supplier, "ds_supplier_list")

        With CBSupplier_id
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        'Nuevo registro
        If SourceLBL.Text = 1 Then
            ' Without the warehouse_returns flag a new return cannot get products, and Button1 is
            ' disabled, so nothing can be saved.
            If ds_userinfo.Tables(0).Rows(0).Item("warehouse_returns") = 1 Then
                CBSupplier_id.Enabled = True
                TxtSearchSellerSku.Enabled = True
                TxtSearchProductName.Enabled = True
                DataGridView1.Enabled = True
            Else
                CBSupplier_id.Enabled = False
                TxtSearchSellerSku.Enabled = False
                TxtSearchProductName.Enabled = False
                DataGridView1.Enabled = False
                Button1.Enabled = False
            End If
        Else
            'Cargar informacion clickando en el registro
            Dim scmd_returninfo As New MySqlCommand
            Dim id_return As Integer
            Dim ds_returninfo As DataSet
            ' ReturnIdTXT must hold an integer. The view must return at least one row, because
            ' every read below takes Rows(0).
            id_return = ReturnIdTXT.Text
            scmd_returninfo.CommandText = "SELECT * FROM mu_v_returninfo WHERE id_return = " & id_return
            ds_returninfo = ModelMain._GetDataSet(scmd_returninfo, "return_info")

            ' SelectedValue picks the combo row whose id matches. This works only because the
            ' lists were bound above.
            CBChannel_id.SelectedValue = ds_returninfo.Tables(0).Rows(0).Item("channel_id")
            CBCarrier_id.SelectedValue = ds_returninfo.Tables(0).Rows(0).Item("carrier_id")

            ' Nullable text columns are checked with IsDBNull first, because converting DBNull to
            ' a String throws.
            If IsDBNull(ds_returninfo.Tables(0).Rows(0).Item("reference_order_number")) Then
                ReferenceOrderNumberTXT.Text = ""
            Else
                ReferenceOrderNumberTXT.Text = ds_returninfo.Tables(0).Rows(0).Item("reference_order_number")
            End If

            If IsDBNull(ds_returninfo.Tables(0).Rows(0).Item("tracking_number")) Then
                TrackingNumberTXT.Text = ""
            Else
                TrackingNumberTXT.Text = ds_returninfo.Tables(0).Rows(0).Item("tracking_number")
            End If

            ReturnStatusIdCB.SelectedValue = ds_returninfo.Tables(0).Rows(0).Item("current_status")
            ReasonIdCB.SelectedValue = ds_returninfo.Tables(0).Rows(0).Item("reason_id")
            MerchandiseStateIdCB.SelectedValue = ds_returninfo.Tables(0).Rows(0).Item("merchandise_state_id")
            If IsDBNull(ds_returninfo.Tables(0).Rows(0).Item("comments")) Then
                CommentsTXT.Text = ""
            Else
                CommentsTXT.Text = ds_returninfo.Tables(0).Rows(0).Item("comments")
            End If

            ' Cells follow the column order product_id, seller_sku, product_name, supplier_name,
            ' quantity. The save handler reads product_id, quantity and seller_sku by name, so the
            ' grid columns must keep those names. This becomes grid row 0, which the save handler
            ' treats as the return being edited.
            Dim myrow(4) As String
            myrow(0) = ds_returninfo.Tables(0).Rows(0).Item("product_id")
            myrow(1) = ds_returninfo.Tables(0).Rows(0).Item("seller_sku")
            myrow(2) = ds_returninfo.Tables(0).Rows(0).Item("product_name")
            myrow(3) = ds_returninfo.Tables(0).Rows(0).Item("supplier_name")
            myrow(4) = ds_returninfo.Tables(0).Rows(0).Item("quantity")
            DataGridView1.Rows.Add(myrow)

            ' When editing, search and grid are unlocked only for a flagged user and a return
            ' still in status 1 or 2; status 5 locks them. Button1 is disabled only when the flag
            ' is off, so a flagged user can still save a locked return.
            If ds_userinfo.Tables(0).Rows(0).Item("warehouse_returns") = 1 Then
                If ds_returninfo.Tables(0).Rows(0).Item("current_status") = 1 Or ds_returninfo.Tables(0).Rows(0).Item("current_status") = 2 Then
                    CBSupplier_id.Enabled = True
                    TxtSearchSellerSku.Enabled = True
                    TxtSearchProductName.Enabled = True
                    DataGridView1.Enabled = True
                Else
                    CBSupplier_id.Enabled = False
                    TxtSearchSellerSku.Enabled = False
                    TxtSearchProductName.Enabled = False
                    DataGridView1.Enabled = False
                End If
            Else
                CBSupplier_id.Enabled = False
                TxtSearchSellerSku.Enabled = False
                TxtSearchProductName.Enabled = False
                DataGridView1.Enabled = False
                Button1.Enabled = False
            End If
        End If
        ' Binding and positioning CBSupplier_id above raises SelectedValueChanged. The handler
        ' ignores those events until this label reads 1, so suggestions are loaded only for
        ' choices the user makes.
        LblLoadComplete.Text = 1
    End Sub
    Private Sub CBSupplier_id_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBSupplier_id.SelectedValueChanged
        If LblLoadComplete.Text = 1 Then
            ' Both suggestion lists are rebuilt for the chosen supplier. The placeholder gives
            ' supplier_id 0, which the query compares against active products' supplier_id.
            LoadProductListSuggestByProductName(CBSupplier_id.SelectedValue.ToString)
            LoadProductListSuggestBySellerSku(CBSupplier_id.SelectedValue.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Builds suggestions as "name *id -&gt; sku" from the supplier's active products. For example,
    ''' product 42 named Cable with sku AB1 gives "Cable *42 -&gt; AB1", and the Enter handler
    ''' passes "*" and " -" to _ScrapBetween to get the id back.
    ''' </summary>
    Private Sub LoadProductListSuggestByProductName(ByVal supplier_id As String)
        Dim scmd_product As New MySqlCommand
        Dim ds_product As DataSet
        Dim lcol As AutoCompleteStringCollection
        lcol = New AutoCompleteStringCollection()

        Dim x As Integer
        scmd_product.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku, a.cost_tax_inc, a.supplier_id, a.supplier_name FROM v_getProductListFull_2 AS a WHERE a.active = 1 AND a.supplier_id = @supplier_id"
        scmd_product.Parameters.AddWithValue("@supplier_id", supplier_id)
        ds_product = ModelMain._GetDataSet(scmd_product, "ds_product_list")
        ' Adds one suggestion per product row; an empty result leaves the collection empty.
        For x = 0 To ds_product.Tables(0).Rows.Count - 1
            lcol.Add((ds_product.Tables(0).Rows(x).Item("product_name").ToString & " *" & ds_product.Tables(0).Rows(x).Item("product_id").ToString & " -> " & ds_product.Tables(0).Rows(x).Item("seller_sku").ToString))
        Next
        With TxtSearchProductName
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = lcol
            .AutoCompleteMode = AutoCompleteMode.Suggest
        End With
    End Sub

    ''' <summary>
    ''' Runs the same query as the product-name list but puts the sku first, for example "AB1 *42
    ''' -&gt; Cable". The id still follows the asterisk, so both Enter handlers use the same
    ''' markers.
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku(ByVal supplier_id As String)
        Dim scmd_product As New MySqlCommand
        Dim ds_product As DataSet
        Dim lcol As AutoCompleteStringCollection
        lcol = New AutoCompleteStringCollection()

        Dim x As Integer
        scmd_product.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku, a.cost_tax_inc, a.supplier_id, a.supplier_name FROM v_getProductListFull_2 AS a WHERE a.active = 1 AND a.supplier_id = @supplier_id"
        scmd_product.Parameters.AddWithValue("@supplier_id", supplier_id)
        ds_product = ModelMain._GetDataSet(scmd_product, "ds_product_list")
        For x = 0 To ds_product.Tables(0).Rows.Count - 1
            lcol.Add((ds_product.Tables(0).Rows(x).Item("seller_sku").ToString & " *" & ds_product.Tables(0).Rows(x).Item("product_id").ToString & " -> " & ds_product.Tables(0).Rows(x).Item("product_name").ToString))
        Next
        With TxtSearchSellerSku
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = lcol
            .AutoCompleteMode = AutoCompleteMode.Suggest
        End With
    End Sub

    ''' <summary>
    ''' The search is by product id only, so the text must carry the id in the suggestion format.
    ''' The product is always added as a new row with quantity 1, even if it is already in the grid.
    ''' </summary>
    Private Sub TxtSearchProductName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchProductName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim scmd_product_info As New MySqlCommand
            Dim ds_product_info As DataSet
            Dim searched_id As String
            Dim products_found As Integer
            searched_id = ModelMain._ScrapBetween(TxtSearchProductName.Text, "*", " -")

            scmd_product_info.CommandText = "SELECT * FROM v_getProductListFull_2 WHERE product_id = @product_id"
            scmd_product_info.Parameters.AddWithValue("@product_id", searched_id)
            ds_product_info = ModelMain._GetDataSet(scmd_product_info, "ds_product_info")

            products_found = ds_product_info.Tables(0).Rows.Count
            ' With no match the grid is left unchanged and GroupBox3's caption becomes "0 Items".
            ' With a match the box is cleared and keeps focus for the next entry.
            If products_found <= 0 Then
                GroupBox3.Text = "0 Items"
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Else
                Dim myrow(4) As String
                myrow(0) = ds_product_info.Tables(0).Rows(0).Item("product_id")
                myrow(1) = ds_product_info.Tables(0).Rows(0).Item("seller_sku")
                myrow(2) = ds_product_info.Tables(0).Rows(0).Item("product_name")
                myrow(3) = ds_product_info.Tables(0).Rows(0).Item("supplier_name")
                myrow(4) = 1
                DataGridView1.Rows.Add(myrow)
                TxtSearchProductName.Text = ""
                TxtSearchProductName.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the product-name handler, for text picked from the sku suggestions.
    ''' </summary>
    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim scmd_product_info As New MySqlCommand
            Dim ds_product_info As DataSet
            Dim searched_id As String
            Dim products_found As Integer
            searched_id = ModelMain._ScrapBetween(TxtSearchSellerSku.Text, "*", " -")

            scmd_product_info.CommandText = "SELECT * FROM v_getProductListFull_2 WHERE product_id = @product_id"
            scmd_product_info.Parameters.AddWithValue("@product_id", searched_id)
            ds_product_info = ModelMain._GetDataSet(scmd_product_info, "ds_product_info")

            products_found = ds_product_info.Tables(0).Rows.Count
            If products_found <= 0 Then
                GroupBox3.Text = "0 Items"
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Else
                Dim myrow(4) As String
                myrow(0) = ds_product_info.Tables(0).Rows(0).Item("product_id")
                myrow(1) = ds_product_info.Tables(0).Rows(0).Item("seller_sku")
                myrow(2) = ds_product_info.Tables(0).Rows(0).Item("product_name")
                myrow(3) = ds_product_info.Tables(0).Rows(0).Item("supplier_name")
                myrow(4) = 1
                DataGridView1.Rows.Add(myrow)
                TxtSearchSellerSku.Text = ""
                TxtSearchSellerSku.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks channel, carrier, reference number and tracking number in that order; the first one
    ''' that fails shows a message and ends the save. Both numbers need at least 4 characters, so
    ''' tracking "123" is rejected and "1234" passes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim channel_id, carrier_id, return_status_id, reason_id, merchandise_state_id, quantity, return_id As Integer
        Dim reference_order_number, tracking_number, comments As String
        ' SelectedValue is converted to Integer implicitly, so a placeholder row yields 0.
        channel_id = CBChannel_id.SelectedValue
        carrier_id = CBCarrier_id.SelectedValue
        reference_order_number = ReferenceOrderNumberTXT.Text
        tracking_number = TrackingNumberTXT.Text
        return_status_id = ReturnStatusIdCB.SelectedValue
        reason_id = ReasonIdCB.SelectedValue
        merchandise_state_id = MerchandiseStateIdCB.SelectedValue
        comments = CommentsTXT.Text
        Dim grid_rows As Integer
        grid_rows = DataGridView1.Rows.Count

        If channel_id = 0 Then
            MsgBox("Seleccione el canal", MsgBoxStyle.Critical, "Error")
        ElseIf carrier_id = 0 Then
            MsgBox("Seleccione la paqueteria", MsgBoxStyle.Critical, "Error")
        ElseIf Len(reference_order_number) < 4 Then
            MsgBox("Escriba el numero de pedido de referencia para esta orden", MsgBoxStyle.Critical, "Error")
            ReferenceOrderNumberTXT.Focus()
        ElseIf Len(tracking_number) < 4 Then
            MsgBox("Escriba el numero de guia de retorno", MsgBoxStyle.Critical, "Error")
            TrackingNumberTXT.Focus()
        Else
            ' A truthy result from _CountTrackingNumber means the tracking number is a duplicate
            ' and stops the save. The check runs only for new returns.
            If SourceLBL.Text = 1 Then
                If _CountTrackingNumber(tracking_number) Then
                    MsgBox("Este numero de guia ya fue registrado", MsgBoxStyle.Critical, "Error")
                    TrackingNumberTXT.Focus()
                    Exit Sub
                End If
            End If

            ' New returns always start at status 1 whatever the combo shows. When editing, a real
            ' status must be chosen.
            If SourceLBL.Text = 1 Then
                return_status_id = 1
            Else
                If return_status_id = 0 Then
                    MsgBox("Seleccione el nuevo estatus", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
            End If

            ' Reason, merchandise state and at least one grid row are required. These checks run
            ' after the tracking-number lookup, so a duplicate is reported first.
            If reason_id = 0 Then
                MsgBox("Seleccione el motivo de la devolucion", MsgBoxStyle.Critical, "Error")
            ElseIf merchandise_state_id = 0 Then
                MsgBox("Seleccione el estado de la mercancia", MsgBoxStyle.Critical, "Error")
            ElseIf grid_rows <= 0 Then
                MsgBox("Debe agregar el producto que desea ingresar", MsgBoxStyle.Critical, "Error")
            Else
                Dim row_id, quantity_id, row_id_secuence As Integer
                Dim product_id_replacement As String
                ' Each grid row shares the header fields. In new mode each row becomes its own
                ' return through _addReturn, and the seller_sku cell is passed as
                ' product_id_replacement. return_id keeps the id from the last row processed.
                For x As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                    row_id_secuence = x
                    row_id = DataGridView1.Rows(x).Cells("product_id").Value
                    quantity_id = DataGridView1.Rows(x).Cells("quantity").Value
                    product_id_replacement = DataGridView1.Rows(x).Cells("seller_sku").Value
                    If SourceLBL.Text = 1 Then
                        return_id = _addReturn(row_id, product_id_replacement, reference_order_number, channel_id, tracking_number, carrier_id, return_status_id, reason_id, merchandise_state_id, quantity_id, comments)
                    Else
                        ' Row 0 is the return being edited. A product added while editing becomes a
                        ' return of its own, created as new returns are (status 1) and then saved below.
                        If x = 0 Then return_id = ReturnIdTXT.Text Else return_id = _addReturn(row_id, product_id_replacement, reference_order_number, channel_id, tracking_number, carrier_id, 1, reason_id, merchandise_state_id, quantity_id, comments)

                        ' An Exit Sub anywhere inside this loop keeps the rows already processed
                        ' saved and skips the final message and Dispose.
                        If return_status_id = 5 Then 'se adiciona como devuelto, modificar los datos afecta al stock
                            If ds_userinfo.Tables(0).Rows(0).Item("warehouse_changestock") = 1 Then

                                ' Merchandise state id 7 stops the whole save before any stock is
                                ' entered for this row.
                                If merchandise_state_id = 7 Then
                                    MsgBox("Favor de verificar el estado de la mercancia")
                                    Exit Sub
                                Else
                                    ' A return already in status 5 has its stock entered: saving it
                                    ' again keeps its location and moves no stock.
                                    Dim scmd_entered As New MySqlCommand("SELECT location_id FROM `return` WHERE current_status = 5 AND id_return = @id_return")
                                    scmd_entered.Parameters.AddWithValue("@id_return", return_id)
                                    Dim entered_location_id = ModelMain._execScalar(scmd_entered)
                                    ' A Nothing result is treated as not yet entered. This
                                    ' includes a row just created above with status 1, which then
                                    ' goes on to location choice.
                                    If entered_location_id IsNot Nothing Then
                                        _updReturn(return_id, row_id, product_id_replacement, reference_order_number, channel_id, tracking_number, carrier_id, return_status_id, reason_id, merchandise_state_id, quantity_id, comments, entered_location_id)
                                        Continue For
                                    End If
                                    ' The user picks the warehouse that receives the stock. A
                                    ' cancelled or empty choice leaves selected_location_id at 0
                                    ' and stops the save.
                                    ReturnsLocationList.ShowDialog()
                                    If selected_location_id = 0 Then
                                        MsgBox("No se selecciono ningun almacen", MsgBoxStyle.Critical, "Error")
                                        Exit Sub
                                    End If

                                    ' The chosen location is passed to _updReturn and also written
                                    ' to the return row directly. A stock movement of quantity_id
                                    ' units is then recorded at that location, with the return id
                                    ' as its reference.
                                    _updReturn(return_id, row_id, product_id_replacement, reference_order_number, channel_id, tracking_number, carrier_id, return_status_id, reason_id, merchandise_state_id, quantity_id, comments, selected_location_id)

                                    Dim scmd_updatereturnlocation As New MySqlCommand
                                    scmd_updatereturnlocation.CommandText = "UPDATE `return` SET location_id = " & selected_location_id & " WHERE id_return = " & return_id
                                    ModelMain._InsertUpdateData(scmd_updatereturnlocation)

                                    _ProductStockUpdate(row_id, quantity_id, 5, return_id, "Ingreso por devolucion", 18, selected_location_id, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")  '5 es el ID de devoluciones de stock_movement_type
                                End If

                            Else
                                MsgBox("No tiene privilegios para modificar el inventario (warehouse_changestock=0)")
                                Exit Sub
                            End If

                        Else
                            ' Statuses other than 5 update the return with location 0 and record
                            ' no stock movement.
                            _updReturn(return_id, row_id, product_id_replacement, reference_order_number, channel_id, tracking_number, carrier_id, return_status_id, reason_id, merchandise_state_id, quantity_id, comments, 0)
                        End If


                    End If

                Next

                ' Only the last row's return id is shown. Dispose then closes the form, so it
                ' cannot be reused after a save.
                MsgBox("Se guardo correctamente informacion: " & return_id, MsgBoxStyle.Information, "Devoluciones")
                Me.Dispose()
            End If
        End If
    End Sub

End Class
