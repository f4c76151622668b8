' Loads a supplier's stock file (CSV) into a grid so the user can review product matches and new
' quantities, then applies them as stock adjustments at one location. Loading the form fills the
' location, supplier and reason lists, each with a placeholder row of id 0, sets a random batch
' number and builds the grid's seven columns. Button3 reads the file, looks up each line's product
' for the chosen supplier and adds one grid row per data line. Button1 then walks those rows,
' adjusts stock through _ProductStockAdjust and logs each change in stock_update_csv. The grid,
' batch number and file name text box are the state the two buttons share, so a file must be
' loaded before applying.
Imports MySql.Data.MySqlClient

Public Class ProductStockUpdateCSVfrm
    Private Sub ProductStockUpdateCSVfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Randomize seeds Rnd from the clock, and Rnd is in [0,1), so Int(100000*Rnd+1) gives a
        ' batch number from 1 to 100000; for example, Rnd 0.42 gives 42001. The number later tags
        ' every adjustment and log row made by one apply.
        Randomize()
        Dim num As Integer = Int((100000 * Rnd()) + 1)
        BatchNameTxt.Text = num


        'LOCATIONS AND COUNTRY SITE-----------------------------------------
        Dim cmd As New MySqlCommand
        ' The UNION adds a placeholder row with id 0 to the real locations, and the apply step
        ' treats id 0 as nothing chosen. ORDER BY 2 sorts the combined rows by their display text.
        cmd.CommandText = "SELECT 0 as 'location_id', '--Elija una opcion--' as 'location_name_concat'" & _
                                " UNION " &
                                "SELECT location_id,CONCAT(reference,'/',location_name) AS location_name_concat" & _
                                " FROM mu_v_locationinfo" & _
                                " ORDER BY 2"
        Dim ds_locationinfo As DataSet
        ds_locationinfo = _GetDataSet(cmd, "ds_location_list")

        With LocationNameCB
            .DataSource = ds_locationinfo.Tables(0)
            .DisplayMember = "location_name_concat"
            .ValueMember = "location_id"
        End With


        'SUPPLIERS-----------------------------------------
        Dim cmdSupplier As New MySqlCommand
        ' Only active suppliers are listed, sorted by name, and SelectedIndex 0 selects the first
        ' row of that sorted list.
        cmdSupplier.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name'" & _
                                " UNION " &
                                "SELECT supplier_id, supplier_name" & _
                                " FROM supplier" & _
                                " WHERE active = 1 ORDER BY 2"
        Dim ds_supplier As DataSet
        ds_supplier = _GetDataSet(cmdSupplier, "ds_supplier_list")

        With CBSupplier_id
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        SeparatorCB.SelectedIndex = 0

        'REASONS-----------------------------------------
        cmdSupplier.CommandText = "SELECT 0 as 'reason_id', '--Elija una opcion--' as 'reason_description'" & _
                                " UNION " &
                                "SELECT reason_id, reason_description" & _
                                " FROM move_reason" & _
                                " ORDER BY 1"
        Dim ds_reason As DataSet
        ' The reason query reuses cmdSupplier with new text. ORDER BY 1 sorts by id, which puts
        ' the placeholder with id 0 before any positive id.
        ds_reason = _GetDataSet(cmdSupplier, "ds_reason_list")

        With ReasonCB
            .DataSource = ds_reason.Tables(0)
            .DisplayMember = "reason_description"
            .ValueMember = "reason_id"
            .SelectedIndex = 0
        End With


        'INICIALIZAR DATAGRID-----------------------------------------------------------

        DataGridView1.AutoGenerateColumns = False
        ' The seven columns are created by count and then named, and Button1 uses those Name
        ' values as keys to read product_id and quantity and to write response. Only quantity,
        ' inventory_qty and qty_onhand stay editable, so the user can correct a new quantity
        ' before applying.
        DataGridView1.ColumnCount = 7
        DataGridView1.Columns(0).Name = "product_id"
        DataGridView1.Columns(0).HeaderText = "SKU"
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(0).ReadOnly = True

        DataGridView1.Columns(1).Name = "seller_sku"
        DataGridView1.Columns(1).HeaderText = "SellerSKU"
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(1).Width = 60
        DataGridView1.Columns(1).ReadOnly = True


        DataGridView1.Columns(2).Name = "product_name"
        DataGridView1.Columns(2).HeaderText = "Item"
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(2).ReadOnly = True


        DataGridView1.Columns(3).Name = "quantity"
        DataGridView1.Columns(3).HeaderText = "NewStock"
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(3).Width = 60

        DataGridView1.Columns(4).Name = "inventory_qty"
        DataGridView1.Columns(4).HeaderText = "CurrentQtyOLD"
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(4).Width = 60

        DataGridView1.Columns(5).Name = "qty_onhand"
        DataGridView1.Columns(5).HeaderText = "InvTotal"
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(5).Width = 60

        DataGridView1.Columns(6).Name = "response"
        DataGridView1.Columns(6).HeaderText = "Resultado"
        DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DataGridView1.Columns(6).Width = 60
        DataGridView1.Columns(6).ReadOnly = True


        LoadFlagLbl.Text = 1
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a chosen CSV file, clearing earlier rows first so that each load
    ''' replaces the previous one. SelectedValue is converted through its text to an Integer, so the
    ''' placeholder yields 0 and stops the load.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
        Dim supplier_id As Integer = CBSupplier_id.SelectedValue.ToString()
        Dim separatorValue As String = SeparatorCB.SelectedItem
        If supplier_id = 0 Then
            MsgBox("Seleccione un proveedor antes de cargar su archivo de Stock", MsgBoxStyle.Critical, "Error")
        Else
            'LOADING CSV-----------------------------------------------------------
            Dim FilePath As String = ""
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            OpenFileDialog1.DefaultExt = "txt"
            OpenFileDialog1.Filter = "CSV files (*.csv)|*.CSV"
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True

            ' Cancelling the dialog returns with the grid already cleared and the previous file
            ' name still in CSVFileNameTxt.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                FilePath = OpenFileDialog1.FileName
                CSVFileNameTxt.Text = FilePath
            Else
                Return
            End If

            Using sr As System.IO.StreamReader = New System.IO.StreamReader(FilePath)

                Dim oneLine As String = ""
                If System.IO.File.Exists(FilePath) Then

                    MDIParent1.MDIMessage_lbl.Text = "Cargando informacion..."
                    ' lineNumber starts at 1, so the first line is always treated as a header. k
                    ' counts only rows whose product was found and is shown in GroupBox1 after the
                    ' loop.
                    Dim lineNumber As Integer = 1
                    Dim k As Integer
                    While sr.Peek <> -1
                        oneLine = sr.ReadLine
                        ' Field 0 is the product code and field 2 the new quantity. Field 1 is never
                        ' read. A line with fewer than three fields is skipped, unless its field 0 is
                        ' long enough to be taken below as a wrong separator.
                        Dim columns As String() = Split(oneLine, separatorValue)
                        ' With separator ',' the line 'SKU123;x;5' splits into one field of 10
                        ' characters and is skipped silently. A first field over 40 characters
                        ' triggers the separator error instead.
                        If lineNumber = 1 OrElse (columns.Length < 3 AndAlso Len(columns(0)) <= 40) Then
                            'IGNORE HEADER
                        Else
                            Dim cmd As New MySqlCommand
                            ' Stops the whole load at the first such line. Rows already added stay
                            ' in the grid, but the file name is cleared.
                            If Len(columns(0)) > 40 Then
                                MsgBox("No se pudo cargar su archivo, verifique y cambie el separador")
                                CSVFileNameTxt.Text = ""
                                Exit Sub
                            End If
                            ' The radio button picks whether field 0 is matched against product_id
                            ' or seller_sku. The trimmed code goes in as the @sku parameter, while
                            ' supplier_id, already an Integer, is joined into the text, so only
                            ' products of the chosen supplier match.
                            If ByProductIDRB.Checked = True Then
                                cmd.CommandText = "SELECT * FROM mu_v_productinfo WHERE product_id = @sku AND supplier_id = " & supplier_id
                            Else
                                cmd.CommandText = "SELECT * FROM mu_v_productinfo WHERE seller_sku = @sku AND supplier_id = " & supplier_id
                            End If
                            cmd.Parameters.AddWithValue("@sku", columns(0).Trim)

                            Dim ds_productInfo As DataSet
                            ds_productInfo = _GetDataSet(cmd, "ds_productInfo")

                            Dim rowCount As Integer = ds_productInfo.Tables(0).Rows.Count
                            Dim product_id As Integer
                            Dim product_name As String
                            Dim product_sellersku As String
                            Dim qty_onhand As Integer = 0
                            Dim inventory_qty As Integer = 0
                            'NOT FOUND
                            If rowCount <= 0 Then
                                ' A product that is not found still gets a grid row with
                                ' product_id 0, which Button1 marks IGNORED instead of adjusting.
                                product_id = 0
                                product_name = "NOT FOUND"
                                product_sellersku = "NA"
                            Else
                                ' Only the first returned row is used if the view yields several.
                                ' A null qty_onhand is shown as 0.
                                product_id = ds_productInfo.Tables(0).Rows(0).Item("product_id")
                                product_name = ds_productInfo.Tables(0).Rows(0).Item("product_name")
                                product_sellersku = ds_productInfo.Tables(0).Rows(0).Item("seller_sku")
                                inventory_qty = ds_productInfo.Tables(0).Rows(0).Item("inventory_qty")
                                If IsDBNull(ds_productInfo.Tables(0).Rows(0).Item("qty_onhand")) Then
                                    qty_onhand = 0
                                Else
                                    qty_onhand = ds_productInfo.Tables(0).Rows(0).Item("qty_onhand")
                                End If
                            End If
                            If product_id <> 0 Then
                                k += 1
                            End If
                            ' The values fill the first six column positions, so field 2 lands
                            ' unchanged in the editable quantity column. The response cell stays
                            ' empty until applying, and the integers become strings through
                            ' implicit conversion.
                            Dim row As String() = New String() {product_id, product_sellersku, product_name, columns(2), inventory_qty, qty_onhand}
                            DataGridView1.Rows.Add(row)
                        End If
                        lineNumber += 1
                    End While
                    MDIParent1.MDIMessage_lbl.Text = "..."

                    GroupBox1.Text = "Items OK: " & k
                Else
                    MsgBox("Ocurrio un error al abrir archivo.", MsgBoxStyle.Critical, "Error")

                    Return
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Applies every grid row as a stock adjustment. It first requires a location, supplier and
    ''' reason other than the placeholder 0 and a comment of at least five characters; for example,
    ''' 'ok' fails with length 2. It then asks for confirmation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim supplier_id As Integer = CBSupplier_id.SelectedValue.ToString()
        Dim location_id As Integer = LocationNameCB.SelectedValue.ToString()
        Dim reason_id As Integer = ReasonCB.SelectedValue.ToString()
        Dim batch_name As String = BatchNameTxt.Text
        Dim file_name As String = CSVFileNameTxt.Text
        Dim comments As String = CommentsTXT.Text

        If supplier_id = 0 Then
            MsgBox("Seleccione un proveedor antes de cargar su archivo de Stock", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If location_id = 0 Then
            MsgBox("Seleccione una ubicacion antes de cargar su archivo de Stock", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If reason_id = 0 Then
            MsgBox("Seleccione la razon de este ajuste", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        If Len(comments) < 5 Then
            MsgBox("Escriba la razon del ajuste", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim result As Integer = MessageBox.Show("¿Esta a punto de hacer un cambio masivo de Stock, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Exit Sub
        ElseIf result = DialogResult.Yes Then

            'REVISAR BANDERA DE CAMBIO DE STOCK EN EL USUARIO
            Dim product_id As Integer
            Dim quantity As Integer
            Dim com As New MySqlCommand
            ' Stock changes go ahead only when the warehouse_changestock flag in the first row of
            ' ModelUser.ds_userinfo equals 1. Otherwise no row is touched.
            If ModelUser.ds_userinfo.Tables(0).Rows(0).Item("warehouse_changestock") = 1 Then
                ' UPDATE STOCK HERE
                MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
                ' Each row runs in its own Try, so a failure writes ERROR with the message into
                ' that row's response cell and the loop moves on. The closing message appears
                ' whatever the per-row results, so failures show only in the Resultado column.
                For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                    Try
                        product_id = Me.DataGridView1.Rows(i).Cells("product_id").Value
                        If product_id = 0 Then
                            DataGridView1.Rows(i).Cells("response").Value = "IGNORED"
                        Else
                            ' quantity is read from the grid cell, so an edit made after loading
                            ' is what gets applied. Text that is not a number throws here and is
                            ' caught as an ERROR row.
                            quantity = Me.DataGridView1.Rows(i).Cells("quantity").Value

                            ' The same location_id is passed twice, along with 4 and the batch
                            ' number, and the reason text and comment are joined into the note.
                            ' The adjustment runs before the log insert, so if the insert fails
                            ' the stock is already changed but the row reads ERROR.
                            Call _ProductStockAdjust(product_id, location_id, location_id, 4, quantity, batch_name, ReasonCB.Text & " - " & comments)

                            ' One command is reused for every row, so its parameters are cleared
                            ' first. Without this, the second row would add the same parameter
                            ' names again.
                            com.Parameters.Clear()
                            com.CommandText = "INSERT INTO `stock_update_csv` (`batch_name`, `file_name`, `location_id`, `product_id`, `quantity`, `user_id`, `date_creation`) " &
                           " VALUES (@batch_name, @file_name, @location_id, @product_id, @quantity, @user_id, NOW());"
                            com.Parameters.AddWithValue("@batch_name", batch_name)
                            com.Parameters.AddWithValue("@file_name", file_name)
                            com.Parameters.AddWithValue("@location_id", location_id)
                            com.Parameters.AddWithValue("@product_id", product_id)
                            com.Parameters.AddWithValue("@quantity", quantity)
                            ' The user id comes from the text of MDIParent1's label, not from
                            ' ModelUser.
                            com.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

                            Call _InsertUpdateData(com)
                            DataGridView1.Rows(i).Cells("response").Value = "UPDATED"
                        End If

                    Catch ex As Exception
                        DataGridView1.Rows(i).Cells("response").Value = "ERROR: " & ex.Message
                    End Try

                Next
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("Se aplicaron correctamente los cambios")
            Else
                MsgBox("No tiene privilegios para modificar el inventario")
            End If
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Dispose closes and releases the form, and the loaded grid and batch number go with it.
        Me.Dispose()
    End Sub
End Class
