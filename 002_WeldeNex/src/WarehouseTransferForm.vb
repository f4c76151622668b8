' Builds and posts warehouse stock transfers between locations. On load the form fills the source,
' destination and supplier pick lists, and then either starts a blank transfer or loads an
' existing one by the id in TransferIDTxt. Choosing a supplier feeds product suggestions to two
' search boxes. Pressing Enter in either box adds a grid line for the chosen product and
' locations. Saving checks the reference and each line's stock, writes the header and detail rows,
' and then hands off to _doTransfer, which confirms with the user, posts the stock movements and
' marks the header complete. The steps share state through grid column names and through three
' labels and text boxes: SourceLBL marks a new transfer, LblLoadComplete marks the end of loading,
' and TransferIDTxt holds the transfer id.
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class WarehouseTransferForm


    ''' <summary>
    ''' Binds the lists before assigning an existing header's values, so that SelectedValue can
    ''' match items that already exist. LblLoadComplete is set only at the very end, which keeps the
    ''' supplier handler from querying products while binding raises selection events.
    ''' </summary>
    Private Sub WarehouseTransferForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _cmd1 As New MySqlCommand
        ' The extra row with id 0 is a placeholder. The Enter handlers read a location id of 0 as
        ' "nothing chosen", and ORDER BY 2 sorts by the displayed text.
        _cmd1.CommandText = "SELECT 0 as location_id, '--' as location_name_concat " &
                                "UNION " &
                                "SELECT location_id,CONCAT(reference,'/',location_name) AS location_name_concat " &
                                "FROM mu_v_locationinfo WHERE warehouse_active = 1 " &
                                "ORDER BY 2"
        Dim _ds1 As DataSet = ModelMain._GetDataSet(_cmd1, "ds_location_list")
        With SourceLocationCB
            .DataSource = _ds1.Tables(0)
            .DisplayMember = "location_name_concat"
            .ValueMember = "location_id"
        End With

        ' Runs the same query a second time into its own DataSet so each combo box has its own
        ' table. If both were bound to one table they would share a single binding position, and
        ' choosing a source would also move the destination.
        Dim _ds1b As DataSet = ModelMain._GetDataSet(_cmd1, "ds_location_list_2")
        With DestinationLocationCB
            .DataSource = _ds1b.Tables(0)
            .DisplayMember = "location_name_concat"
            .ValueMember = "location_id"
        End With

        Dim _cmd3 As New MySqlCommand
        ' Uses the same placeholder pattern as the locations, with supplier_id 0. SelectedIndex =
        ' 0 then picks whichever row sorts first by name.
        _cmd3.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name'" &
                          " UNION " &
                          "SELECT supplier_id, supplier_name" &
                          " FROM supplier" &
                          " WHERE active = 1 ORDER BY 2"
        Dim _ds3 As DataSet = ModelMain._GetDataSet(_cmd3, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = _ds3.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        ' SourceLBL text "1" means a new transfer, so nothing is loaded. Any other value means
        ' editing the transfer whose id is in TransferIDTxt.
        If SourceLBL.Text = 1 Then
            '' se utiliza como nuevo
        Else
            Dim _cmd As New MySqlCommand
            ' The text is converted to Integer implicitly, so a blank or non-numeric id throws
            ' here.
            Dim _transfer_id As Integer = TransferIDTxt.Text
            _cmd.CommandText = "SELECT * FROM mu_v_transferheaderinfo WHERE transfer_id = " & _transfer_id
            Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "transfer_header_info")
            ' Reads only the first header row. If no header exists for the id, Rows(0) throws.
            SourceLocationCB.SelectedValue = _ds.Tables(0).Rows(0)("source_location_id")
            DestinationLocationCB.SelectedValue = _ds.Tables(0).Rows(0)("destination_location_id")
            TransReferenceTxt.Text = _ds.Tables(0).Rows(0)("reference")
            CommentsTXT.Text = _ds.Tables(0).Rows(0)("comments")

            ' Status 1 keeps saving and supplier selection open. Any other status, such as the 2
            ' that _doTransfer writes, disables both.
            If _ds.Tables(0).Rows(0)("current_status") = 1 Then
                Button1.Enabled = True
                CBSupplier_id.Enabled = True

            Else
                Button1.Enabled = False
                CBSupplier_id.Enabled = False
            End If

            _loadProductList(_transfer_id)


        End If
        LblLoadComplete.Text = 1
    End Sub
    ''' <summary>
    ''' Rebuilds the suggestions in both search boxes for the chosen supplier. Events raised during
    ''' Load are skipped through the LblLoadComplete flag.
    ''' </summary>
    Private Sub CBSupplier_id_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBSupplier_id.SelectedValueChanged
        If LblLoadComplete.Text = 1 Then
            LoadProductListSuggestByProductName(CBSupplier_id.SelectedValue.ToString)
            LoadProductListSuggestBySellerSku(CBSupplier_id.SelectedValue.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Each suggestion has the form "name *id -&gt; sku", for example "Bolt *42 -&gt; B-01". The
    ''' Enter handlers pass "*" and " -" to _ScrapBetween and use the result as the product id, so
    ''' this layout must keep the id between those two markers.
    ''' </summary>
    Private Sub LoadProductListSuggestByProductName(supplier_id As String)
        Dim _cmd As New MySqlCommand
        _cmd.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku, a.supplier_id, a.supplier_name FROM v_getProductListFull_2 AS a WHERE a.active = 1 AND a.supplier_id = @supplier_id"

        _cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_product_list")

        Dim MyCollection As AutoCompleteStringCollection = New AutoCompleteStringCollection

        Dim x As Integer
        ' With no products _str is -1, so the loop never runs and the search box gets an empty
        ' suggestion list.
        Dim _str As Integer = _ds.Tables(0).Rows.Count - 1
        For x = 0 To _str
            MyCollection.Add(_ds.Tables(0).Rows(x).Item("product_name").ToString + " *" + _ds.Tables(0).Rows(x).Item("product_id").ToString + " -> " + _ds.Tables(0).Rows(x).Item("seller_sku").ToString)
        Next
        TxtSearchProductName.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchProductName.AutoCompleteCustomSource = MyCollection
        TxtSearchProductName.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the stored detail lines of a transfer. The array order must
    ''' match the grid's column order, because later code reads the cells back by the names
    ''' product_id, seller_sku, quantity, line_id, source_location_id and destination_location_id.
    ''' </summary>
    Private Sub _loadProductList(transfer_id)

        DataGridView1.Rows.Clear()

        Dim _cmd As New MySqlCommand
        _cmd.CommandText = "SELECT * FROM mu_v_transferdetailinfo WHERE transfer_id = " & transfer_id

        Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_detail_info")
        Dim _records As Integer = _ds.Tables(0).Rows.Count

        ' With no detail lines the grid stays empty, the group caption shows "0 Items" and an
        ' error box appears.
        If _records <= 0 Then
            GroupBox3.Text = "0 Items"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            Dim _row_location As String()
            Dim _sourcelocation As String, _Destination_location_text As String
            Dim _Source_location_id As Integer, _Destination_location_id As Integer

            For x As Integer = 0 To _ds.Tables(0).Rows.Count - 1
                ' A missing location shows as "NA" with id 0, and the Save checks then use that 0
                ' as the location id.
                If IsDBNull(_ds.Tables(0).Rows(x).Item("source_location_name")) Then
                    _sourcelocation = "NA"
                    _Source_location_id = 0
                Else
                    _sourcelocation = _ds.Tables(0).Rows(x).Item("source_location_name")
                    _Source_location_id = _ds.Tables(0).Rows(x).Item("source_location_id")
                End If
                If IsDBNull(_ds.Tables(0).Rows(x).Item("destination_location_name")) Then
                    _Destination_location_text = "NA"
                    _Destination_location_id = 0
                Else
                    _Destination_location_text = _ds.Tables(0).Rows(x).Item("destination_location_name")
                    _Destination_location_id = _ds.Tables(0).Rows(x).Item("destination_location_id")
                End If

                ' Building a String() converts every value to text. The grid then holds ids and
                ' quantities as strings, which the Save code converts back to Integer implicitly.
                _row_location = {_ds.Tables(0).Rows(x).Item("product_id"), _ds.Tables(0).Rows(x).Item("seller_sku"), _ds.Tables(0).Rows(x).Item("product_name"), _ds.Tables(0).Rows(x).Item("supplier_name"), _ds.Tables(0).Rows(x).Item("quantity"), _ds.Tables(0).Rows(x).Item("line_id"), _sourcelocation, _Source_location_id, _Destination_location_text, _Destination_location_id}
                DataGridView1.Rows.Add(_row_location)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the product-name suggestions with the SKU first, as in "B-01 *42 -&gt; Bolt". The id
    ''' stays between the same markers, so one extraction works for both boxes.
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku(supplier_id As String)
        Dim _cmd As New MySqlCommand
        _cmd.CommandText = "SELECT a.product_id, a.product_name, a.seller_sku, a.supplier_id, a.supplier_name FROM v_getProductListFull_2 AS a WHERE a.active = 1 AND a.supplier_id = @supplier_id"

        _cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_product_list")

        Dim MyCollection As AutoCompleteStringCollection = New AutoCompleteStringCollection

        Dim x As Integer
        Dim _str As Integer = _ds.Tables(0).Rows.Count - 1
        For x = 0 To _str
            MyCollection.Add(_ds.Tables(0).Rows(x).Item("seller_sku").ToString + " *" + _ds.Tables(0).Rows(x).Item("product_id").ToString + " -> " + _ds.Tables(0).Rows(x).Item("product_name").ToString)
        Next
        TxtSearchSellerSku.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSellerSku.AutoCompleteCustomSource = MyCollection
        TxtSearchSellerSku.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' On Enter the handler extracts the product id, requires both locations, looks up their names,
    ''' fetches the product and appends one grid line. Either missing location clears the box and
    ''' stops before any product query.
    ''' </summary>
    Private Sub TxtSearchProductName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchProductName.KeyDown
        If e.KeyCode = Keys.Enter Then

            Dim _cmd As New MySqlCommand
            Dim _cmd2 As New MySqlCommand
            Dim _SearchString As String
            ' For the text "Bolt *42 -> B-01" the markers enclose "42", which becomes the
            ' product_id parameter below. Typed text without the markers does not yield a valid
            ' id.
            _SearchString = ModelMain._ScrapBetween(TxtSearchProductName.Text, "*", " -")

            ' SelectedValue is turned into text and then implicitly into Integer. The placeholder
            ' row gives 0, which the checks below reject.
            Dim _source_location_id As Integer = SourceLocationCB.SelectedValue.ToString
            Dim _destination_location_id As Integer = DestinationLocationCB.SelectedValue.ToString
            Dim _Source_name, _Destination_name As String

            If _source_location_id = 0 Then
                MsgBox("Selecciona la ubicación de origen para esta linea", MsgBoxStyle.Information, "Aviso")
                TxtSearchProductName.Text = ""
                TxtSearchProductName.Focus()
                Exit Sub
            End If

            If _destination_location_id = 0 Then
                MsgBox("Selecciona la ubicación de destino para esta linea", MsgBoxStyle.Information, "Aviso")
                TxtSearchProductName.Text = ""
                TxtSearchProductName.Focus()
                Exit Sub
            End If
            '----------------->Buscamos el nombre de la ubicación de origen
            _cmd2.CommandText = "select location_name from mu_v_locationinfo where location_id = " & _source_location_id
            ' The same command object is reused for both name lookups by replacing its text.
            _Source_name = ModelMain._execScalar(_cmd2)


            '----------------->Buscamos el nombre de la ubicación de destino'
            _cmd2.CommandText = "select location_name from mu_v_locationinfo where location_id = " & _destination_location_id
            _Destination_name = ModelMain._execScalar(_cmd2)

            _cmd.CommandText = "SELECT * FROM v_getProductListFull_2 WHERE product_id = @product_id"

            _cmd.Parameters.AddWithValue("@product_id", _SearchString)
            ' Only the first matching row is used.
            Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_product_info")
            Dim _records As Integer = _ds.Tables(0).Rows.Count
            If _records <= 0 Then
                GroupBox3.Text = "0 Items"
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Else
                ' A new line always starts with quantity 1 and line_id 0. Adding the same product
                ' twice gives two lines, and _doTransfer adds their quantities together per source
                ' location.
                Dim _row_location As String() = {_ds.Tables(0).Rows(0).Item("product_id"), _ds.Tables(0).Rows(0).Item("seller_sku"), _ds.Tables(0).Rows(0).Item("product_name"), _ds.Tables(0).Rows(0).Item("supplier_name"), 1, 0, _Source_name, _source_location_id, _Destination_name, _destination_location_id}
                DataGridView1.Rows.Add(_row_location)
                TxtSearchProductName.Text = ""
                TxtSearchProductName.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the product-name handler, but for the SKU search box.
    ''' </summary>
    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        If e.KeyCode = Keys.Enter Then

            Dim _cmd As New MySqlCommand
            Dim _cmd2 As New MySqlCommand
            Dim _SearchString As String
            _SearchString = ModelMain._ScrapBetween(TxtSearchSellerSku.Text, "*", " -")

            Dim _source_location_id As Integer = SourceLocationCB.SelectedValue.ToString
            Dim _destination_location_id As Integer = DestinationLocationCB.SelectedValue.ToString
            Dim _Source_name, _Destination_name As String
            If _source_location_id = 0 Then
                MsgBox("Selecciona la ubicación de origen para esta linea", MsgBoxStyle.Information, "Aviso")
                TxtSearchSellerSku.Text = ""
                TxtSearchSellerSku.Focus()
                Exit Sub
            End If

            If _destination_location_id = 0 Then
                MsgBox("Selecciona la ubicación de destino para esta linea", MsgBoxStyle.Information, "Aviso")
                TxtSearchSellerSku.Text = ""
                TxtSearchSellerSku.Focus()
                Exit Sub
            End If

            '----------------->Buscamos el nombre de la ubicación de origen
            _cmd2.CommandText = "select location_name from mu_v_locationinfo where location_id = " & _source_location_id
            _Source_name = ModelMain._execScalar(_cmd2)


            '----------------->Buscamos el nombre de la ubicación de destino'
            _cmd2.CommandText = "select location_name from mu_v_locationinfo where location_id = " & _destination_location_id
            _Destination_name = ModelMain._execScalar(_cmd2)

            _cmd.CommandText = "SELECT * FROM v_getProductListFull_2 WHERE product_id = @product_id"

            _cmd.Parameters.AddWithValue("@product_id", _SearchString)
            Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_product_info")
            Dim _records As Integer = _ds.Tables(0).Rows.Count
            If _records <= 0 Then
                GroupBox3.Text = "0 Items"
                MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Else
                Dim _row_location As String() = {_ds.Tables(0).Rows(0).Item("product_id"), _ds.Tables(0).Rows(0).Item("seller_sku"), _ds.Tables(0).Rows(0).Item("product_name"), _ds.Tables(0).Rows(0).Item("supplier_name"), 1, 0, _Source_name, _source_location_id, _Destination_name, _destination_location_id}
                DataGridView1.Rows.Add(_row_location)
                TxtSearchSellerSku.Text = ""
                TxtSearchSellerSku.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the transfer. First it requires a reference of at least 4 characters. Then every line
    ''' must pass the permission and stock checks before anything is written. After that the header
    ''' and detail rows are written, and _doTransfer runs before the form closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The check loop below overwrites these two variables with each line's locations. The
        ' header therefore receives the last grid line's source and destination, or the combo box
        ' values when the grid is empty.
        Dim _source_location_id As Integer = SourceLocationCB.SelectedValue
        Dim _destination_location_id As Integer = DestinationLocationCB.SelectedValue
        Dim _ref As String
        Dim _comments As String
        Dim _transfer_id As Integer
        Dim _productid As Integer
        Dim _sellersku As String
        Dim _qty As Integer
        Dim _line_id As Integer

        _ref = TransReferenceTxt.Text
        _comments = CommentsTXT.Text

        If Len(_ref) < 4 Then
            MsgBox("Escriba la referencia para esta transferencia", MsgBoxStyle.Critical, "Error")
            TransReferenceTxt.Focus()
            Exit Sub
        Else
            ' Checks each line on its own quantity only. The combined per-product total is checked
            ' later in _doTransfer.
            For _rowinfo = 0 To DataGridView1.Rows.Count - 1
                _productid = DataGridView1.Rows(_rowinfo).Cells("product_id").Value
                _qty = DataGridView1.Rows(_rowinfo).Cells("quantity").Value
                _sellersku = DataGridView1.Rows(_rowinfo).Cells("seller_sku").Value
                _line_id = DataGridView1.Rows(_rowinfo).Cells("line_id").Value

                _source_location_id = DataGridView1.Rows(_rowinfo).Cells("source_location_id").Value
                _destination_location_id = DataGridView1.Rows(_rowinfo).Cells("destination_location_id").Value
                ' Permission comes from the warehouse_changestock field in the first row of the
                ' user info dataset. Without it, the save stops before any header is written.
                If ModelUser.ds_userinfo.Tables(0).Rows(0)("warehouse_changestock") = 1 Then
                    If ModelWarehouse._inStock(_productid, _source_location_id, _qty) Then

                    Else
                        MsgBox("No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: " & _sellersku)
                        Exit Sub
                    End If
                Else
                    MsgBox("No tiene privilegios para modificar el inventario (warehouse_changestock=0)")
                    Exit Sub
                End If
            Next
            ' A new header's id is written back to TransferIDTxt, because _doTransfer reads the
            ' transfer id from that box and not from this variable.
            If SourceLBL.Text = 1 Then
                _transfer_id = ModelTransfer._addTransferHeader(_ref, _comments, _source_location_id, _destination_location_id)
                TransferIDTxt.Text = _transfer_id
            Else
                _transfer_id = TransferIDTxt.Text
                ModelTransfer._updTransferHeader(_transfer_id, _ref, _comments, _source_location_id, _destination_location_id)
                ' The grid holds the full list of lines, so the stored detail rows for this id are
                ' cleaned and every grid line is written again below.
                ModelTransfer._cleanTransferDetailRows(_transfer_id)
            End If
            For _rowinfo = 0 To DataGridView1.Rows.Count - 1
                _productid = DataGridView1.Rows(_rowinfo).Cells("product_id").Value
                _qty = DataGridView1.Rows(_rowinfo).Cells("quantity").Value
                _sellersku = DataGridView1.Rows(_rowinfo).Cells("seller_sku").Value
                _line_id = DataGridView1.Rows(_rowinfo).Cells("line_id").Value
                _source_location_id = DataGridView1.Rows(_rowinfo).Cells("source_location_id").Value
                _destination_location_id = DataGridView1.Rows(_rowinfo).Cells("destination_location_id").Value
                If SourceLBL.Text = 1 Then
                    ModelTransfer._addTransferDetailRow(_transfer_id, _productid, _qty, _source_location_id, _destination_location_id)
                Else
                    ModelTransfer._addTransferDetailRow(_transfer_id, _productid, _qty, _source_location_id, _destination_location_id)
                End If
            Next
            ' _doTransfer can stop early, when the user declines or a check fails. In that case
            ' the header and details stay saved, the status is left unchanged, and this method
            ' still shows its success message and disposes the form.
            _doTransfer()
            MsgBox("Se guardo correctamente informacion: " & _transfer_id, MsgBoxStyle.Information, "Transferencias")
            Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then makes one checking pass over all lines before a second pass
    ''' posts any stock movement. A shortage or missing permission is therefore reported before the
    ''' first movement is made. Finally it sets the header status to 2.
    ''' </summary>
    Private Sub _doTransfer()
        Dim _confirm As Integer
        ' MessageBox.Show returns a DialogResult, which is stored as an Integer and compared with
        ' DialogResult.No. Declining leaves the transfer saved without moving any stock.
        _confirm = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        If _confirm = DialogResult.No Then
            Exit Sub
        End If

        Dim _productid As Integer
        Dim _sellersku As String
        Dim _qty As Integer
        Dim _line_id As Integer
        Dim _source_location_id As Integer
        Dim _destination_location_id As Integer
        Dim _transfer_id As Integer = TransferIDTxt.Text

        Dim _comments As String = CommentsTXT.Text
        Dim _ref As String = TransReferenceTxt.Text

        For _rowinfo = 0 To DataGridView1.Rows.Count - 1
            _productid = DataGridView1.Rows(_rowinfo).Cells("product_id").Value
            _qty = DataGridView1.Rows(_rowinfo).Cells("quantity").Value
            _sellersku = DataGridView1.Rows(_rowinfo).Cells("seller_sku").Value
            _line_id = DataGridView1.Rows(_rowinfo).Cells("line_id").Value
            _source_location_id = DataGridView1.Rows(_rowinfo).Cells("source_location_id").Value
            _destination_location_id = DataGridView1.Rows(_rowinfo).Cells("destination_location_id").Value
            ' Earlier rows taking the same product from the same location draw on the same stock,
            ' so this row is checked for its quantity and theirs together.
            For _prev = 0 To _rowinfo - 1
                If DataGridView1.Rows(_prev).Cells("product_id").Value = _productid And DataGridView1.Rows(_prev).Cells("source_location_id").Value = _source_location_id Then _qty += DataGridView1.Rows(_prev).Cells("quantity").Value
            Next

            If ModelUser.ds_userinfo.Tables(0).Rows(0)("warehouse_changestock") = 1 Then
                If ModelWarehouse._inStock(_productid, _source_location_id, _qty) Then

                Else
                    MsgBox("No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: " & _sellersku)
                    Exit Sub
                End If
            Else
                MsgBox("No tiene privilegios para modificar el inventario (warehouse_changestock=0)")
                Exit Sub
            End If

        Next

        ' In the posting pass each line is rechecked with its own quantity just before its
        ' movement is recorded. The transfer id, reference and comments are passed along with the
        ' line's two locations.
        For _rowinfo = 0 To DataGridView1.Rows.Count - 1
            _productid = DataGridView1.Rows(_rowinfo).Cells("product_id").Value
            _qty = DataGridView1.Rows(_rowinfo).Cells("quantity").Value
            _sellersku = DataGridView1.Rows(_rowinfo).Cells("seller_sku").Value
            _line_id = DataGridView1.Rows(_rowinfo).Cells("line_id").Value
            _source_location_id = DataGridView1.Rows(_rowinfo).Cells("source_location_id").Value
            _destination_location_id = DataGridView1.Rows(_rowinfo).Cells("destination_location_id").Value

            If ModelUser.ds_userinfo.Tables(0).Rows(0)("warehouse_changestock") = 1 Then
                If ModelWarehouse._inStock(_productid, _source_location_id, _qty) Then
                    ModelStock._ProductStockUpdate(_productid, _qty, 2, _transfer_id, "Ref:" & _ref & " - " & _comments, _source_location_id, _destination_location_id, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")
                Else
                    MsgBox("No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: " & _sellersku)
                    Exit Sub
                End If
            Else
                MsgBox("No tiene privilegios para modificar el inventario (warehouse_changestock=0)")
                Exit Sub
            End If
        Next

        Dim _cmd As New MySqlCommand
        ' Status 2 is the value that makes Load disable saving and supplier selection when this
        ' transfer is opened again.
        _cmd.CommandText = "UPDATE `transfer_header` SET  current_status = 2 WHERE transfer_id = " & _transfer_id
        ModelMain._InsertUpdateData(_cmd)
        MsgBox("Se completo la transferencia")
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the form whenever it closes, so its controls and bound data are released.
    ''' </summary>
    Private Sub WarehouseTransferForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub
End Class
