' Edits a single container record in a MySQL database and, once the container exists, shows its
' assigned purchase-order products, its payments and its attached documents. NewCont selects the
' mode: with 1, Load fills empty lookup lists and save inserts a new row; with 0, Load reads the
' container whose id is already in nbrContainerTxt and save updates it. Every read and write goes
' through the ModelMain helpers, and saving goes through WeldeNex.Container. The grids on the
' other tabs are rebuilt from the database each time their tab is selected. Attachments are stored
' as Base64 text, and downloading decodes that text back into a file on disk.
Imports System.IO
Imports System.IO.File
Imports MySql.Data.MySqlClient

Public Class ContainerForm
    ''' <summary>
    ''' Mode switch read by Load, the save button, the tab handler and the type-change handler: 1
    ''' (the default) creates a container, 0 edits the one whose id is in nbrContainerTxt.
    ''' </summary>
    Public NewCont As Integer = 1
    ''' <summary>
    ''' Used only to build the window title in edit mode.
    ''' </summary>
    Public nameCont As String
    ''' <summary>
    ''' When set to 1, a save is followed by PurchaseAssignContainer._Load so that form can show the
    ''' new or changed container.
    ''' </summary>
    Public addAssign As Integer = 0

    ''' <summary>
    ''' Both branches bind the same four lookup combos, and each list starts with a placeholder row
    ''' whose id is '0'. _Validate treats 0 as "nothing chosen". New mode selects the placeholders.
    ''' Edit mode first reads the container row, then selects that row's stored ids in the combos.
    ''' </summary>
    Private Sub ContainerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand()
        Dim ds_kindCont As DataSet = New DataSet()
        Dim ds_statusCont As DataSet = New DataSet()
        Dim ds_data As DataSet = New DataSet()
        Dim ds_warehouse As DataSet = New DataSet()
        Dim ds_company As DataSet = New DataSet()
        Dim kindContId, statusId As Integer
        Dim delivery_date, arrival_date, production_date As String

        If NewCont = 1 Then
            ' "0" marks a container that has not been saved yet; the upload handler refuses to
            ' attach documents while the box holds it.
            nbrContainerTxt.Text = "0"

            ' The literal '0' row is merged with the real types through UNION, so the id column
            ' holds text. The placeholder is therefore matched as a string, not as a number.
            cmd.CommandText = "SELECT '0' AS container_type_id, '--Elige una opcion--' AS description " &
                                  "UNION SELECT container_type_id, description FROM container_type;"
            ' Binding DataSource and setting SelectedIndex raise SelectedIndexChanged. The handler
            ' is detached here so the CBM lookup does not run while the list is still being
            ' filled.
            RemoveHandler KindContainerCbx.SelectedIndexChanged, AddressOf KindContainerCbx_SelectedIndexChanged
            ds_kindCont = ModelMain._GetDataSet(cmd, "ds_containerType")

            With KindContainerCbx
                .DataSource = ds_kindCont.Tables(0)
                .DisplayMember = "description"
                .ValueMember = "container_type_id"
                .SelectedIndex = 0
            End With

            cmd.CommandText = "SELECT '0' AS status_id, '--Elige una opcion--' AS status_name " &
                                  "UNION SELECT status_id, status_name FROM container_status;"
            ds_statusCont = ModelMain._GetDataSet(cmd, "ds_statusContainer")

            With ArrivalStatusCbx
                .DataSource = ds_statusCont.Tables(0)
                .DisplayMember = "status_name"
                .ValueMember = "status_id"
                .SelectedIndex = 0
            End With

            ' Only warehouses with the listed ids are offered. A stored warehouse id outside that
            ' list has no item to select.
            cmd.CommandText =
            "SELECT '0' AS warehouse_id, '--Elige una opcion--' AS reference UNION 
                                 SELECT warehouse_id, reference FROM warehouse WHERE warehouse_id IN (11, 28, 33)"
            ds_warehouse = ModelMain._GetDataSet(cmd, "ds_warehouse_list")

            With warehouseCbx
                .DataSource = ds_warehouse.Tables(0)
                .DisplayMember = "reference"
                .ValueMember = "warehouse_id"
                .SelectedIndex = 0
            End With

            cmd.CommandText =
                "SELECT '0' AS company_id, '--Elige una opcion--' AS company_name UNION 
                                 SELECT company_id, company_name FROM company"
            ds_company = ModelMain._GetDataSet(cmd, "ds_warehouse_list")

            With companyCbx
                .DataSource = ds_company.Tables(0)
                .DisplayMember = "company_name"
                .ValueMember = "company_id"
                .SelectedIndex = 0
            End With

            ' The purchase-order and payment tabs are removed because an unsaved container has no
            ' id to query them with. The documents tab stays, but uploading is blocked until the
            ' id is no longer "0".
            TabControl1.TabPages.Remove(TabPage2)
            TabControl1.TabPages.Remove(TabPage3)


        Else
            ' In edit mode the caller must have set nameCont for the title and nbrContainerTxt to
            ' the container id before the form loads.
            Text = "Contenedor: " & nameCont & "."

            cmd.CommandText = "SELECT
                                container_name,
                                departure_city,
                                CBM,
                                container_type_id,
                                status_id,
                                date_production,
                                date_delivery,
                                date_arrival,
                                warehouse_id,
                                company_id
                                FROM
                                container
                                WHERE
                                container_id = @container_id;"
            ' The id parameter is passed as the text of the box; the container_id comparison in
            ' SQL uses that value.
            cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
            ds_data = ModelMain._GetDataSet(cmd, "ds_dataContainer")

            ' Rows(0) assumes the id exists; when no row matches, this line throws before any
            ' field is filled.
            nameContainerTxt.Text = ds_data.Tables(0).Rows(0).Item("container_name").ToString()
            DepartureCityTxt.Text = ds_data.Tables(0).Rows(0).Item("departure_city").ToString()
            TotalCBMTxt.Text = ds_data.Tables(0).Rows(0).Item("CBM").ToString()
            ' A NULL column becomes "" through ToString, and Convert.ToInt32("") throws a
            ' FormatException. Both ids must therefore be present on the row.
            kindContId = Convert.ToInt32(ds_data.Tables(0).Rows(0).Item("container_type_id").ToString())
            statusId = Convert.ToInt32(ds_data.Tables(0).Rows(0).Item("status_id").ToString())
            production_date = ds_data.Tables(0).Rows(0).Item("date_production").ToString()
            delivery_date = ds_data.Tables(0).Rows(0).Item("date_delivery").ToString()
            arrival_date = ds_data.Tables(0).Rows(0).Item("date_arrival").ToString()

            ' The text is converted to Integer implicitly, so a NULL warehouse or company id fails
            ' here the same way.
            Dim warehouse_id As Integer = ds_data.Tables(0).Rows(0).Item("warehouse_id").ToString()
            Dim company_id As Integer = ds_data.Tables(0).Rows(0).Item("company_id").ToString()

            ' The lists are bound only after the container row has been read, because their
            ' selection comes from that row's ids.
            cmd.CommandText = "SELECT '0' AS container_type_id, '--Elige una opcion--' AS description " &
                                  "UNION SELECT container_type_id, description FROM container_type;"
            ds_kindCont = ModelMain._GetDataSet(cmd, "ds_containerType")

            With KindContainerCbx
                .DataSource = ds_kindCont.Tables(0)
                .DisplayMember = "description"
                .ValueMember = "container_type_id"
                ' The id is turned into a string so it can match the text ids the UNION produced.
                ' For example, type 3 is selected through "3".
                .SelectedValue = kindContId.ToString()
            End With

            cmd.CommandText = "SELECT '0' AS status_id, '--Elige una opcion--' AS status_name " &
                                  "UNION SELECT status_id, status_name FROM container_status;"
            ds_statusCont = ModelMain._GetDataSet(cmd, "ds_statusContainer")

            With ArrivalStatusCbx
                .DataSource = ds_statusCont.Tables(0)
                .DisplayMember = "status_name"
                .ValueMember = "status_id"
                .SelectedValue = statusId.ToString()
            End With

            cmd.CommandText =
                "SELECT '0' AS warehouse_id, '--Elige una opcion--' AS reference UNION
                                 SELECT warehouse_id, reference FROM warehouse WHERE warehouse_id IN (11, 28, 33)"
            ds_warehouse = ModelMain._GetDataSet(cmd, "ds_warehouse_list")

            With warehouseCbx
                .DataSource = ds_warehouse.Tables(0)
                .DisplayMember = "reference"
                .ValueMember = "warehouse_id"
                .SelectedValue = warehouse_id.ToString() ' the list's ids are text (UNION with '0')
            End With

            cmd.CommandText =
                "SELECT '0' AS company_id, '--Elige una opcion--' AS company_name UNION 
                                 SELECT company_id, company_name FROM company"
            ds_company = ModelMain._GetDataSet(cmd, "ds_warehouse_list")

            With companyCbx
                .DataSource = ds_company.Tables(0)
                .DisplayMember = "company_name"
                .ValueMember = "company_id"
                .SelectedValue = company_id.ToString()
            End With

            ' The dates pass through ToString and are parsed back with the current culture (through
            ' Value: Mono's DateTimePicker.Text takes only its own display format).
            DateProductionDtp.Value = CDate(production_date)
            DeliverDateDtp.Value = CDate(delivery_date)
            ArrivalDateDtp.Value = CDate(arrival_date)
        End If

        ' Reattaches the type handler so the user's later type choices can fill the maximum CBM.
        ' The handler still does nothing in edit mode because it checks NewCont.
        AddHandler KindContainerCbx.SelectedIndexChanged, AddressOf KindContainerCbx_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Returns False when any required field is empty or still on its placeholder, or when the
    ''' three dates are in a rejected order. Otherwise it returns True. SaveContainerBtn_Click
    ''' writes nothing unless this returns True.
    ''' </summary>
    Private Function _Validate() As Boolean

        ' The dates are read back from each picker's display text and parsed with the current
        ' culture.
        Dim dateProduction As DateTime = Convert.ToDateTime( _
                              DateProductionDtp.Text)
        Dim dateDelivery As DateTime = Convert.ToDateTime( _
                              DeliverDateDtp.Text)
        Dim dateArrival As DateTime = Convert.ToDateTime( _
                              ArrivalDateDtp.Text)

        Dim nameContainer, departureCity As String
        Dim kindCont, CBMTotal, statusCont, companyId As Integer

        nameContainer = nameContainerTxt.Text
        departureCity = DepartureCityTxt.Text
        ' SelectedValue is the text id from the list and is converted implicitly. The placeholder
        ' "0" becomes 0, which the check below rejects.
        kindCont = KindContainerCbx.SelectedValue
        Dim warehouseId As Integer = warehouseCbx.SelectedValue
        companyId = companyCbx.SelectedValue
        ' An empty box counts as 0 and fails validation. Non-integer text such as "12.5" throws in
        ' Convert.ToInt32 and does not return False.
        If TotalCBMTxt.Text = "" Then
            CBMTotal = 0
        Else
            CBMTotal = Convert.ToInt32(TotalCBMTxt.Text)
        End If
        statusCont = ArrivalStatusCbx.SelectedValue

        ' A CBM of 0 is rejected along with empty text and unchosen lists, so every container
        ' needs a positive capacity.
        If nameContainer = "" Or departureCity = "" Or kindCont = 0 Or CBMTotal = 0 Or statusCont = 0 Or
            warehouseId = 0 Or companyId = 0 Then
            Return False
        Else
            ' Rejects a delivery date that falls both before production and after arrival.
            ' Example: production 10 Jan, delivery 5 Jan, arrival 1 Jan gives False here.
            If dateDelivery < dateProduction And dateDelivery > dateArrival Then
                Return False
            ElseIf dateArrival < dateProduction And dateArrival < dateDelivery Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Loads the purchase-order products assigned to this container into the first grid. It then
    ''' computes space used and space left from their m3 values against the container's CBM. The
    ''' DataGridView1 delete handler calls it again after removing a row, so the totals stay
    ''' current.
    ''' </summary>
    Private Sub _AssignPurchaseOrder()

        Dim _cmd As New MySqlCommand
        Dim _ds As DataSet = New DataSet
        Dim amount As Integer

        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' The view is filtered by the id in nbrContainerTxt, so this tab only makes sense for a
        ' saved container.
        _cmd.CommandText = "SELECT * FROM ralvenor_v_container_oc_product WHERE container_id = @container_id;"
        _cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)

        _ds = ModelMain._GetDataSet(_cmd, "ds_containerOC")
        amount = _ds.Tables(0).Rows.Count
        GroupBox6.Text = "Resultado: " & amount & " registros"

        ' AutoGenerateColumns is turned off, so only the 24 columns defined below appear. Each
        ' column is bound to a view field through DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        ' Setting ColumnCount creates 24 plain text columns. They are then named and mapped by
        ' position, so the order below fixes the column order on screen.
        DataGridView1.ColumnCount = 24
        DataGridView1.Columns(0).Name = "purchase_order_id"
        DataGridView1.Columns(0).HeaderText = "#PO_ID"
        DataGridView1.Columns(0).DataPropertyName = "purchase_order_id"
        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).Name = "product_id"
        DataGridView1.Columns(1).HeaderText = "SKU"
        DataGridView1.Columns(1).DataPropertyName = "product_id"
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(2).Name = "seller_sku"
        DataGridView1.Columns(2).HeaderText = "seller_sku"
        DataGridView1.Columns(2).DataPropertyName = "seller_sku"
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(3).Name = "supplier_name"
        DataGridView1.Columns(3).HeaderText = "Proveedor"
        DataGridView1.Columns(3).DataPropertyName = "supplier_name"
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(4).Name = "product_name"
        DataGridView1.Columns(4).HeaderText = "NombreProducto"
        DataGridView1.Columns(4).DataPropertyName = "product_name"
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(5).Name = "quantity"
        DataGridView1.Columns(5).HeaderText = "Cantidad"
        DataGridView1.Columns(5).DataPropertyName = "quantity"
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(6).Name = "unit_cost_tax_exc"
        DataGridView1.Columns(6).HeaderText = "CostoU(USD)"
        DataGridView1.Columns(6).DataPropertyName = "unit_cost_tax_exc"
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(7).Name = "special_price"
        DataGridView1.Columns(7).HeaderText = "SUB"
        DataGridView1.Columns(7).DataPropertyName = "special_price"
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(8).Name = "exchange_type"
        DataGridView1.Columns(8).HeaderText = "TipoCambio"
        DataGridView1.Columns(8).DataPropertyName = "exchange_type"
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(9).Name = "total_usd"
        DataGridView1.Columns(9).HeaderText = "Total(USD)"
        DataGridView1.Columns(9).DataPropertyName = "total_usd"
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(10).Name = "total_mxn"
        DataGridView1.Columns(10).HeaderText = "Total(MXN)"
        DataGridView1.Columns(10).DataPropertyName = "total_mxn"
        DataGridView1.Columns(10).ReadOnly = True
        DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(11).Name = "payment_usd"
        DataGridView1.Columns(11).HeaderText = "Pagos(USD)"
        DataGridView1.Columns(11).DataPropertyName = "payment_usd"
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' The two payment columns stay bound but hidden, so their values remain in the row without
        ' being shown.
        DataGridView1.Columns(11).Visible = False
        DataGridView1.Columns(12).Name = "payment_mxn"
        DataGridView1.Columns(12).HeaderText = "Pagos(MXN)"
        DataGridView1.Columns(12).DataPropertyName = "payment_mxn"
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(12).Visible = False
        DataGridView1.Columns(13).Name = "cbm"
        DataGridView1.Columns(13).HeaderText = "CBM"
        DataGridView1.Columns(13).DataPropertyName = "cbm"
        DataGridView1.Columns(13).ReadOnly = True
        DataGridView1.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(14).Name = "m3"
        DataGridView1.Columns(14).HeaderText = "M3"
        DataGridView1.Columns(14).DataPropertyName = "m3"
        DataGridView1.Columns(14).ReadOnly = True
        DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(15).Name = "arancel"
        DataGridView1.Columns(15).HeaderText = "Arancel"
        DataGridView1.Columns(15).DataPropertyName = "arancel"
        DataGridView1.Columns(15).ReadOnly = True
        DataGridView1.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(16).Name = "dta"
        DataGridView1.Columns(16).HeaderText = "DTA"
        DataGridView1.Columns(16).DataPropertyName = "dta"
        DataGridView1.Columns(16).ReadOnly = True
        DataGridView1.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(17).Name = "seafreight"
        DataGridView1.Columns(17).HeaderText = "FleteMar"
        DataGridView1.Columns(17).DataPropertyName = "seafreight"
        DataGridView1.Columns(17).ReadOnly = True
        DataGridView1.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(18).Name = "lanfreight"
        DataGridView1.Columns(18).HeaderText = "FleteTerr"
        DataGridView1.Columns(18).DataPropertyName = "landfreight"
        DataGridView1.Columns(18).ReadOnly = True
        DataGridView1.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(19).Name = "aduana"
        DataGridView1.Columns(19).HeaderText = "Aduana"
        DataGridView1.Columns(19).DataPropertyName = "aduana"
        DataGridView1.Columns(19).ReadOnly = True
        DataGridView1.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(20).Name = "nom"
        DataGridView1.Columns(20).HeaderText = "NOM"
        DataGridView1.Columns(20).DataPropertyName = "nom"
        DataGridView1.Columns(20).ReadOnly = True
        DataGridView1.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(21).Name = "aditional_cost"
        DataGridView1.Columns(21).HeaderText = "CostoAdicional"
        DataGridView1.Columns(21).DataPropertyName = "aditional_cost"
        DataGridView1.Columns(21).ReadOnly = True
        DataGridView1.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(22).Name = "status_name"
        DataGridView1.Columns(22).HeaderText = "Status"
        DataGridView1.Columns(22).DataPropertyName = "status_name"
        DataGridView1.Columns(22).ReadOnly = True
        DataGridView1.Columns(22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(23).Name = "date_created"
        DataGridView1.Columns(23).HeaderText = "FechaCreacion"
        DataGridView1.Columns(23).DataPropertyName = "date_created"
        DataGridView1.Columns(23).ReadOnly = True
        DataGridView1.Columns(23).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' The grid is bound only after the columns exist, so each field lands in its mapped
        ' column.
        DataGridView1.DataSource = _ds.Tables(0)

        Dim totalM3 As Decimal

        ' Sums each row's m3 cell to get the volume already used in the container.
        For t As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
            totalM3 += DataGridView1.Rows(t).Cells("M3").Value
        Next

        ' Capacity is copied from the CBM box on the first tab. Example: capacity 68 and rows with
        ' m3 2.5 and 10 give used 12.5 and available 55.5.
        maxCapacityTxt.Text = TotalCBMTxt.Text
        spaceUsedTxt.Text = totalM3.ToString()
        ' Convert.ToDecimal requires the capacity box to hold a number. The Decimal difference is
        ' turned into text implicitly when assigned to Text.
        spaceAvailableTxt.Text = (Convert.ToDecimal(maxCapacityTxt.Text) - totalM3)

    End Sub

    ''' <summary>
    ''' Loads the container's payments into the second grid, adds a download button column and
    ''' totals the payments in USD and MXN.
    ''' </summary>
    Public Sub _paymentContainer()

        Dim _cmd As New MySqlCommand
        Dim _ds As DataSet = New DataSet
        Dim amount As Integer

        DataGridView2.Columns.Clear()
        DataGridView2.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' The view is filtered by the container id through the soource_id column.
        _cmd.CommandText = "SELECT * FROM ralvenor_v_payment_container WHERE soource_id = @container_id"
        _cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)

        _ds = ModelMain._GetDataSet(_cmd, "ds_payment")
        amount = _ds.Tables(0).Rows.Count
        GroupBox5.Text = "Resultado: " & amount & " registros"

        DataGridView2.AutoGenerateColumns = False
        ' Ten bound columns are created by position. Positions 8 and 9 stay hidden because the
        ' download handler reads the concept and type ids from them.
        DataGridView2.ColumnCount = 10
        DataGridView2.Columns(0).Name = "concept_name"
        DataGridView2.Columns(0).HeaderText = "ConceptoPago"
        DataGridView2.Columns(0).DataPropertyName = "concept_name"
        DataGridView2.Columns(0).Width = 60
        DataGridView2.Columns(0).ReadOnly = True
        DataGridView2.Columns(1).Name = "type_name"
        DataGridView2.Columns(1).HeaderText = "TipoPago"
        DataGridView2.Columns(1).DataPropertyName = "type_name"
        DataGridView2.Columns(1).ReadOnly = True
        DataGridView2.Columns(2).Name = "amount_usd"
        DataGridView2.Columns(2).HeaderText = "Pago(USD)"
        DataGridView2.Columns(2).DataPropertyName = "amount_usd"
        DataGridView2.Columns(2).ReadOnly = True
        DataGridView2.Columns(3).Name = "exchange_type"
        DataGridView2.Columns(3).HeaderText = "TipoCambio"
        DataGridView2.Columns(3).DataPropertyName = "exchange_type"
        DataGridView2.Columns(3).ReadOnly = True
        DataGridView2.Columns(4).Name = "amount_mxn"
        DataGridView2.Columns(4).HeaderText = "Pago(MXN)"
        DataGridView2.Columns(4).DataPropertyName = "amount_mxn"
        DataGridView2.Columns(4).ReadOnly = True
        DataGridView2.Columns(5).Name = "date_payment"
        DataGridView2.Columns(5).HeaderText = "FechaPago"
        DataGridView2.Columns(5).DataPropertyName = "date_payment"
        DataGridView2.Columns(5).ReadOnly = True
        DataGridView2.Columns(6).Name = "date_created"
        DataGridView2.Columns(6).HeaderText = "FechaCreacion"
        DataGridView2.Columns(6).DataPropertyName = "date_created"
        DataGridView2.Columns(6).ReadOnly = True
        DataGridView2.Columns(7).Name = "user_name"
        DataGridView2.Columns(7).HeaderText = "Usuario"
        DataGridView2.Columns(7).DataPropertyName = "user_name"
        DataGridView2.Columns(7).ReadOnly = True
        DataGridView2.Columns(8).Name = "payment_concept_id"
        DataGridView2.Columns(8).HeaderText = "concept_id"
        DataGridView2.Columns(8).DataPropertyName = "payment_concept_id"
        DataGridView2.Columns(8).ReadOnly = True
        DataGridView2.Columns(8).Visible = False
        DataGridView2.Columns(9).Name = "payment_type_id"
        DataGridView2.Columns(9).HeaderText = "type_id"
        DataGridView2.Columns(9).DataPropertyName = "payment_type_id"
        DataGridView2.Columns(9).ReadOnly = True
        DataGridView2.Columns(9).Visible = False

        Dim total As Decimal
        Dim totalSum As Decimal

        ' The button column shows the same "Descargar" text on every row because
        ' UseColumnTextForButtonValue ignores cell values.
        Dim downloadColumn As New DataGridViewButtonColumn
        With downloadColumn
            .HeaderText = "Documento"
            .Name = "attachment"
            .Text = "Descargar"
            .UseColumnTextForButtonValue = True
        End With
        ' The button is inserted at index 10, right after the bound columns.
        ' DataGridView2_CellClick recognises a download click by that index alone.
        DataGridView2.Columns.Insert(10, downloadColumn)
        DataGridView2.DataSource = _ds.Tables(0)

        ' USD total is the sum of amount_usd. MXN total converts each row at its own rate.
        ' Example: 100 at 17.5 and 50 at 18 give 150.00 and 2,650.00.
        For t As Integer = 0 To DataGridView2.Rows.Count - 1 Step 1
            total += DataGridView2.Rows(t).Cells("amount_usd").Value
            totalSum += DataGridView2.Rows(t).Cells("amount_usd").Value * DataGridView2.Rows(t).Cells("exchange_type").Value
        Next

        ' "#,0.00" always shows two decimals and group separators; the separator characters follow
        ' the current culture.
        totalPayUsdTxt.Text = total.ToString("#,0.00")
        totalPayMxnTxt.Text = totalSum.ToString("#,0.00")

    End Sub

    ''' <summary>
    ''' Reads the whole file at the given path into memory and returns it as one Base64 string, the
    ''' form in which uploads are stored.
    ''' </summary>
    Private Function _ConvertBase64(ruta) As String
        Dim b64 As String
        ' FileShare.ReadWrite lets the file be read even while another program has it open for
        ' writing.
        Using fs As New FileStream(ruta, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' The upper bound Length - 1 gives an array exactly as long as the file. An empty file
            ' gives a zero-length array and an empty string.
            Dim img(fs.Length - 1) As Byte
            fs.Read(img, 0, fs.Length)
            fs.Close()
            b64 = Convert.ToBase64String(img)
        End Using
        Return b64
    End Function

    ''' <summary>
    ''' Lists the container's attachments by name. It is called when the documents tab is selected
    ''' and again after an upload.
    ''' </summary>
    Public Sub _containerDocs()

        Dim cmd As New MySqlCommand()
        Dim ds_attach As DataSet = New DataSet()

        Me.DataGridView3.Columns.Clear()
        Me.DataGridView3.DataSource = Nothing

        cmd.CommandText = "SELECT * FROM document_attachment WHERE container_id = @container_id"
        cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
        ds_attach = ModelMain._GetDataSet(cmd, "ds_attach")

        DataGridView3.AutoGenerateColumns = False
        ' The attachment id column is hidden but bound, because DataGridView3_CellClick reads it
        ' from the current row to fetch the right file.
        DataGridView3.ColumnCount = 2
        DataGridView3.Columns(0).Name = "document_attachment_id"
        DataGridView3.Columns(0).HeaderText = "documentiId"
        DataGridView3.Columns(0).DataPropertyName = "document_attachment_id"
        DataGridView3.Columns(0).ReadOnly = True
        DataGridView3.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView3.Columns(0).Visible = False
        DataGridView3.Columns(1).Name = "document_name"
        DataGridView3.Columns(1).HeaderText = "NombreDocumento"
        DataGridView3.Columns(1).DataPropertyName = "document_name"
        DataGridView3.Columns(1).ReadOnly = True
        DataGridView3.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        Dim downloadColumn As New DataGridViewButtonColumn
        With downloadColumn
            .HeaderText = "Documento"
            .Name = "attachment"
            .Text = "Descargar"
            .UseColumnTextForButtonValue = True
        End With
        ' The button goes in at index 2. DataGridView3_CellClick tests for that index to start a
        ' download.
        DataGridView3.Columns.Insert(2, downloadColumn)
        DataGridView3.DataSource = ds_attach.Tables(0)

    End Sub

    ''' <summary>
    ''' Runs _Validate first, then either updates the existing container or inserts a new one,
    ''' depending on NewCont. Invalid input leaves the form open. After any save attempt, whether it
    ''' succeeded or failed, the form is disposed.
    ''' </summary>
    Private Sub SaveContainerBtn_Click(sender As Object, e As EventArgs) Handles SaveContainerBtn.Click
        If _Validate() = True Then

            ' The dates are formatted as "yyyy-MM-dd HH:mm:ss", the text form MySQL accepts for
            ' DATETIME values.
            Dim dateProduction As String = _
                                               DateProductionDtp.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim dateDelivery As String = _
                                               DeliverDateDtp.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim dateArrival As String = _
                                               ArrivalDateDtp.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim nameContainer, departureCity As String
            Dim kindCont, CBMTotal, statusCont, company_id As Integer

            nameContainer = nameContainerTxt.Text
            departureCity = DepartureCityTxt.Text
            kindCont = KindContainerCbx.SelectedValue
            Dim warehouseId As Integer = warehouseCbx.SelectedValue
            company_id = companyCbx.SelectedValue
            If TotalCBMTxt.Text = "" Then
                CBMTotal = 0
            Else
                CBMTotal = Convert.ToInt32(TotalCBMTxt.Text)
            End If
            statusCont = ArrivalStatusCbx.SelectedValue
            ' The user id is taken from the text of a label on MDIParent1 and passed to both the
            ' update and the insert.
            If NewCont = 0 Then
                ' Only the update needs the id, converted implicitly from the text in
                ' nbrContainerTxt.
                Dim contId As Integer = nbrContainerTxt.Text
                If WeldeNex.Container._UpdContainer(nameContainer, departureCity, kindCont, CBMTotal, dateProduction, dateDelivery,
                                    dateArrival, statusCont, MDIParent1.UserID_lbl.Text, warehouseId, company_id, contId) Then

                    MsgBox("Contenedor Actualizado", vbInformation, "Aviso")
                Else
                    MsgBox("Algo ocurrio mal, No se a podido guardar el contenedor", vbCritical, "Aviso")
                End If
            Else
                If WeldeNex.Container._SaveContainer(nameContainer, departureCity, kindCont, CBMTotal, dateProduction, dateDelivery,
                                    dateArrival, statusCont, MDIParent1.UserID_lbl.Text, warehouseId, company_id) Then

                    MsgBox("Contenedor Guardado", vbInformation, "Aviso")
                Else
                    MsgBox("Algo ocurrio mal, No se a podido guardar el contenedor", vbCritical, "Aviso")
                End If
            End If

        Else
            ' Exit Sub skips the refresh and the Dispose below, so the user can correct the
            ' fields.
            MsgBox("Revisa la informacion ingresada", vbInformation, "Aviso")
            Exit Sub
        End If

        ' Runs after both the update and the insert branches, whether or not the database call
        ' succeeded.
        If addAssign = 1 Then
            PurchaseAssignContainer._Load()
        End If

        ' Disposing closes and releases the form. The caller needs a new instance to show it
        ' again.
        Dispose()
    End Sub

    ''' <summary>
    ''' Closing by any means disposes the form rather than only hiding it.
    ''' </summary>
    Private Sub ContainerForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Shows the buttons that belong to the selected tab and loads that tab's grid. Tabs are told
    ''' apart by their control Name. Each selection queries the database again, so changes made
    ''' elsewhere appear when the tab is reopened.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged


        ' On the main tab, the save button is hidden in edit mode and shown in new mode.
        If TabControl1.SelectedTab.Name = "TabPage1" Then
            GroupBox1.Visible = True
            Button1.Visible = True
            If NewCont = 0 Then
                SaveContainerBtn.Visible = False
            Else
                SaveContainerBtn.Visible = True
            End If
            makePaymentBtn.Visible = False
        ElseIf TabControl1.SelectedTab.Name = "TabPage3" Then
            GroupBox1.Visible = True
            Button1.Visible = True
            SaveContainerBtn.Visible = False
            makePaymentBtn.Visible = True
            ' The payments tab shows the payment button and reloads the payment list.
            _paymentContainer()
        ElseIf TabControl1.SelectedTab.Name = "TabPage2" Then
            GroupBox1.Visible = False
            _AssignPurchaseOrder()
        ElseIf TabControl1.SelectedTab.Name = "TabPage4" Then
            _containerDocs()
        End If

    End Sub

    ''' <summary>
    ''' Opens the payment dialog modally. The payment grid here is not reloaded afterwards;
    ''' selecting the tab again reloads it.
    ''' </summary>
    Private Sub makePaymentBtn_Click(sender As Object, e As EventArgs) Handles makePaymentBtn.Click
        ContainerPayment.ShowDialog()
    End Sub

    ''' <summary>
    ''' In new mode only, picking a container type fills the CBM box with that type's cbm_maximum as
    ''' a starting capacity.
    ''' </summary>
    Private Sub KindContainerCbx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles KindContainerCbx.SelectedIndexChanged
        If NewCont = 1 Then
            Dim _scalar As New MySqlCommand
            _scalar.CommandText = "SELECT cbm_maximum FROM container_type WHERE container_type_id = @container_type_id LIMIT 1"
            _scalar.Parameters.AddWithValue("@container_type_id", KindContainerCbx.SelectedValue)
            ' The scalar result is converted to Integer implicitly, so a fractional maximum is
            ' rounded.
            Dim maxi As Integer = ModelMain._execScalar(_scalar)
            TotalCBMTxt.Text = maxi.ToString
        End If

    End Sub

    ''' <summary>
    ''' Pressing Delete in the product grid asks for confirmation, then removes the current row's
    ''' link to this container and reloads the grid.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyCode = Keys.Delete Then
            If MessageBox.Show("Eliminar producto del contenedor asignado, ¿desea continuar?" & vbNewLine, "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                Dim _cmd_del As New MySqlCommand
                ' A link is identified by three values together (product, purchase order and
                ' container), so only that one pairing is deleted.
                _cmd_del.CommandText = "DELETE FROM container_oc_product 
                                    WHERE
                                    product_id = @product_id AND
                                    purchase_order_id = @purchase_order_id AND
                                    container_id = @container_id;"
                _cmd_del.Parameters.AddWithValue("@product_id", DataGridView1.CurrentRow.Cells("product_id").Value.ToString)
                _cmd_del.Parameters.AddWithValue("@purchase_order_id", DataGridView1.CurrentRow.Cells("purchase_order_id").Value.ToString)
                _cmd_del.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
                ModelMain._InsertUpdateData(_cmd_del)
                ' Reloading also recomputes space used and available without the deleted product.
                _AssignPurchaseOrder()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on the payment grid's download button, fetches the matching payment's stored
    ''' file, saves it where the user chooses and opens it.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim cmd As New MySqlCommand()
        Dim ds_attach As DataSet = New DataSet()

        ' Index 10 is the button column inserted by _paymentContainer; clicks on any other column
        ' are ignored.
        If e.ColumnIndex = 10 Then
            If MessageBox.Show("Descargar archivo... ¿desea continuar?" & vbNewLine, "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' Container payments are matched by the CONT source, the container id and the
                ' concept and type ids read from the hidden columns.
                cmd.CommandText = "SELECT document_attachment, type_ext FROM payment WHERE source LIKE '%CONT%'
                                     AND source_id = @source_id
                                     AND payment_concept_id = @payment_concept_id
                                     AND payment_type_id = @payment_type_id;"
                cmd.Parameters.AddWithValue("@source_id", nbrContainerTxt.Text)
                cmd.Parameters.AddWithValue("@payment_concept_id", DataGridView2.CurrentRow.Cells("payment_concept_id").Value)
                cmd.Parameters.AddWithValue("@payment_type_id", DataGridView2.CurrentRow.Cells("payment_type_id").Value)
                ds_attach = ModelMain._GetDataSet(cmd, "ds_attach")

                    ' If no payment row has a file, the user is told and nothing is written. When
                    ' several rows match, only the first is used.
                    Dim _rowCont As Integer = ds_attach.Tables(0).Rows.Count
                    If _rowCont = 0 Then
                        MsgBox("No existe un documento adjuntado", vbCritical, "Aviso")
                        Exit Sub
                    End If

                    Dim _stringBase64 As String = ds_attach.Tables(0).Rows(0).Item("document_attachment").ToString
                    Dim _typeExt As String = ds_attach.Tables(0).Rows(0).Item("type_ext").ToString
                    Dim _typeExtNoPoint As String = _typeExt.Replace(".", "")
                    _typeExtNoPoint = _typeExtNoPoint.ToUpper()

                    Me.SaveFileDialog1.InitialDirectory = "C:\"
                    Me.SaveFileDialog1.Title = "Guardar en..."
                    ' The filter is built from the stored extension. For example, ".pdf" gives
                    ' "PDF (*.pdf)|*.pdf".
                    Me.SaveFileDialog1.Filter = _typeExtNoPoint & " (*" & _typeExt & ")|*" & _typeExt

                    If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then

                        ' The Base64 text decodes back to the exact bytes that were uploaded.
                        Dim binaryData As Byte() = Convert.FromBase64String(_stringBase64)

                        ' The target folder is created if it does not exist, so the write below
                        ' does not fail for lack of a directory.
                        Dim dir As String = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                        If Not IO.Directory.Exists(dir) Then
                            IO.Directory.CreateDirectory(dir)
                        End If

                        ' FileMode.Create replaces any file already at that path.
                        Dim fs As New FileStream(SaveFileDialog1.FileName, FileMode.Create)
                        fs.Write(binaryData, 0, binaryData.Length)
                        fs.Close()

                    ' The saved file opens with the program the desktop associates with its
                    ' extension (xdg-open on Unix).
                    If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & SaveFileDialog1.FileName.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
            End If


    End Sub
    
    ''' <summary>
    ''' Uploads one or more files as attachments of a saved container. If the container has no
    ''' pediment number yet, the user must enter one. That number is then stored together with a new
    ''' status.
    ''' </summary>
    Private Sub upAttachBtn_Click(sender As Object, e As EventArgs) Handles upAttachBtn.Click
        Dim _cmd As New MySqlCommand()
        Dim _noPedimento As String
        Dim _scalar As String = ""

        Me.OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Me.OpenFileDialog1.Filter = "All Files (*.*)|*.*"
        Me.OpenFileDialog1.Multiselect = True

        ' Uploads need a saved container id; "0" means the form is still in new mode.
        If nbrContainerTxt.Text = "0" Then
            MsgBox("Guarda el contenedor antes de cargar documentos", vbInformation, "Aviso")
            Return
        End If

        ' The current nbr_pediment decides whether the user is asked for one before the file
        ' dialog opens.
        _cmd.CommandText = "SELECT nbr_pediment FROM container WHERE container_id = @container_id"
        _cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
        _scalar = ModelMain._execScalar(_cmd)

        If _scalar = "0" Then
            _noPedimento = InputBox("Ingresar el numero de Pedimento", "Numero Pedimento por Contenedor")
            ' Cancelling or leaving the box empty stops here, before any file is chosen or stored.
            If _noPedimento.Length = 0 Then
                Return
            End If
        End If

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim i As Integer
            ' Each selected file is inserted as its own row, so partial uploads are possible if
            ' one insert fails.
            For i = 0 To Me.OpenFileDialog1.FileNames.Count - 1

                Dim _path As String
                Dim _ext As String
                Dim _name As String

                _path = OpenFileDialog1.FileNames(i)
                _ext = System.IO.Path.GetExtension(OpenFileDialog1.FileNames(i))
                _name = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileNames(i))

                ' The same command object is reused for every insert. The parameters are cleared
                ' so AddWithValue does not add the same names a second time.
                _cmd.Parameters.Clear()
                _cmd.CommandText = "INSERT INTO document_attachment(
                                     container_id,
                                     document_name,
                                     document_type_ext,
                                     document_encode
                                     ) VALUES (
                                     @container_id,
                                     @document_name,
                                     @document_type_ext,
                                     @document_encode);"
                _cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
                _cmd.Parameters.AddWithValue("@document_name", _name)
                _cmd.Parameters.AddWithValue("@document_type_ext", _ext)
                ' The extension is stored with its dot, for example ".pdf", and the download
                ' handlers rely on that to build their filter.
                _cmd.Parameters.AddWithValue("@document_encode", _ConvertBase64(_path))
                ModelMain._InsertUpdateData(_cmd)

            Next

            ' The pediment number and status are written once, after all files, and only when the
            ' number was missing at the start.
            If _scalar = "0" Then

                _cmd.Parameters.Clear()
                _cmd.CommandText = "UPDATE container SET nbr_pediment = @nbr_pediment, status_id = '4' WHERE container_id = @container_id"
                _cmd.Parameters.AddWithValue("@nbr_pediment", _noPedimento)
                _cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
                ModelMain._InsertUpdateData(_cmd)

            End If
            MsgBox("Archivo(s) Cargado(s)", vbInformation, "Aviso")

        End If

        ' The list is refreshed even when the file dialog was cancelled.
        _containerDocs()

    End Sub

    ''' <summary>
    ''' Handles clicks on the documents grid's download button, using the hidden attachment id of
    ''' the clicked row to fetch and save that one file.
    ''' </summary>
    Private Sub DataGridView3_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellClick
        Dim cmd As New MySqlCommand()
        Dim ds_attach As DataSet = New DataSet()

        ' Index 2 is the button column inserted by _containerDocs.
        If e.ColumnIndex = 2 Then
            If MessageBox.Show("Descargar archivo... ¿desea continuar?" & vbNewLine, "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' The id is read from the current row, which a cell click also selects.
            Dim _docId As Integer = DataGridView3.CurrentRow.Cells("document_attachment_id").Value

                ' Filtering by both container and attachment id ensures the file belongs to the
                ' open container. LIMIT 1 returns at most one row.
                cmd.CommandText = "SELECT
	                                 a.document_name,
	                                 a.document_type_ext,
	                                 a.document_encode,
	                                 b.nbr_pediment
                                     FROM
	                                 document_attachment AS a
	                                 LEFT JOIN container AS b ON b.container_id = a.container_id
                                     WHERE
                                     a.container_id = @container_id AND a.document_attachment_id = @document_attachment_id LIMIT 1"
                cmd.Parameters.AddWithValue("@container_id", nbrContainerTxt.Text)
                cmd.Parameters.AddWithValue("@document_attachment_id", _docId)
            ds_attach = ModelMain._GetDataSet(cmd, "ds_save_file")

                Dim _rowCont As Integer = ds_attach.Tables(0).Rows.Count
                If _rowCont = 0 Then
                    MsgBox("No existe documento adjunto", vbCritical, "Aviso")
                    Exit Sub
                End If

                Dim _stringBase64 As String = ds_attach.Tables(0).Rows(0).Item("document_encode").ToString
                Dim _typeExt As String = ds_attach.Tables(0).Rows(0).Item("document_type_ext").ToString
                Dim _typeExtNoPoint As String = _typeExt.Replace(".", "")
                _typeExtNoPoint = _typeExtNoPoint.ToUpper()

                Me.SaveFileDialog1.InitialDirectory = "C:\"
                Me.SaveFileDialog1.Title = "Guardar en..."
                ' The filter comes from the stored extension, as in the payment download.
                Me.SaveFileDialog1.Filter = _typeExtNoPoint & " (*" & _typeExt & ")|*" & _typeExt

                If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    Dim binaryData As Byte() = Convert.FromBase64String(_stringBase64)

                    Dim dir As String = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                    If Not IO.Directory.Exists(dir) Then
                        IO.Directory.CreateDirectory(dir)
                    End If

                    ' FileMode.Create replaces an existing file at the chosen path.
                    Dim fs As New FileStream(SaveFileDialog1.FileName, FileMode.Create)
                    fs.Write(binaryData, 0, binaryData.Length)
                    fs.Close()

                    ' On Unix the path is quoted and its backslashes become slashes before being
                    ' handed to xdg-open, so a path with spaces reaches it as one argument.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & SaveFileDialog1.FileName.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        End If
    End Sub
End Class
