' Lets the user pick a product for the warehouse picking form. Loading fills a supplier combo.
' Choosing a supplier rebuilds two autocomplete lists of that supplier's active products. Pressing
' Enter in either search box pulls the product id back out of the chosen suggestion, looks it up
' and hands it to WarehousePickingForm before closing. LblLoadComplete acts as a flag, so supplier
' changes are only handled once loading has finished.
Imports MySql.Data.MySqlClient

Public Class WarehousePickingProductSelection
    Private Sub WarehousePickingProductSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objCmd As New MySqlCommand

        ' A fixed row with id 0 is unioned in as the prompt, and ORDER BY 2 sorts all rows by the
        ' name column, so the prompt sorts among the supplier names.
        objCmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name'" & _
        " UNION SELECT supplier_id, supplier_name" & _
        " FROM supplier" & _
        " WHERE active = 1" & _
        " ORDER BY 2"

        Dim dsrecords As DataSet = _GetDataSet(objCmd, "ds_supplier_list")

        With CBSupplier_id
            .DataSource = dsrecords.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"

            ' Selects the first sorted row while the load flag is still unset, so no product lists
            ' are built yet.
            .SelectedIndex = 0
        End With

        ' Set only after binding, so the SelectedValueChanged events raised by assigning
        ' DataSource and SelectedIndex are ignored by the handler below.
        LblLoadComplete.Text = 1
    End Sub

    Private Sub CBSupplier_id_SelectedValueChanged(sender As Object, e As EventArgs) Handles CBSupplier_id.SelectedValueChanged
        ' The label text is compared to 1 through implicit conversion; the selected supplier id is
        ' then passed as a string to both list builders.
        If LblLoadComplete.Text = 1 Then
            LoadProductListSuggestByProductName(CBSupplier_id.SelectedValue.ToString)
            LoadProductListSuggestBySellerSku(CBSupplier_id.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Each suggestion has the form name *id -&gt; sku, e.g. Bolt *42 -&gt; AB-1, so the Enter
    ''' handler can recover the id from between the asterisk and the following " -".
    ''' </summary>
    Private Sub LoadProductListSuggestByProductName(supplier_id As String)
        Dim objCmd As New MySqlCommand

        objCmd.CommandText = _
            "SELECT a.product_id, a.product_name, a.seller_sku, a.supplier_id, a.supplier_name" & _
            " FROM v_getProductListFull_2 AS a" & _
            " WHERE a.active = 1 AND a.supplier_id = @supplier_id"

        objCmd.Parameters.AddWithValue("@supplier_id", supplier_id)

        Dim dsrecords As DataSet = _GetDataSet(objCmd, "ds_product_list")

        ' A new collection replaces the previous one, so switching suppliers drops the old
        ' suggestions.
        Dim AutoProducts As New AutoCompleteStringCollection()
        Dim Counter As Integer
        For counter = 0 To dsrecords.Tables(0).Rows.Count - 1
            AutoProducts.Add(dsrecords.Tables(0).Rows(counter)("product_name").ToString & " *" & dsrecords.Tables(0).Rows(counter)("product_id").ToString & " -> " & dsrecords.Tables(0).Rows(counter)("seller_sku").ToString)
        Next

        TxtSearchProductName.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchProductName.AutoCompleteCustomSource = AutoProducts
        TxtSearchProductName.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    ''' <summary>
    ''' Same query as the name list, but the entry puts the SKU first, as in AB-1 *42 -&gt; Bolt, so
    ''' the id is still the text right after the asterisk.
    ''' </summary>
    Private Sub LoadProductListSuggestBySellerSku(supplier_id As String)
        Dim objCmd As New MySqlCommand

        objCmd.CommandText = _
            "SELECT a.product_id, a.product_name, a.seller_sku, a.supplier_id, a.supplier_name" & _
            " FROM v_getProductListFull_2 AS a" & _
            " WHERE a.active = 1 AND a.supplier_id = @supplier_id"

        objCmd.Parameters.AddWithValue("@supplier_id", supplier_id)

        Dim dsrecords As DataSet = _GetDataSet(objCmd, "ds_product_list")

        Dim AutoProducts As New AutoCompleteStringCollection()
        Dim Counter As Integer
        For counter = 0 To dsrecords.Tables(0).Rows.Count - 1
            AutoProducts.Add(dsrecords.Tables(0).Rows(counter)("seller_sku").ToString & " *" & dsrecords.Tables(0).Rows(counter)("product_id").ToString & " -> " & dsrecords.Tables(0).Rows(counter)("product_name").ToString)
        Next

        TxtSearchSellerSku.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtSearchSellerSku.AutoCompleteCustomSource = AutoProducts
        TxtSearchSellerSku.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub TxtSearchSellerSku_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchSellerSku.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim objCmd As New MySqlCommand

            ' For AB-1 *42 -> Bolt, the text between "*" and " -" is 42; an extracted value that
            ' matches no product leads to the no-results message below.
            Dim product_id_scrap As String = _ScrapBetween(TxtSearchSellerSku.Text, "*", " -")

            objCmd.CommandText = _
                "SELECT * FROM v_getProductListFull_2" & _
                " WHERE product_id = @product_id"

            objCmd.Parameters.AddWithValue("@product_id", product_id_scrap)

            Dim dsrecords As DataSet = _GetDataSet(objCmd, "ds_product_info")

            ' Zero rows shows an error and leaves the dialog open for another try; otherwise only
            ' the first row is used.
            Select Case dsrecords.Tables(0).Rows.Count
                Case 0
                    MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Case Else
                    ' Writes into the default instance of WarehousePickingForm; _productSelected
                    ' receives the id after the label and name box are filled.
                    WarehousePickingForm.ScannedProductIdLbl.Text = dsrecords.Tables(0).Rows(0)("product_id")
                    WarehousePickingForm.ProductNameTxt.Text = dsrecords.Tables(0).Rows(0)("product_name")
                    WarehousePickingForm._productSelected(dsrecords.Tables(0).Rows(0)("product_id"))

                    ' The dialog closes only after the picking form has been updated.
                    Me.Close()
                    Me.Dispose()
            End Select
        End If
    End Sub

    Private Sub TxtSearchProductName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearchProductName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim objCmd As New MySqlCommand

            ' Same extraction as the SKU box: for Bolt *42 -> AB-1 the id is 42.
            Dim product_id_scrap As String = _ScrapBetween(TxtSearchProductName.Text, "*", " -")

            objCmd.CommandText = _
                "SELECT * FROM v_getProductListFull_2" & _
                " WHERE product_id = @product_id"

            objCmd.Parameters.AddWithValue("@product_id", product_id_scrap)

            Dim dsrecords As DataSet = _GetDataSet(objCmd, "ds_product_info")

            Select Case dsrecords.Tables(0).Rows.Count
                Case 0
                    MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
                Case Else
                    WarehousePickingForm.ScannedProductIdLbl.Text = dsrecords.Tables(0).Rows(0)("product_id")
                    WarehousePickingForm.ProductNameTxt.Text = dsrecords.Tables(0).Rows(0)("product_name")
                    WarehousePickingForm._productSelected(dsrecords.Tables(0).Rows(0)("product_id"))

                    Me.Close()
                    Me.Dispose()
            End Select
        End If
    End Sub

End Class
