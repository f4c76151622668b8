' Loads a delimited stock file into a grid, matches each line to a product and a location, then
' applies the new quantities as stock adjustments and logs each one. Load fills the
' warehouse-type, reason and warehouse lists and builds ten fixed grid columns. Button3 reads the
' chosen file into the grid, and Button1 walks the grid rows and writes them. The two handlers
' share data only through the grid: Button1 reads the product_id, quantity and destination_id
' cells that Button3 filled, so a file must be loaded before applying. LoadFlagLbl controls
' whether changing the warehouse type reloads the warehouse list.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class ProductStockUpdateCSV2
    Private Sub ProductStockUpdateCSV2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim newCselp As MySqlCommand
        Dim ds_warehousetype_list As DataSet
        Dim ds_reason_list As DataSet



        ' Randomize seeds the generator from the timer and Rnd returns a value in [0,1), so the
        ' batch number falls in 1..100000. For example, Rnd 0.42 gives Int(42000)+1 = 42001. The
        ' number only labels the log rows and is not checked for uniqueness.
        Randomize()
        Dim _randomBatch = CInt(Int((100000 * Rnd()) + 1))
        BatchNameTxt.Text = _randomBatch


        newCselp = New MySqlCommand
        newCselp.CommandText = "SELECT warehouse_type_id, warehouse_type_name FROM warehouse_type ORDER BY 1"
        ' The first table of the returned DataSet becomes the combo's data source.
        ds_warehousetype_list = _GetDataSet(newCselp, "ds_warehousetype_list")

        With Me.WarehouseTypeIdCB
            .DataSource = ds_warehousetype_list.Tables(0)
            .DisplayMember = "warehouse_type_name"
            .ValueMember = "warehouse_type_id"
            ' Setting SelectedIndex to 0 requires at least one warehouse type row; on an empty
            ' table it throws.
            .SelectedIndex = 0
        End With

        newCselp = New MySqlCommand
        ' The UNION adds a placeholder row with id 0. ORDER BY 1 puts it first when real reason
        ' ids are positive, and Button1 refuses to apply while the placeholder is selected.
        newCselp.CommandText = "SELECT 0 as 'reason_id', '--Elija una opcion--' as 'reason_description' UNION SELECT reason_id, reason_description FROM move_reason ORDER BY 1"
        ds_reason_list = _GetDataSet(newCselp, "ds_reason_list")

        With Me.ReasonCB
            .DataSource = ds_reason_list.Tables(0)
            .DisplayMember = "reason_description"
            .ValueMember = "reason_id"
            .SelectedIndex = 0

        End With

        ' Columns are created by index and then named. Button3 adds rows as arrays in this same
        ' column order, and Button1 reads cells by these names, so renaming or reordering a column
        ' affects both.
        With Me.DataGridView1
            .AutoGenerateColumns = False
            .ColumnCount = 10
            .Columns(0).Name = "product_id"
            .Columns(0).HeaderText = "SKU"
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(0).Width = 60
            .Columns(0).ReadOnly = True

            .Columns(1).Name = "seller_sku"
            .Columns(1).HeaderText = "SellerSKU"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(1).Width = 60
            .Columns(1).ReadOnly = True

            .Columns(2).Name = "product_name"
            .Columns(2).HeaderText = "Item"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(2).Width = 60
            .Columns(2).ReadOnly = True

            ' Quantity is the only column left editable, so the user can change the new stock per
            ' row before applying.
            .Columns(3).Name = "quantity"
            .Columns(3).HeaderText = "NewStock"
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(3).Width = 60

            .Columns(4).Name = "qty_onhand"
            .Columns(4).HeaderText = "InvTotal"
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(4).Visible = False
            .Columns(4).ReadOnly = True

            .Columns(5).Name = "supplier_name"
            .Columns(5).HeaderText = "Proveedor"
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(5).Width = 60
            .Columns(5).ReadOnly = True

            .Columns(6).Name = "location_name"
            .Columns(6).HeaderText = "Destino"
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(6).Width = 60
            .Columns(6).ReadOnly = True

            .Columns(7).Name = "supplier_id"
            .Columns(7).HeaderText = "supplier_id"
            .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(7).Width = 60
            .Columns(7).ReadOnly = True
            .Columns(7).Visible = False

            .Columns(8).Name = "response"
            .Columns(8).HeaderText = "Resultado"
            .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(8).Width = 60
            .Columns(8).ReadOnly = True

            ' This column holds the location id resolved from the file, and Button1 reads it as
            ' the target location.
            .Columns(9).Name = "destination_id"
            .Columns(9).HeaderText = "destination_id"
            .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            .Columns(9).Width = 60
            .Columns(9).ReadOnly = True

        End With

        ' From here on, changing the warehouse type reloads LocationNameCB; the first type's
        ' warehouses are loaded now, as binding raised the change while the flag was still 0.
        LoadFlagLbl.Text = 1
        WarehouseTypeIdCB_SelectedValueChanged(WarehouseTypeIdCB, EventArgs.Empty)
    End Sub

    Private Sub WarehouseTypeIdCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles WarehouseTypeIdCB.SelectedValueChanged
        Dim sql_selectcommand As MySqlCommand
        Dim ds_location_list As DataSet
        Dim _warehousetypeId As Integer


        If LoadFlagLbl.Text = 1 Then
            _warehousetypeId = CInt(WarehouseTypeIdCB.SelectedValue.ToString)

            sql_selectcommand = New MySqlCommand
            ' The id is held in an Integer, so only digits are concatenated into the query.
            ' Warehouses are sorted by their reference text.
            sql_selectcommand.CommandText = "SELECT warehouse_id, reference FROM warehouse WHERE warehouse_type_id = " & _warehousetypeId & " ORDER BY 2"
            ds_location_list = _GetDataSet(sql_selectcommand, "ds_location_list")

            ' Rebinding selects the first warehouse of the new type, and Button3 reads that
            ' selection as the warehouse for every file line.
            With Me.LocationNameCB
                .DataSource = ds_location_list.Tables(0)
                .DisplayMember = "reference"
                .ValueMember = "warehouse_id"
            End With
        End If

    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim sql_selectcommand As MySqlCommand
        Dim ds_productInfo As DataSet
        Dim insertupdateparameters As MySqlCommand

        Dim rowCount As Integer
        Dim productId As Integer
        Dim productName As String
        Dim sellerSku As String
        Dim supplierName As String

        Dim locationId As Integer
        Dim locationName As String
        Dim supplierId As Integer
        Dim qty_update As Integer = 0
        Dim qty_onhand As Integer = 0
        Dim qty_movement As Integer = 0



        Dim list As String()

        Dim i As Integer
        Dim reader As StreamReader
        Dim rowString As String
        Dim fieldLength As Integer
        Dim source As Integer = 0

        Dim SeparatorString As String
        Dim DataString As String
        Dim ItemsOK As Integer = 0

        ' Each load replaces the previous grid contents, even if the dialog is then cancelled.
        DataGridView1.Rows.Clear()

        ' The warehouse is captured once, before the file is read, and every location lookup in
        ' the file is limited to it.
        locationId = CInt(LocationNameCB.SelectedValue.ToString)
        SeparatorString = SeparatorCB.SelectedItem 'Valor del separador del CSV'

        DataString = ""
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenFileDialog1.DefaultExt = "txt"
        OpenFileDialog1.Filter = "CSV files (*.csv)|*.CSV"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True


        ' On cancel the handler returns with the grid already cleared and the previous file name
        ' still shown.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataString = OpenFileDialog1.FileName
            CSVFileNameTxt.Text = DataString
        Else
            Return
        End If

        reader = New StreamReader(DataString)
        Using reader
            rowString = ""

            If IO.File.Exists(DataString) Then

                MDIParent1.MDIMessage_lbl.Text = "Cargando informacion..."

                i = 1
                ' Peek returns -1 at end of stream, so the loop stops after the last line.
                Do Until reader.Peek = -1
                    rowString = reader.ReadLine

                    ' Only field 0 (the search key), field 2 (the quantity) and field 3 (the
                    ' location name) are used.
                    list = Split(rowString, SeparatorString) 'Separador por coma o punto y coma para crear listas'
                    ' The first line is treated as a header and skipped.
                    If i = 1 Then

                    Else
                        sql_selectcommand = New MySqlCommand
                        insertupdateparameters = New MySqlCommand


                        ' A first field longer than 40 characters is taken to mean the chosen
                        ' separator did not split the line. For example, a comma file read with
                        ' ";" leaves the whole line in field 0. Loading then stops, but rows
                        ' already added stay in the grid.
                        fieldLength = Len(list(0))

                        If fieldLength > 40 Then
                            MsgBox("No se pudo cargar su archivo, verifique y cambie el separador")
                            CSVFileNameTxt.Text = ""
                            Return
                        End If


                        ' The radio button chooses whether the key matches product_id or
                        ' seller_sku. Both queries use an inner join with supplier, so a product
                        ' without a matching supplier row is reported as not found.
                        If ByProductIDRB.Checked = True Then
                            sql_selectcommand.CommandText = "SELECT
                            a.product_id,
                            a.product_name,
                            a.supplier_id,
                            a.seller_sku,
                            b.supplier_name
                            FROM
                            product AS a
                            INNER JOIN supplier AS b ON a.supplier_id = b.supplier_id
                            where a.product_id = @search_key"
                        Else
                            sql_selectcommand.CommandText = "SELECT
                            a.product_id,
                            a.product_name,
                            a.supplier_id,
                            a.seller_sku,
                            b.supplier_name
                            FROM
                            product AS a
                            INNER JOIN supplier AS b ON a.supplier_id = b.supplier_id
                            where a.seller_sku = @search_key"
                        End If
                        sql_selectcommand.Parameters.AddWithValue("@search_key", list(0).Trim)
                        ds_productInfo = _GetDataSet(sql_selectcommand, "ds_productInfo")


                        rowCount = ds_productInfo.Tables(0).Rows.Count

                        ' When several products match, for example a repeated seller_sku, only the
                        ' first row returned is used.
                        If rowCount > 0 Then

                            productId = ds_productInfo.Tables(0).Rows(0)("product_id")
                            productName = ds_productInfo.Tables(0).Rows(0)("product_name")
                            sellerSku = ds_productInfo.Tables(0).Rows(0)("seller_sku")
                            ' A non-numeric quantity, or a line with fewer than four fields,
                            ' raises an exception that this handler does not catch.
                            qty_update = CInt(list(2))
                            qty_onhand = 0
                            qty_movement = 0
                            supplierName = ds_productInfo.Tables(0).Rows(0)("supplier_name")
                            supplierId = ds_productInfo.Tables(0).Rows(0)("supplier_id")

                            locationName = Trim(list(3))

                            ' The location is matched by name within the selected warehouse. The
                            ' scalar result, the first column of the first matching row, becomes
                            ' source and ends up in the destination_id column.
                            insertupdateparameters.CommandText = "SELECT * FROM location WHERE location_name = @location_name AND warehouse_id = " & locationId
                            insertupdateparameters.Parameters.AddWithValue("@location_name", locationName)
                            source = _execScalar(insertupdateparameters)

                            ' If no location matches, source stays 0, and Button1 then ignores the
                            ' row.
                            If (IsDBNull(source) Or IsNothing(source)) Then
                                source = 0
                            End If

                        Else
                            ' qty_update and supplierId are not reset here, so the row shows
                            ' values from the previous found line. With product_id 0, Button1
                            ' ignores it anyway.
                            productId = 0
                            productName = "NOT FOUND"
                            supplierName = "NA"
                            sellerSku = "NA"
                            source = 0
                            locationName = "NA"


                        End If

                        If productId <> 0 Then
                            ItemsOK = ItemsOK + 1
                        End If
                        ' The array follows the column order 0..9. The hidden InvTotal column
                        ' always gets 0 and Resultado starts blank.
                        Dim row As String() = {productId, sellerSku, productName, qty_update, qty_movement, supplierName, locationName, supplierId, "", source}
                        DataGridView1.Rows.Add(row)


                    End If

                    i = i + 1

                Loop
                MDIParent1.MDIMessage_lbl.Text = "..."
                ' The count includes every found product, including rows whose location was not
                ' matched.
                GroupBox1.Text = "Items OK: " & ItemsOK
            Else
                MsgBox("Ocurrio un error al abrir archivo.", vbCritical + vbOKOnly, "Error")
            End If
        End Using

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim newincup As MySqlCommand

        Dim product_id As Integer
        Dim location_id As Integer
        ' Id 0 is the placeholder entry added in Load.
        Dim reason_id As Integer = ReasonCB.SelectedValue.ToString
        Dim batch_name As String = BatchNameTxt.Text
        Dim file_name As String = CSVFileNameTxt.Text
        Dim comments As String = CommentsTXT.Text
        Dim qty_update As Integer
        Dim result As Integer

        If reason_id = 0 Then
            MsgBox("Seleccione la razon de este ajuste", vbCritical + vbOKOnly, "Error")
            Return
        End If

        ' The comment must be at least five characters long; it is appended to the reason text in
        ' each adjustment note.
        If Len(comments) < 5 Then
            MsgBox("Escriba la razon del ajuste", vbCritical + vbOKOnly, "Error")
            Return
        End If


        ' The DialogResult values Yes and No equal vbYes and vbNo, so the comparisons below match
        ' the button pressed.
        result = MessageBox.Show("¿Esta a punto de hacer un cambio masivo de Stock, desea continuar?", "Aviso", MessageBoxButtons.YesNo)

        If result = vbNo Then
            Return
        End If

        If result = vbYes Then
            newincup = New MySqlCommand


            ' Applying requires the warehouse_changestock flag in the first row of the user data
            ' to be 1.
            If ds_userinfo.Tables(0).Rows(0)("warehouse_changestock") = 1 Then


                MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

                ' Each row runs in its own Try, so one failure marks only that row with "ERROR"
                ' and the loop continues.
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    Try
                        product_id = DataGridView1.Rows(i).Cells("product_id").Value
                        location_id = DataGridView1.Rows(i).Cells("destination_id").Value

                        ' Only rows with both a product and a location found are written; all
                        ' others are marked IGNORED.
                        If product_id <> 0 And location_id <> 0 Then
                            qty_update = DataGridView1.Rows(i).Cells("quantity").Value
                            ' The same location is passed as both source and destination. The
                            ' adjustment runs before the log insert, so if the insert fails the
                            ' stock is already changed but the row shows ERROR.
                            _ProductStockAdjust(product_id, location_id, location_id, 4, qty_update, batch_name,
                                                   ReasonCB.Text + " - " + comments)
                            '---- AGREGAR LOG -----'
                            newincup.Parameters.Clear()
                            ' One command object is reused for every row, and its parameters are
                            ' cleared before each insert so they do not pile up.
                            newincup.CommandText = "INSERT INTO `stock_update_csv` (`batch_name`, `file_name`, `location_id`, `product_id`, `quantity`, `user_id`, `date_creation`)  VALUES (@batch_name, @file_name, @location_id, @product_id, @quantity, @user_id, NOW());"
                            newincup.Parameters.AddWithValue("@batch_name", batch_name)
                            newincup.Parameters.AddWithValue("@file_name", file_name)
                            newincup.Parameters.AddWithValue("@location_id", location_id)
                            newincup.Parameters.AddWithValue("@product_id", product_id)
                            newincup.Parameters.AddWithValue("@quantity", qty_update)
                            newincup.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

                            _InsertUpdateData(newincup)

                            DataGridView1.Rows(i).Cells("response").Value = "UPDATED"
                        Else
                            DataGridView1.Rows(i).Cells("response").Value = "IGNORED"
                        End If

                    Catch ex As Exception
                        DataGridView1.Rows(i).Cells("response").Value = "ERROR: " & ex.Message
                    End Try


                Next

                MDIParent1.MDIMessage_lbl.Text = "..."

                ' This message appears even when some rows are IGNORED or ERROR; the Resultado
                ' column shows the outcome for each row.
                MsgBox("Se aplicaron correctamente los cambios")

            Else
                MsgBox("No tiene privilegios para modificar el inventario")
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Disposing closes the form and releases its controls and bound lists.
        Me.Dispose()
    End Sub

    Private Sub ProductStockUpdateCSV2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing disposes the form, so it is never reused after it is closed.
        Me.Dispose()
    End Sub
End Class
