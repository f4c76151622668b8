Imports MySql.Data.MySqlClient
''' <summary>
''' Supplier quotation (one quotation_items row). QuoteList opens it with SourceLBL 1 and quoteid
''' to edit a quote, or SourceLBL 0 for a new one; PurchaseOrderModPayment embeds it and reads
''' ProductIdTxt.
''' </summary>
Public Class QuoteForm
    ''' <summary>
    ''' quote_id loaded when SourceLBL is 1.
    ''' </summary>
    Public quoteid As Integer = 0

    ''' <summary>
    ''' Fills the supplier list first, then, only when SourceLBL is "1", loads quoteid into the
    ''' fields. SourceLBL and quoteid must therefore be set before the form loads. Any other value
    ''' of SourceLBL sets the form up for a new quote.
    ''' </summary>
    Private Sub QuoteForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim ds As DataSet

        'Lista de proveedores
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ds = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdCB
            .DataSource = ds.Tables(0)
            .DisplayMember = ("supplier_name")
            .ValueMember = ("supplier_id")
            .SelectedIndex = 0
        End With

        If SourceLBL.Text = "1" Then
            cmd.CommandText = "SELECT a.*, b.product_name, b.seller_sku, c.status_name FROM quotation_items AS a " &
                "LEFT JOIN product AS b ON b.product_id = a.product_id " &
                "LEFT JOIN quotation_status AS c ON c.status_id = a.current_status_id WHERE a.quote_id = @quote_id"
            ' The same command object is reused, so the @quote_id parameter sits beside the
            ' earlier text and is bound only to this query.
            cmd.Parameters.AddWithValue("@quote_id", quoteid)
            ds = _GetDataSet(cmd, "ds_quote")
            ' When no row matches, the fields stay empty while quoteid and SourceLBL keep their
            ' values.
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("No existe la cotizacion " & quoteid, MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
            Dim r As DataRow = ds.Tables(0).Rows(0)
            Me.Text = "Cotizacion #" & quoteid
            QuoteIdTxt.Text = quoteid.ToString
            SupplierIdCB.SelectedValue = r("supplier_id")
            ProductIdTxt.Text = r("product_id").ToString
            ProductNameTxt.Text = r("product_name").ToString
            SellerSkuTxt.Text = r("seller_sku").ToString
            QuantityTxt.Text = r("quantity").ToString
            UnitCostTxt.Text = r("unit_cost").ToString
            SpecialPriceTxt.Text = r("special_price").ToString
            FobCostTxt.Text = r("fob_cost").ToString
            ExchangeTypeTxt.Text = r("exchange_type").ToString
            StatusNameTxt.Text = r("status_name").ToString
            ' A NULL production date leaves the date picker at its current value instead of
            ' clearing it.
            If Not IsDBNull(r("date_production")) Then DateProductionDtp.Value = r("date_production")
            ProductionDaysTxt.Text = r("production_days").ToString
            CbmTxt.Text = r("cbm").ToString
            M3Txt.Text = r("m3").ToString
            TotalCbmTxt.Text = r("total_cbm").ToString
            TotalCapacityTxt.Text = r("total_capacity").ToString
            ArancelTxt.Text = r("arancel").ToString
            DtaTxt.Text = r("dta").ToString
            SeafreightTxt.Text = r("seafreight").ToString
            LandfreightTxt.Text = r("landfreight").ToString
            AduanaTxt.Text = r("aduana").ToString
            NomTxt.Text = r("nom").ToString
            AditionalCostTxt.Text = r("aditional_cost").ToString
        Else
            Me.Text = "Nueva Cotizacion"
            QuoteIdTxt.Text = "0"
            StatusNameTxt.Text = "Pendiente"
        End If
    End Sub

    ''' <summary>
    ''' Enter looks the product up by its exact seller SKU.
    ''' </summary>
    Private Sub SellerSkuTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles SellerSkuTxt.KeyDown
        ' Only Enter triggers the lookup. Spaces around the SKU are trimmed, and if several
        ' products share the SKU, LIMIT 1 returns one of them.
        If e.KeyCode = Keys.Enter Then
            Dim cmd As New MySqlCommand
            cmd.CommandText = "SELECT product_id, product_name FROM product WHERE seller_sku = @seller_sku LIMIT 1"
            cmd.Parameters.AddWithValue("@seller_sku", Trim(SellerSkuTxt.Text))
            Dim ds As DataSet = _GetDataSet(cmd, "ds_product")
            If ds.Tables(0).Rows.Count = 0 Then
                ' Clearing ProductIdTxt makes it non-numeric, so the save check then refuses to
                ' save.
                ProductIdTxt.Text = ""
                ProductNameTxt.Text = ""
                MsgBox("No se encontro el producto", MsgBoxStyle.Critical, "Aviso")
            Else
                ProductIdTxt.Text = ds.Tables(0).Rows(0)("product_id").ToString
                ProductNameTxt.Text = ds.Tables(0).Rows(0)("product_name").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty or non-numeric amounts are saved as 0.
    ''' </summary>
    Private Function _num(ByVal t As String) As Decimal
        ' IsNumeric guards CDec: "12.5" gives 12.5, while "" and "abc" give 0. The optional
        ' amounts therefore never stop a save.
        Return If(IsNumeric(t), CDec(t), 0D)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cmd As New MySqlCommand

        ' Or and OrElse share one precedence level and run left to right. When SelectedValue is
        ' Nothing, OrElse skips the CInt, but every Or test after it still runs. Quantity only has
        ' to be numeric here, and CInt rounds it later: "2.5" becomes 2 and "3.5" becomes 4.
        If SupplierIdCB.SelectedValue Is Nothing OrElse CInt(SupplierIdCB.SelectedValue) = 0 Or Not IsNumeric(ProductIdTxt.Text) Or
            Not IsNumeric(QuantityTxt.Text) Or Not IsNumeric(UnitCostTxt.Text) Then
            MsgBox("Revisa la informacion ingresada (proveedor, producto, cantidad y costo)", MsgBoxStyle.Information, "Aviso")
            Exit Sub
        End If

        ' All parameters are added before the branch. The UPDATE and the two INSERTs each use only
        ' part of them.
        cmd.Parameters.AddWithValue("@supplier_id", SupplierIdCB.SelectedValue)
        cmd.Parameters.AddWithValue("@product_id", ProductIdTxt.Text)
        cmd.Parameters.AddWithValue("@quantity", CInt(QuantityTxt.Text))
        cmd.Parameters.AddWithValue("@unit_cost", _num(UnitCostTxt.Text))
        cmd.Parameters.AddWithValue("@special_price", _num(SpecialPriceTxt.Text))
        cmd.Parameters.AddWithValue("@fob_cost", _num(FobCostTxt.Text))
        cmd.Parameters.AddWithValue("@exchange_type", _num(ExchangeTypeTxt.Text))
        cmd.Parameters.AddWithValue("@total_cbm", _num(TotalCbmTxt.Text))
        cmd.Parameters.AddWithValue("@cbm", _num(CbmTxt.Text))
        cmd.Parameters.AddWithValue("@m3", _num(M3Txt.Text))
        cmd.Parameters.AddWithValue("@total_capacity", _num(TotalCapacityTxt.Text))
        cmd.Parameters.AddWithValue("@arancel", _num(ArancelTxt.Text))
        cmd.Parameters.AddWithValue("@dta", _num(DtaTxt.Text))
        cmd.Parameters.AddWithValue("@seafreight", _num(SeafreightTxt.Text))
        cmd.Parameters.AddWithValue("@landfreight", _num(LandfreightTxt.Text))
        cmd.Parameters.AddWithValue("@aduana", _num(AduanaTxt.Text))
        cmd.Parameters.AddWithValue("@nom", _num(NomTxt.Text))
        cmd.Parameters.AddWithValue("@aditional_cost", _num(AditionalCostTxt.Text))
        ' The production date is sent as text in the yyyy-MM-dd HH:mm:ss pattern rather than as a
        ' DateTime value.
        cmd.Parameters.AddWithValue("@date_production", DateProductionDtp.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ' Production days pass through _num and then CInt, so "" gives 0 and "4.5" gives 4.
        cmd.Parameters.AddWithValue("@production_days", CInt(_num(ProductionDaysTxt.Text)))
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        cmd.Parameters.AddWithValue("@quote_id", quoteid)

        ' SourceLBL decides between UPDATE and INSERT. After a first insert it becomes "1", so
        ' later saves update the same row.
        If SourceLBL.Text = "1" Then
            cmd.CommandText = "UPDATE quotation_items SET supplier_id = @supplier_id, product_id = @product_id, quantity = @quantity, " &
                "unit_cost = @unit_cost, special_price = @special_price, fob_cost = @fob_cost, exchange_type = @exchange_type, " &
                "total_cbm = @total_cbm, cbm = @cbm, m3 = @m3, total_capacity = @total_capacity, arancel = @arancel, dta = @dta, " &
                "seafreight = @seafreight, landfreight = @landfreight, aduana = @aduana, nom = @nom, aditional_cost = @aditional_cost, " &
                "date_production = @date_production, production_days = @production_days WHERE quote_id = @quote_id"
            ' _InsertUpdateData returns False on failure; the form then stays open without the
            ' success message.
            If Not _InsertUpdateData(cmd) Then
                MsgBox("Algo ocurrio mal, no se pudo guardar la cotizacion", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
        Else
            ' A new quote starts Pendiente (1) and logs that status in quotation_tracking.
            cmd.CommandText = "INSERT INTO quotation_items (product_id, supplier_id, quantity, unit_cost, special_price, fob_cost, " &
                "exchange_type, total_cbm, cbm, m3, total_capacity, arancel, dta, seafreight, landfreight, aduana, nom, aditional_cost, " &
                "date_created, user_id, date_production, current_status_id, production_days) VALUES (@product_id, @supplier_id, @quantity, " &
                "@unit_cost, @special_price, @fob_cost, @exchange_type, @total_cbm, @cbm, @m3, @total_capacity, @arancel, @dta, @seafreight, " &
                "@landfreight, @aduana, @nom, @aditional_cost, NOW(), @user_id, @date_production, '1', @production_days);SELECT LAST_INSERT_ID()"
            ' A result of 0 is treated as a failed insert. quoteid has already been overwritten by
            ' then.
            quoteid = Convert.ToInt32(_execScalar(cmd))
            If quoteid = 0 Then
                MsgBox("Algo ocurrio mal, no se pudo guardar la cotizacion", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
            ' The same command is reused: only @quote_id is refreshed, while @user_id still holds
            ' the signed-in user.
            cmd.Parameters("@quote_id").Value = quoteid
            ' The tracking row records status 1 for the new quote. Its result is not checked.
            cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created) VALUES (@quote_id, @user_id, '1', NOW())"
            _InsertUpdateData(cmd)
            ' Switching to edit mode matters when the form is embedded and stays open, so a second
            ' save updates this quote instead of inserting another.
            SourceLBL.Text = "1"
            QuoteIdTxt.Text = quoteid.ToString
        End If

        MsgBox("Cotizacion guardada #" & quoteid, MsgBoxStyle.Information, "Aviso")
        ' Embedded in PurchaseOrderModPayment the form stays; on its own it closes.
        If Me.TopLevel Then
            Me.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Cancel closes only a standalone form; when embedded it does nothing.
        If Me.TopLevel Then
            Me.Dispose()
        End If
    End Sub

    Private Sub QuoteForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing always disposes the form, so a closed QuoteForm cannot be shown again.
        Dispose()
    End Sub
End Class
