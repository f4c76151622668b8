''' <summary>
''' Builds and runs a filtered search over the returns view mu_v_returninfo, shows the results in a
''' grid, and lets the user act on the rows ticked in its first, checkbox column. On load, five list
''' boxes are filled from the database, each with a 0 row that stands for "all" or "no choice".
''' _Search turns the selected ids, the search text and the optional date range into one SQL
''' statement and rebuilds the grid columns by index. Export, bulk status changes, inventory entry,
''' deletion and the detail popups then read cells by those column names and indexes, so the grid
''' layout built in _Search is the contract every other handler depends on.
''' </summary>
Public Class ReturnList

    ''' <summary>
    ''' Read by Button2_Click after ReturnsLocationList.ShowDialog returns; 0 is taken to mean that
    ''' no warehouse was chosen, and the inventory entry is aborted. Nothing in this class assigns
    ''' it except this initializer.
    ''' </summary>
    Public selected_location_id As Integer = 0
    ''' <summary>
    ''' The Eliminar branch of Button2_Click sets this back to 0 once the delete path ends; no code
    ''' in this class reads it.
    ''' </summary>
    Public alpha_level As Integer = 0

    ''' <summary>
    ''' Each list is filled by a UNION that puts a synthetic row with id 0 in front of the real
    ''' rows. SelectedIndex = 0 then selects that row, so a fresh form starts with every filter in
    ''' its "all" state. Finally the action buttons are enabled only when the user row in
    ''' ds_userinfo has warehouse_returns = 1.
    ''' </summary>
    Private Sub ReturnList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DSsupplier As DataSet
        Dim SqlCommand As New MySql.Data.MySqlClient.MySqlCommand

        'Cargar Listbox de Proveedor desde Bitacora de Devoluciones
        SqlCommand.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT DISTINCT supplier_id, supplier_name FROM mu_v_returninfo ORDER BY 2"

        ' _GetDataSet receives the command, and only Tables(0) of the returned DataSet is used.
        ' The DisplayMember and ValueMember names below must match the column aliases in the
        ' SELECT.
        DSsupplier = _GetDataSet(SqlCommand, "ds_supplier_list")

        With LBSupplierId
            .DataSource = DSsupplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        'Cargar Listbox de Cliente desde Bitacora de Devoluciones

        Dim DSchannel As DataSet
        Dim SqlCommand2 As New MySql.Data.MySqlClient.MySqlCommand
        ' A second command object is created here and reused for the following three lists. Only
        ' CommandText changes between calls and no parameters are ever added, so each reuse starts
        ' from a clean statement.
        SqlCommand2.CommandText = "SELECT 0 AS 'channel_id', '--Todos--' AS 'channel_name' UNION select distinct channel_id, channel_name from mu_v_returninfo;"

        DSchannel = _GetDataSet(SqlCommand2, "ds_channel_list")

        With LBCustomerId
            .DataSource = DSchannel.Tables(0)
            .DisplayMember = "channel_name"
            .ValueMember = "channel_id"
            .SelectedIndex = 0
        End With

        'Cargar Listbox de Estatus de Devoluciones

        Dim DSstatus As DataSet
        ' Only return_status ids 1, 2 and 5 are offered here, so the status filter in _Search can
        ' never select any other status.
        SqlCommand2.CommandText = "SELECT 0 AS 'id', '--Todos--' AS 'return_status_name' UNION SELECT id,return_status_name FROM return_status WHERE id IN (1,2,5) ORDER BY 2;"

        DSstatus = _GetDataSet(SqlCommand2, "ds_status_list")

        With LBReturnStatusId
            .DataSource = DSstatus.Tables(0)
            .DisplayMember = "return_status_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Cargar Listbox de Motivos de Devoluciones

        Dim DSreason As DataSet
        SqlCommand2.CommandText = "SELECT 0 AS 'id', '--Todos--' AS 'reason_name' UNION SELECT id,reason_name FROM return_reason ORDER BY 2;"

        DSreason = _GetDataSet(SqlCommand2, "ds_reason_list")

        With LBReason
            .DataSource = DSreason.Tables(0)
            .DisplayMember = "reason_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        'Cargar Listbox de MercancíaDañada de Devoluciones

        Dim DSmerchandise As DataSet
        ' ORDER BY 1 sorts by id, so the 0 "all" row stays first in this list, while the lists
        ' sorted by name use ORDER BY 2.
        SqlCommand2.CommandText = "SELECT 0 AS 'id', '--Todos--' AS 'merchandise_state_name' UNION SELECT id,merchandise_state_name FROM return_merchandise_state ORDER BY 1;"

        DSmerchandise = _GetDataSet(SqlCommand2, "ds_merchandise_list")

        With LBMerchandiseStatus
            .DataSource = DSmerchandise.Tables(0)
            .DisplayMember = "merchandise_state_name"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With


        ' The default range runs from today to tomorrow. It only takes effect when
        ' chb_FilterByDate is ticked.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)
        'Activa o desativa funciones de selección y modificación y Creación
        If ds_userinfo.Tables(0).Rows(0)("warehouse_returns") = 1 Then
            ' All three controls are switched on or off together, so a user without
            ' warehouse_returns can still search and export but can't create returns or run bulk
            ' actions.
            Button1.Enabled = True
            ActionMerchantCB.Enabled = True
            Button2.Enabled = True
        Else
            Button1.Enabled = False
            ActionMerchantCB.Enabled = False
            Button2.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Runs the search with whatever filters are currently set. Button2_Click also calls _Search
    ''' after a bulk action so the grid shows the new states.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()

    End Sub

    ''' <summary>
    ''' Each list box's selected ids become a comma-separated string that is pasted into an IN (...)
    ''' clause. Only the free-text search goes through parameters. The grid is cleared before the
    ''' query, so a failed date check or an empty result leaves it empty.
    ''' </summary>
    Sub _Search()
        Dim ItemCount As Integer
        Dim id_return As String
        Dim channel_id As String = ""
        Dim supplier_id As String = ""
        Dim est As String = ""
        Dim rsn As String = ""
        ' The picker text is parsed back into a Date and re-formatted as yyyy-MM-dd. Because this
        ' is fixed-width, comparing the strings later gives the same order as comparing the dates.
        Dim fecha1 As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim strDate As String = String.Format("{0:yyyy-MM-dd}", fecha1)
        Dim fecha2 As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim strDate2 As String = String.Format("{0:yyyy-MM-dd}", fecha2)
        Dim est_ms As String = ""


        ' The list boxes are bound to DataTables, so each selected item is a DataRowView and
        ' ItemArray(0) is its id column. For example, selecting ids 3 and 7 builds "3,7,", and the
        ' trim on the next line turns it into "3,7".
        For Each item In LBCustomerId.SelectedItems
            channel_id = channel_id + (item.Row.ItemArray(0) & ",")
        Next
        ' The trailing comma is removed only when something was selected. With no selection the
        ' string stays empty and the filter below is skipped.
        If Len(channel_id) > 0 Then channel_id = channel_id.Substring(0, channel_id.Length - 1)

        For Each item In LBSupplierId.SelectedItems
            supplier_id = supplier_id + (item.Row.ItemArray(0) & ",")
        Next
        If Len(supplier_id) > 0 Then supplier_id = supplier_id.Substring(0, supplier_id.Length - 1)

        For Each item In LBReturnStatusId.SelectedItems
            est = est + (item.Row.ItemArray(0) & ",")
        Next
        If Len(est) > 0 Then est = est.Substring(0, est.Length - 1)

        For Each item In LBReason.SelectedItems
            rsn = rsn + (item.Row.ItemArray(0) & ",")
        Next
        If Len(rsn) > 0 Then rsn = rsn.Substring(0, rsn.Length - 1)

        For Each item In LBMerchandiseStatus.SelectedItems
            est_ms = est_ms + (item.Row.ItemArray(0) & ",")
        Next
        If Len(est_ms) > 0 Then est_ms = est_ms.Substring(0, est_ms.Length - 1)

        id_return = SearchTxt.Text
        Dim TxtCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim DS As DataSet

        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        WeldeNex.MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        TxtCommand.CommandText = "SELECT * FROM mu_v_returninfo WHERE 1=1"
        ' The text search only applies when more than three characters are entered; "AB1" is
        ' ignored while "AB12" is used. It matches exact values on several id columns, or any
        ' product_name that contains the text.
        If Len(id_return) > 3 Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (id_return = @search OR product_id = @search OR seller_sku = @search OR reference_order_number = @search OR tracking_number = @search OR product_name like @search_like )"
            TxtCommand.Parameters.AddWithValue("@search", id_return)
            TxtCommand.Parameters.AddWithValue("@search_like", "%" + id_return + "%")
        End If

        If chb_FilterByDate.Checked = True Then
            ' Start after end aborts before any query is run. Both pickers are reset to today and
            ' a message is shown, and the grid stays cleared.
            If strDate > strDate2 Then
                DateTimePicker1.Value = Today()
                DateTimePicker2.Value = Today()
                WeldeNex.MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' Setting both strings to "0" is the signal that the date clause further down checks
            ' to skip date filtering entirely.
            strDate = "0"
            strDate2 = "0"
        End If

        ' The filter is skipped only when the joined string is exactly "0", meaning only the "all"
        ' row was picked. Picking "all" together with id 3 gives IN (0,3), which filters to id 3.
        If Len(channel_id) > 0 And channel_id <> "0" Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (channel_id in (" + channel_id + "))"
        End If

        If Len(supplier_id) > 0 And supplier_id <> "0" Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (supplier_id in (" + supplier_id + "))"
        End If

        If Len(est) > 0 And est <> "0" Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (current_status in (" + est + "))"
        End If

        If Len(rsn) > 0 And rsn <> "0" Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (reason_id in (" + rsn + "))"
        End If

        If Len(est_ms) > 0 And est_ms <> "0" Then
            TxtCommand.CommandText = TxtCommand.CommandText + " AND (merchandise_state_id in (" + est_ms + "))"
        End If

        If strDate <> "0" And strDate2 <> "0" Then
            ' When both days are equal, date_created is matched as text containing that yyyy-MM-dd
            ' day. Otherwise DATE(date_created) is compared with BETWEEN, which includes both end
            ' days.
            If (strDate = strDate2) Then
                TxtCommand.CommandText = TxtCommand.CommandText + " AND (date_created like '%" + strDate + "%')"
            Else
                TxtCommand.CommandText = TxtCommand.CommandText + " AND (DATE(date_created) between '" + strDate + "' AND '" + strDate2 + "')"
            End If
        End If

        TxtCommand.CommandText = TxtCommand.CommandText + " ORDER BY date_created"

        DS = _GetDataSet(TxtCommand, "ds_list")
        ItemCount = DS.Tables(0).Rows.Count

        ' An empty result shows a count of 0 and an error box, and leaves the grid with no
        ' columns.
        If ItemCount <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            WeldeNex.MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & ItemCount & " registros"
            ''Load data into the datagridview
            DataGridView1.AutoGenerateColumns = False
            ' With auto-generation off, this creates 24 unbound text columns at indexes 0 to 23.
            ' Inserting the checkbox at index 0 shifts them to 1 to 24, which is why index 24
            ' exists below.
            DataGridView1.ColumnCount = 24

            Dim chk As New DataGridViewCheckBoxColumn
            chk.HeaderText = ""
            chk.Width = 25
            chk.Name = "chk"
            ' The checkbox column must stay at index 0. Export reads Cells(0) as the tick, and the
            ' other handlers look it up by the name "chk".
            DataGridView1.Columns.Insert(0, chk)


            ' Cells are filled only through DataPropertyName matching a column of the query
            ' result. The Name values are what Button2_Click, the export header and the
            ' double-click handler use to find cells.
            DataGridView1.Columns(1).Name = "id_return"
            DataGridView1.Columns(1).HeaderText = "#Id"
            DataGridView1.Columns(1).DataPropertyName = "id_return"
            DataGridView1.Columns(1).Width = 30
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "return_status_name"
            DataGridView1.Columns(2).HeaderText = "Estatus"
            DataGridView1.Columns(2).DataPropertyName = "return_status_name"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 70

            DataGridView1.Columns(3).Name = "reason_name"
            DataGridView1.Columns(3).HeaderText = "Motivo"
            DataGridView1.Columns(3).DataPropertyName = "reason_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 50

            DataGridView1.Columns(4).Name = "merchandise_state_name"
            DataGridView1.Columns(4).HeaderText = "EstadoProducto"
            DataGridView1.Columns(4).DataPropertyName = "merchandise_state_name"
            DataGridView1.Columns(4).Width = 70
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "product_id"
            DataGridView1.Columns(5).HeaderText = "SKU"
            DataGridView1.Columns(5).DataPropertyName = "product_id"
            DataGridView1.Columns(5).Width = 50
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "seller_sku"
            DataGridView1.Columns(6).HeaderText = "SellerSku"
            DataGridView1.Columns(6).DataPropertyName = "seller_sku"
            DataGridView1.Columns(6).Width = 70
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "product_name"
            DataGridView1.Columns(7).HeaderText = "Item"
            DataGridView1.Columns(7).DataPropertyName = "product_name"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(7).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(8).Name = "supplier_name"
            DataGridView1.Columns(8).HeaderText = "Proveedor"
            DataGridView1.Columns(8).DataPropertyName = "supplier_name"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(8).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(9).Name = "quantity"
            DataGridView1.Columns(9).HeaderText = "Cant"
            DataGridView1.Columns(9).DataPropertyName = "quantity"
            DataGridView1.Columns(9).Width = 30
            DataGridView1.Columns(9).ReadOnly = True

            DataGridView1.Columns(10).Name = "date_created"
            DataGridView1.Columns(10).HeaderText = "FechaCreacion"
            DataGridView1.Columns(10).DataPropertyName = "date_created"
            DataGridView1.Columns(10).Width = 70
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "reference_order_number"
            DataGridView1.Columns(11).HeaderText = "OrdenCanal"
            DataGridView1.Columns(11).DataPropertyName = "reference_order_number"
            DataGridView1.Columns(11).Width = 70
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "location_reference_name"
            DataGridView1.Columns(12).HeaderText = "Almacen/Ubicacion"
            DataGridView1.Columns(12).DataPropertyName = "location_reference_name"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "channel_name"
            DataGridView1.Columns(13).HeaderText = "Canal"
            DataGridView1.Columns(13).DataPropertyName = "channel_name"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "tracking_number"
            DataGridView1.Columns(14).HeaderText = "TrackingNumber"
            DataGridView1.Columns(14).DataPropertyName = "tracking_number"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name = "customer_id"
            DataGridView1.Columns(15).HeaderText = "CustomerId"
            DataGridView1.Columns(15).DataPropertyName = "customer_id"
            DataGridView1.Columns(15).Width = 10
            DataGridView1.Columns(15).ReadOnly = True
            ' Hidden columns such as customer_id, merchandise_state_id, channel_id and
            ' sale_order_id are still bound and filled. Button2_Click and the double-click handler
            ' read their values even though the user never sees them.
            DataGridView1.Columns(15).Visible = False

            DataGridView1.Columns(16).Name = "merchandise_state_id"
            DataGridView1.Columns(16).HeaderText = "merchandise_state_id"
            DataGridView1.Columns(16).DataPropertyName = "merchandise_state_id"
            DataGridView1.Columns(16).Width = 10
            DataGridView1.Columns(16).ReadOnly = True
            DataGridView1.Columns(16).Visible = False

            DataGridView1.Columns(17).Name = "comments"
            DataGridView1.Columns(17).HeaderText = "Comentarios"
            DataGridView1.Columns(17).DataPropertyName = "comments"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).ReadOnly = True
            DataGridView1.Columns(17).Visible = True

            DataGridView1.Columns(18).Name = "channel_id"
            DataGridView1.Columns(18).HeaderText = "channel_id"
            DataGridView1.Columns(18).DataPropertyName = "channel_id"
            DataGridView1.Columns(18).Width = 70
            DataGridView1.Columns(18).ReadOnly = True
            DataGridView1.Columns(18).Visible = False

            DataGridView1.Columns(19).Name = "carrier_name"
            DataGridView1.Columns(19).HeaderText = "Paqueteria"
            DataGridView1.Columns(19).DataPropertyName = "carrier_name"
            DataGridView1.Columns(19).Width = 70
            DataGridView1.Columns(19).ReadOnly = True
            DataGridView1.Columns(19).Visible = True

            DataGridView1.Columns(20).Name = "user_fullname"
            DataGridView1.Columns(20).HeaderText = "CreadoPor"
            DataGridView1.Columns(20).DataPropertyName = "user_fullname"
            DataGridView1.Columns(20).Width = 70
            DataGridView1.Columns(20).ReadOnly = True
            DataGridView1.Columns(20).Visible = True

            DataGridView1.Columns(21).Name = "receiver_name"
            DataGridView1.Columns(21).HeaderText = "NombreCliente"
            DataGridView1.Columns(21).DataPropertyName = "receiver_name"
            DataGridView1.Columns(21).Width = 70
            DataGridView1.Columns(21).ReadOnly = True
            DataGridView1.Columns(21).Visible = True

            DataGridView1.Columns(22).Name = "receiver_phone"
            DataGridView1.Columns(22).HeaderText = "Telefono"
            DataGridView1.Columns(22).DataPropertyName = "receiver_phone"
            DataGridView1.Columns(22).Width = 70
            DataGridView1.Columns(22).ReadOnly = True
            DataGridView1.Columns(22).Visible = True

            DataGridView1.Columns(23).Name = "receiver_state"
            DataGridView1.Columns(23).HeaderText = "Estado"
            DataGridView1.Columns(23).DataPropertyName = "receiver_state"
            DataGridView1.Columns(23).Width = 70
            DataGridView1.Columns(23).ReadOnly = True
            DataGridView1.Columns(23).Visible = True

            DataGridView1.Columns(24).Name = "sale_order_id"
            DataGridView1.Columns(24).HeaderText = "SOiD"
            DataGridView1.Columns(24).DataPropertyName = "sale_order_id"
            DataGridView1.Columns(24).Width = 70
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).Visible = False

            ' Binding happens only after all columns are configured, so each bound column picks up
            ' its matching field when the rows arrive.
            DataGridView1.DataSource = DS.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            WeldeNex.MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    ''' <summary>
    ''' Ticks the checkbox in every grid row so that export and the bulk actions cover the whole
    ''' result.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        Dim i As Integer

        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next

    End Sub

    ''' <summary>
    ''' Clears every checkbox. A row whose checkbox was never touched holds Nothing, which VB's If
    ''' treats as False, so it counts as unticked just like these.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        Dim i As Integer

        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next

    End Sub

    ''' <summary>
    ''' Writes a semicolon-separated text file with a header of column names, followed by one line
    ''' per ticked row. It then opens the folder in the system file browser.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim fecha As Date = DateTime.Now
        Dim destDirectory As String = "\MerchantExportRALVENOR\return"
        ' The directory is created on first use. CreateDirectory also builds any missing parent
        ' folders.
        If Not System.IO.Directory.Exists(destDirectory) Then
            System.IO.Directory.CreateDirectory(destDirectory)
        End If

        ' The name joins padded month, day, hour and minute, e.g. 23 Jan at 14:04 gives
        ' returns_01231404.txt. CreateText overwrites any file already under that name.
        Dim sw As IO.StreamWriter = IO.File.CreateText(destDirectory & "\returns_" & fecha.ToString("MMddHHmm") & ".txt")
        Dim columnSeparator As String = ";"
        Dim rowSeparator As String
        Dim countColumn As Integer = DataGridView1.Columns.Count - 1
        Dim i As Integer
        Dim b As Boolean = True
        Dim j As Integer

        rowSeparator = ""

        ' b is always True, so the header line is written on every export. It includes the chk
        ' column and the hidden columns, since every column index from 0 to countColumn is
        ' written.
        If b = True Then
            For i = 0 To countColumn
                rowSeparator = rowSeparator + Replace(DataGridView1.Columns(i).Name, columnSeparator, "") + IIf(i < countColumn, columnSeparator, "")
            Next
            sw.WriteLine(rowSeparator)
        End If

        For i = 0 To DataGridView1.Rows.Count - 1
            ' Only ticked rows are exported. The first field of each line is therefore the
            ' checkbox value itself, written as True.
            If DataGridView1.Rows(i).Cells(0).Value Then
                rowSeparator = ""
                For j = 0 To countColumn
                    ' Null or DBNull cells are written as NA, so each line keeps the same field
                    ' count as the header.
                    If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Or IsNothing(DataGridView1.Rows(i).Cells(j).Value) Then
                        'sin datos
                        rowSeparator = rowSeparator + Replace("NA", columnSeparator, "") + IIf(j < countColumn, columnSeparator, "")
                    Else
                        ' Any semicolon inside a value is deleted rather than escaped, so a field
                        ' can never split into two. For example, "A;B" is written as "AB".
                        rowSeparator = rowSeparator + Replace(DataGridView1.Rows(i).Cells(j).Value.ToString, columnSeparator, "") + IIf(j < countColumn, columnSeparator, "")
                    End If
                Next
                sw.WriteLine(rowSeparator)
            End If
        Next
        sw.Close()
        MsgBox("Se exporto correctamente")

        ' On Unix the folder is opened with xdg-open, after the backslashes are turned into
        ' forward slashes and the path is quoted. On other platforms Process.Start opens the
        ' directory directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & destDirectory.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(destDirectory)

    End Sub

    ''' <summary>
    ''' Disposing the default ReturnsForm instance first forces the next reference to create a fresh
    ''' form, so no values from a previous use carry over. SourceLBL = 1 is passed in, whereas the
    ''' grid double-click passes 0 along with a return id.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'IngresarInventario,DevProveedor,Refurbish,Eliminar
        ReturnsForm.Dispose()
        ReturnsForm.MdiParent = Me.MdiParent
        ReturnsForm.SourceLBL.Text = 1
        ReturnsForm.Show()

    End Sub

    ''' <summary>
    ''' Applies the action chosen in ActionMerchantCB to every ticked row, after a Yes/No
    ''' confirmation. Whatever branch runs, the method ends by showing a success message and
    ''' re-running _Search. A combo value that matches no branch, including no selection, also
    ''' reaches that message.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim id_return As Integer
        Dim msj As Integer
        Dim merchandise_state As Integer
        Dim product_id As Integer
        Dim quantity As Integer
        Dim seller_sku As String
        Dim reference_order_number As String
        Dim tracking_number As String
        Dim channel_id As Integer

        msj = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        If msj = DialogResult.No Then
            Exit Sub
        End If
        ' The actions are compared as exact strings, so the combo items must read exactly
        ' IngresarInventario, DevProveedor, Refurbish or Eliminar.
        Dim act As String = ActionMerchantCB.SelectedItem

        If act = "IngresarInventario" Then

            ' The location dialog is shown modally. selected_location_id is read only after it
            ' closes.
            ReturnsLocationList.ShowDialog()

            If selected_location_id = 0 Then
                MsgBox("No se selecciono ningun almacen", MsgBoxStyle.Critical, "Error")
                Exit Sub
            Else

                Dim i As Integer

                For i = 0 To DataGridView1.Rows.Count - 1

                    If DataGridView1.Rows(i).Cells("chk").Value Then
                        id_return = DataGridView1.Rows(i).Cells("id_return").Value
                        product_id = DataGridView1.Rows(i).Cells("product_id").Value
                        seller_sku = DataGridView1.Rows(i).Cells("seller_sku").Value.ToString
                        reference_order_number = DataGridView1.Rows(i).Cells("reference_order_number").Value.ToString
                        channel_id = DataGridView1.Rows(i).Cells("channel_id").Value
                        quantity = DataGridView1.Rows(i).Cells("quantity").Value
                        tracking_number = DataGridView1.Rows(i).Cells("tracking_number").Value.ToString
                        merchandise_state = DataGridView1.Rows(i).Cells("merchandise_state_id").Value

                        ' Rows with merchandise_state_id 7 are reported by id and skipped, while
                        ' the loop continues with the other ticked rows.
                        If merchandise_state = 7 Then
                            MsgBox("Esta devoucion: " & id_return & " no se puede procesar porque el estatus de la mercancia no se ha revisado.", MsgBoxStyle.Information, "Error")
                        Else
                            Dim SqlCommand As New MySql.Data.MySqlClient.MySqlCommand
                            Dim SqlCommand2 As New MySql.Data.MySqlClient.MySqlCommand
                            ' For each row the steps run in order: the return's location_id is set
                            ' to the chosen location, then _ProductStockUpdate receives the
                            ' product, quantity and location, and finally _updReturnStatus(5, ...)
                            ' is called. Nothing is rolled back if a later step fails for that
                            ' row.
                            SqlCommand2.CommandText = "UPDATE `return` SET location_id = " + selected_location_id.ToString + " WHERE id_return = " + id_return.ToString

                            _InsertUpdateData(SqlCommand2)
                            'REALIZANDO MOVIMIENTOS DE INVENTARIO 

                            _ProductStockUpdate(product_id, quantity, 5, id_return, "Ingreso por devolucion", 18, selected_location_id, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")

                            _updReturnStatus(5, id_return)

                        End If

                    End If
                Next

            End If

        ElseIf act = "DevProveedor" Then

            Dim i As Integer

            For i = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(i).Cells("chk").Value Then
                    id_return = DataGridView1.Rows(i).Cells("id_return").Value

                    ' DevProveedor only calls _updReturnStatus with 3 for each ticked row. There
                    ' is no location prompt and no stock call.
                    _updReturnStatus(3, id_return)

                End If
            Next

        ElseIf act = "Refurbish" Then
            Dim i As Integer

            For i = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(i).Cells("chk").Value Then
                    id_return = DataGridView1.Rows(i).Cells("id_return").Value

                    ' Refurbish is the same loop as DevProveedor, but it passes status 4.
                    _updReturnStatus(4, id_return)

                End If
            Next
        ElseIf act = "Eliminar" Then
            If MessageBox.Show("Requiere autorizacion nivel alfa para desbloquear, ¿desea continuar?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                ' LoginAlphaLevel is shown modally. Afterwards, the delete proceeds only if
                ' MDIParent1.AlphaLevelLBL no longer reads "0".
                LoginAlphaLevel.ShowDialog()

                If MDIParent1.AlphaLevelLBL.Text <> "0" Then
                    Dim i As Integer
                    Dim SqlCommand As New MySql.Data.MySqlClient.MySqlCommand
                    For i = 0 To DataGridView1.Rows.Count - 1
                        If DataGridView1.Rows(i).Cells("chk").Value Then
                            id_return = DataGridView1.Rows(i).Cells("id_return").Value
                            ' Rows whose id_return is 0 are skipped. One command object is reused,
                            ' and its CommandText is overwritten for each DELETE.
                            If id_return <> 0 Then

                                'BORRANDO REGISTRO DE LOCAL SANO
                                SqlCommand.CommandText = "DELETE FROM `return` WHERE id_return = " + id_return.ToString
                                _InsertUpdateData(SqlCommand)
                            End If
                        End If
                    Next
                    alpha_level = 0
                End If
            Else
                MsgBox("Donde esta tu honor.... basura!!!", MsgBoxStyle.Information, "Aviso")
                ' Answering No to the confirmation returns before the success message and the
                ' reload. A "0" alpha label, by contrast, still falls through to them.
                alpha_level = 0
                Exit Sub
            End If
        End If
        MsgBox("Se aplicaron los cambios correctamente")
        _Search()
    End Sub

    ''' <summary>
    ''' A double-click on column 1 (id_return) opens the return in ReturnsForm. Column 11
    ''' (reference_order_number) opens the sale order detail. Both indexes depend on the column
    ''' layout built in _Search.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex = 1 Then
            ' ReturnsForm is disposed and recreated, as in Button1_Click. This time it is given
            ' the clicked row's id, and no MdiParent is set.
            ReturnsForm.Dispose()
            Dim id As Integer = DataGridView1.CurrentRow.Cells("id_return").Value
            ReturnsForm.SourceLBL.Text = 0
            ReturnsForm.ReturnIdTXT.Text = id
            ReturnsForm.Show()
        ElseIf e.ColumnIndex = 11 Then

            Dim TextCommand As New MySql.Data.MySqlClient.MySqlCommand
            ' Rows without a sale_order_id, and ids that the query below doesn't find, simply
            ' return without showing anything.
            If IsDBNull(DataGridView1.CurrentRow.Cells("sale_order_id").Value) Then Exit Sub
            Dim so_id As Integer = DataGridView1.CurrentRow.Cells("sale_order_id").Value
            TextCommand.CommandText = "SELECT * FROM mu_v_bitacoraventas_light WHERE sale_order_id = " + so_id.ToString
            Dim DS As DataSet = _GetDataSet(TextCommand, "sale_order_detail_info")
            If DS.Tables(0).Rows.Count = 0 Then Exit Sub

            ' Only the first returned row is used to fill SaleOrderDetailForm. Nullable columns
            ' get fallbacks, such as "NA" for the recipient, 0 for the shipping id and empty text
            ' for the others.
            SaleOrderDetailForm.SaleOrderDetailIdLBL.Text = DS.Tables(0).Rows(0)("sale_order_detail_id")
            SaleOrderDetailForm.CustomerIdLBL.Text = DS.Tables(0).Rows(0)("customer_id")
            SaleOrderDetailForm.ProductNameTxt.Text = DS.Tables(0).Rows(0)("product_name")
            SaleOrderDetailForm.SaleOrderStatusIdTxt.Text = DS.Tables(0).Rows(0)("sale_order_status_id")
            SaleOrderDetailForm.SaleOrderStatusNameTxt.Text = DS.Tables(0).Rows(0)("status_name")

            If IsDBNull(DS.Tables(0).Rows(0)("shipping_recipient")) Then
                SaleOrderDetailForm.ShippingRecipientTxt.Text = "NA"
            Else
                SaleOrderDetailForm.ShippingRecipientTxt.Text = DS.Tables(0).Rows(0)("shipping_recipient")
            End If

            If IsDBNull(DS.Tables(0).Rows(0)("shipping_id_number")) Then
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = 0
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = DS.Tables(0).Rows(0)("shipping_id_number")
            End If

            SaleOrderDetailForm.SODateAddTxt.Text = DS.Tables(0).Rows(0)("date_add").ToString

            SaleOrderDetailForm.ProductIdTXT.Text = DS.Tables(0).Rows(0)("product_id")
            SaleOrderDetailForm.SellerSkuTxt.Text = DS.Tables(0).Rows(0)("seller_sku")
            SaleOrderDetailForm.SupplierNameTxt.Text = DS.Tables(0).Rows(0)("supplier_name")
            SaleOrderDetailForm.QuantityTxt.Text = DS.Tables(0).Rows(0)("quantity")


            SaleOrderDetailForm.SupplierIdTxt.Text = DS.Tables(0).Rows(0)("supplier_id")

            ' Both cost fields are always shown as 0 here, whatever the sale order holds.
            SaleOrderDetailForm.CostTaxExcTxt.Text = 0
            SaleOrderDetailForm.CostTaxIncTxt.Text = 0


            If IsDBNull(DS.Tables(0).Rows(0)("reference_order_number")) Then
                SaleOrderDetailForm.ReferenceOrderTxt.Text = ""
            Else
                SaleOrderDetailForm.ReferenceOrderTxt.Text = DS.Tables(0).Rows(0)("reference_order_number")
            End If

            SaleOrderDetailForm.ChannelTxt.Text = DS.Tables(0).Rows(0)("customer_name")

            If IsDBNull(DS.Tables(0).Rows(0)("carrier_name")) Then
                SaleOrderDetailForm.CarrierTxt.Text = ""
            Else
                SaleOrderDetailForm.CarrierTxt.Text = DS.Tables(0).Rows(0)("carrier_name")
            End If

            If IsDBNull(DS.Tables(0).Rows(0)("tracking_number")) Then
                SaleOrderDetailForm.TrackingNumberTxt.Text = ""
            Else
                SaleOrderDetailForm.TrackingNumberTxt.Text = DS.Tables(0).Rows(0)("tracking_number")
            End If


            If IsDBNull(DS.Tables(0).Rows(0)("ml_shipping_status")) Then
                SaleOrderDetailForm.ShippingStatus.Text = ""
            Else
                SaleOrderDetailForm.ShippingStatus.Text = DS.Tables(0).Rows(0)("ml_shipping_status")
            End If

            ' TabPage2 is removed unless is_kit is present and nonzero, and isKitLBL records 1 or
            ' 0 to match.
            If IsDBNull(DS.Tables(0).Rows(0)("is_kit")) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = 0
            Else
                If (DS.Tables(0).Rows(0)("is_kit") = 0) Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = 0

                Else
                    SaleOrderDetailForm.isKitLBL.Text = 1
                End If
            End If

            ' TabPage3 is kept only when count_items is greater than 1. For example, a count of 1
            ' or a null count removes it and sets isCartLBL to 0.
            If IsDBNull(DS.Tables(0).Rows(0)("count_items")) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = 0
            Else
                If (DS.Tables(0).Rows(0)("count_items") <= 1) Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = 0

                Else
                    SaleOrderDetailForm.isCartLBL.Text = 1
                End If
            End If

            SaleOrderDetailForm.SaleOrderIdTxt.Text = so_id
            ' The detail form is shown modally, so this handler waits until it closes.
            SaleOrderDetailForm.ShowDialog()

        End If
    End Sub

End Class
