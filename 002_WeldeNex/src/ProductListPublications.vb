' Shows, for one product, its listings from four marketplace tables, each in its own grid. On
' load, four loaders run one after another; each reads the seller SKU from LBLSellerSku, runs a
' parameterized MySQL select through _GetDataSet and binds the first returned table to a grid
' whose columns it builds by hand. All four share the MDI parent's status label, which each sets
' before its query and resets afterwards, and each writes its row count into its own group box
' caption. A cell-formatting handler then shades the id cell of paused listings in MLGridView.
Imports MySql.Data.MySqlClient

Public Class ProductListPublications
    ''' <summary>
    ''' LBLProductId and LBLSellerSku have to be filled before Load fires. The product id only gates
    ''' the loading, while every query matches on the seller SKU.
    ''' </summary>
    Private Sub ProductListPublications_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'obtener datos de articulos en los marketplaces

        If Me.LBLProductId.Text <> 0 Then

            ' The loaders do not depend on each other, so their order only sets which grid fills
            ' first. The status label ends as "..." because every loader resets it on both
            ' branches.
            _loadMLItemList()
            _loadLNItemList()
            _loadAZItemList()
            _loadWMItemList()
        End If
    End Sub


    ''' <summary>
    ''' Fills MLGridView from m_meliitems, matching seller_custom_field to the SKU. It is the only
    ''' loader that pops a message box when nothing is found.
    ''' </summary>
    Private Sub _loadMLItemList()

        Dim oDs As DataSet
        Dim cmd As New MySqlCommand
        Dim resultCount As Integer
        Dim sellerSku As String

        ' The SKU is read again in each loader rather than passed in, so all four use whatever the
        ' label holds at that moment.
        sellerSku = Me.LBLSellerSku.Text

        ' Clearing the columns and the binding first means every call rebuilds the layout from
        ' zero columns, which the fixed indexes below rely on.
        Me.MLGridView.Columns.Clear()
        Me.MLGridView.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' The SKU goes in as a bound parameter, so its text is never spliced into the SQL.
        cmd.CommandText = "select * from m_meliitems where seller_custom_field = @sellerSku"
        cmd.Parameters.AddWithValue("@sellerSku", sellerSku)
        oDs = _GetDataSet(cmd, "ds_productlist")

        ' Only the first table of the returned DataSet is used, both for the count and later for
        ' binding.
        resultCount = oDs.Tables(0).Rows.Count

        ' On zero rows the grid stays empty and unbound, because the columns were cleared above
        ' and are only rebuilt in the Else branch.
        If resultCount <= 0 Then
            Me.GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            Me.GroupBox2.Text = "Resultado: " & resultCount & " registros"

            ' With auto-generation off, only the columns configured below appear, even though
            ' select * returns every field of the table. Each one binds through its
            ' DataPropertyName.
            Me.MLGridView.AutoGenerateColumns = False
            ' ColumnCount 11 creates plain text columns 0 to 10. Inserting the checkbox at 0
            ' shifts them to 1 to 11, which is why the code below can reach Columns(11).
            Me.MLGridView.ColumnCount = 11

            'Grid: Generar el Checkbox
            Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
            checkBoxColumn.HeaderText = ""
            checkBoxColumn.Width = 25
            checkBoxColumn.Name = "chk"
            ' The checkbox column has no DataPropertyName, so its ticks live only in the grid and
            ' are lost on the next reload.
            Me.MLGridView.Columns.Insert(0, checkBoxColumn)

            'id
            Me.MLGridView.Columns(1).Name = "item_id"
            Me.MLGridView.Columns(1).HeaderText = "MLMID"
            Me.MLGridView.Columns(1).DataPropertyName = "item_id"
            Me.MLGridView.Columns(1).ReadOnly = True

            Me.MLGridView.Columns(2).Name = "title"
            Me.MLGridView.Columns(2).HeaderText = "Titulo"
            Me.MLGridView.Columns(2).DataPropertyName = "title"
            ' The displayed-cells auto-size mode on the next line sizes this column from the
            ' visible rows, so the width of 50 holds only until that sizing runs.
            Me.MLGridView.Columns(2).Width = 50
            Me.MLGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.MLGridView.Columns(2).ReadOnly = True

            Me.MLGridView.Columns(3).Name = "category_id"
            Me.MLGridView.Columns(3).HeaderText = "Categoria"
            Me.MLGridView.Columns(3).DataPropertyName = "category_id"
            ' NotSet makes this column follow the grid-wide AutoSizeColumnsMode instead of a mode
            ' of its own.
            Me.MLGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            Me.MLGridView.Columns(4).Name = "base_price"
            Me.MLGridView.Columns(4).HeaderText = "PrecioFull"
            Me.MLGridView.Columns(4).DataPropertyName = "base_price"
            Me.MLGridView.Columns(4).ReadOnly = True

            Me.MLGridView.Columns(5).Name = "price"
            Me.MLGridView.Columns(5).HeaderText = "PrecioTag"
            Me.MLGridView.Columns(5).DataPropertyName = "price"
            Me.MLGridView.Columns(5).ReadOnly = True

            Me.MLGridView.Columns(6).Name = "sold_quantity"
            Me.MLGridView.Columns(6).HeaderText = "VentasHistoricas"
            Me.MLGridView.Columns(6).DataPropertyName = "sold_quantity"
            Me.MLGridView.Columns(6).ReadOnly = True

            Me.MLGridView.Columns(7).Name = "listing_type_id"
            Me.MLGridView.Columns(7).HeaderText = "TipoPublicacion"
            Me.MLGridView.Columns(7).DataPropertyName = "listing_type_id"
            Me.MLGridView.Columns(7).ReadOnly = True
            Me.MLGridView.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            Me.MLGridView.Columns(8).Name = "shipping_logistic_type"
            Me.MLGridView.Columns(8).HeaderText = "Logistica"
            Me.MLGridView.Columns(8).DataPropertyName = "shipping_logistic_type"
            ' Logistica is explicitly editable, and Categoria, Estatus, CostoEnvio and Link never
            ' have ReadOnly set. Edits in those cells change the bound DataTable rows.
            Me.MLGridView.Columns(8).ReadOnly = False
            Me.MLGridView.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            Me.MLGridView.Columns(9).Name = "status"
            Me.MLGridView.Columns(9).HeaderText = "Estatus"
            Me.MLGridView.Columns(9).DataPropertyName = "status"
            Me.MLGridView.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            Me.MLGridView.Columns(10).Name = "shipping_cost_discount"
            Me.MLGridView.Columns(10).HeaderText = "CostoEnvio"
            Me.MLGridView.Columns(10).DataPropertyName = "shipping_cost_discount"
            Me.MLGridView.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            Me.MLGridView.Columns(11).Name = "permalink"
            Me.MLGridView.Columns(11).HeaderText = "Link"
            Me.MLGridView.Columns(11).DataPropertyName = "permalink"
            Me.MLGridView.Columns(11).Width = 50
            ' The binding is assigned only after every column has its DataPropertyName, so each
            ' column finds its field as soon as the rows arrive.
            Me.MLGridView.DataSource = oDs.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    ''' <summary>
    ''' Fills DataGridView2 from m_linioitems, matching Seller_Sku. It follows the same clear,
    ''' query, count and build steps as the first loader, but an empty result only updates GroupBox3
    ''' and shows no message.
    ''' </summary>
    Private Sub _loadLNItemList()

        Dim oDs As DataSet
        Dim cmd As New MySqlCommand
        Dim resultCount As Integer
        Dim sellerSku As String

        sellerSku = Me.LBLSellerSku.Text

        Me.DataGridView2.Columns.Clear()
        Me.DataGridView2.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        cmd.CommandText = "select * from m_linioitems where Seller_Sku = @sellerSku"
        cmd.Parameters.AddWithValue("@sellerSku", sellerSku)
        oDs = _GetDataSet(cmd, "ds_productlist")

        resultCount = oDs.Tables(0).Rows.Count

        If resultCount <= 0 Then
            Me.GroupBox3.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
        Else
            Me.GroupBox3.Text = "Resultado: " & resultCount & " registros"

            Me.DataGridView2.AutoGenerateColumns = False
            ' Five text columns plus the inserted checkbox give six columns, so the configured
            ' indexes run from 1 to 5.
            Me.DataGridView2.ColumnCount = 5

            'Grid: Generar el Checkbox
            Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
            checkBoxColumn.HeaderText = ""
            checkBoxColumn.Width = 25
            checkBoxColumn.Name = "chk"
            Me.DataGridView2.Columns.Insert(0, checkBoxColumn)

            Me.DataGridView2.Columns(1).Name = "Seller_Sku"
            Me.DataGridView2.Columns(1).HeaderText = "SellerSku"
            Me.DataGridView2.Columns(1).DataPropertyName = "Seller_Sku"
            Me.DataGridView2.Columns(1).ReadOnly = True

            Me.DataGridView2.Columns(2).Name = "Name"
            Me.DataGridView2.Columns(2).HeaderText = "Titulo"
            Me.DataGridView2.Columns(2).DataPropertyName = "Name"
            Me.DataGridView2.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView2.Columns(2).ReadOnly = True

            Me.DataGridView2.Columns(3).Name = "Price"
            Me.DataGridView2.Columns(3).HeaderText = "PrecioFull"
            Me.DataGridView2.Columns(3).DataPropertyName = "Price"
            Me.DataGridView2.Columns(3).ReadOnly = True

            Me.DataGridView2.Columns(4).Name = "Sale_Price"
            Me.DataGridView2.Columns(4).HeaderText = "PrecioTag"
            Me.DataGridView2.Columns(4).DataPropertyName = "Sale_Price"
            Me.DataGridView2.Columns(4).ReadOnly = True

            Me.DataGridView2.Columns(5).Name = "Status"
            Me.DataGridView2.Columns(5).HeaderText = "Estatus"
            Me.DataGridView2.Columns(5).DataPropertyName = "Status"
            Me.DataGridView2.Columns(5).ReadOnly = True

            Me.DataGridView2.DataSource = oDs.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    ''' <summary>
    ''' Fills DataGridView3 from m_amazonitem, matching SKU_del_vendedor. Its layout is the same six
    ''' columns, and an empty result only updates GroupBox7.
    ''' </summary>
    Private Sub _loadAZItemList()

        Dim oDs As DataSet
        Dim cmd As New MySqlCommand
        Dim resultCount As Integer
        Dim sellerSku As String

        sellerSku = Me.LBLSellerSku.Text

        Me.DataGridView3.Columns.Clear()
        Me.DataGridView3.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        cmd.CommandText = "select * from m_amazonitem where SKU_del_vendedor = @sellerSku"
        cmd.Parameters.AddWithValue("@sellerSku", sellerSku)
        oDs = _GetDataSet(cmd, "ds_productlist")

        resultCount = oDs.Tables(0).Rows.Count

        If resultCount <= 0 Then
            Me.GroupBox7.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
        Else
            Me.GroupBox7.Text = "Resultado: " & resultCount & " registros"

            Me.DataGridView3.AutoGenerateColumns = False
            Me.DataGridView3.ColumnCount = 5

            'Grid: Generar el Checkbox
            Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
            checkBoxColumn.HeaderText = ""
            checkBoxColumn.Width = 25
            checkBoxColumn.Name = "chk"
            Me.DataGridView3.Columns.Insert(0, checkBoxColumn)

            ' The hyphen is part of the name, and the DataPropertyName has to match the result
            ' column's name exactly for the binding to fill it.
            Me.DataGridView3.Columns(1).Name = "listing-id"
            Me.DataGridView3.Columns(1).HeaderText = "ListingID"
            Me.DataGridView3.Columns(1).DataPropertyName = "listing-id"
            Me.DataGridView3.Columns(1).ReadOnly = True

            Me.DataGridView3.Columns(2).Name = "Titulo_del_producto"
            Me.DataGridView3.Columns(2).HeaderText = "Titulo"
            Me.DataGridView3.Columns(2).DataPropertyName = "Titulo_del_producto"
            Me.DataGridView3.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView3.Columns(2).ReadOnly = True

            Me.DataGridView3.Columns(3).Name = "Precio"
            Me.DataGridView3.Columns(3).HeaderText = "Precio"
            Me.DataGridView3.Columns(3).DataPropertyName = "Precio"
            Me.DataGridView3.Columns(3).ReadOnly = True

            Me.DataGridView3.Columns(4).Name = "Sale_Price"
            Me.DataGridView3.Columns(4).HeaderText = "PrecioTag"
            Me.DataGridView3.Columns(4).DataPropertyName = "Sale_Price"
            Me.DataGridView3.Columns(4).ReadOnly = True

            Me.DataGridView3.Columns(5).Name = "ASIN_1"
            Me.DataGridView3.Columns(5).HeaderText = "ASIN"
            Me.DataGridView3.Columns(5).DataPropertyName = "ASIN_1"

            Me.DataGridView3.Columns(5).ReadOnly = True

            Me.DataGridView3.DataSource = oDs.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    ''' <summary>
    ''' Fills DataGridView4 from m_walmartitems, matching SKU_de_oferta. Its layout is again six
    ''' columns, and an empty result only updates GroupBox9.
    ''' </summary>
    Private Sub _loadWMItemList()

        Dim oDs As DataSet
        Dim cmd As New MySqlCommand
        Dim resultCount As Integer
        Dim sellerSku As String

        sellerSku = Me.LBLSellerSku.Text

        Me.DataGridView4.Columns.Clear()
        Me.DataGridView4.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        cmd.CommandText = "select * from m_walmartitems where SKU_de_oferta = @sellerSku"
        cmd.Parameters.AddWithValue("@sellerSku", sellerSku)
        oDs = _GetDataSet(cmd, "ds_productlist")

        resultCount = oDs.Tables(0).Rows.Count

        If resultCount <= 0 Then
            Me.GroupBox9.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
        Else
            Me.GroupBox9.Text = "Resultado: " & resultCount & " registros"

            Me.DataGridView4.AutoGenerateColumns = False
            Me.DataGridView4.ColumnCount = 5

            'Grid: Generar el Checkbox
            Dim checkBoxColumn As New DataGridViewCheckBoxColumn()
            checkBoxColumn.HeaderText = ""
            checkBoxColumn.Width = 25
            checkBoxColumn.Name = "chk"
            Me.DataGridView4.Columns.Insert(0, checkBoxColumn)

            Me.DataGridView4.Columns(1).Name = "SKU_de_producto"
            Me.DataGridView4.Columns(1).HeaderText = "SKUProducto"
            Me.DataGridView4.Columns(1).DataPropertyName = "SKU_de_producto"
            Me.DataGridView4.Columns(1).ReadOnly = True

            Me.DataGridView4.Columns(2).Name = "Producto"
            Me.DataGridView4.Columns(2).HeaderText = "Titulo"
            Me.DataGridView4.Columns(2).DataPropertyName = "Producto"
            Me.DataGridView4.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView4.Columns(2).ReadOnly = True

            Me.DataGridView4.Columns(3).Name = "Categoria_Label"
            Me.DataGridView4.Columns(3).HeaderText = "Categoria"
            Me.DataGridView4.Columns(3).DataPropertyName = "Categoria_Label"
            Me.DataGridView4.Columns(3).ReadOnly = True
            ' ColumnHeader sizing fits this column to its header text, whatever the length of the
            ' category labels in the rows.
            Me.DataGridView4.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            Me.DataGridView4.Columns(4).Name = "Precio"
            Me.DataGridView4.Columns(4).HeaderText = "Precio"
            Me.DataGridView4.Columns(4).DataPropertyName = "Precio"
            Me.DataGridView4.Columns(4).ReadOnly = True

            Me.DataGridView4.Columns(5).Name = "Activado"
            Me.DataGridView4.Columns(5).HeaderText = "Activado"
            Me.DataGridView4.Columns(5).DataPropertyName = "Activado"
            Me.DataGridView4.Columns(5).ReadOnly = True

            Me.DataGridView4.DataSource = oDs.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub


    ''' <summary>
    ''' Despite its name, this handler is attached only to MLGridView, so the other three grids get
    ''' no status shading. The check on RowIndex skips the header row, which reports -1.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles MLGridView.CellFormatting

        'Pinta el fondo coloreado : paused
        If (e.RowIndex >= 0) Then

            ' The lookup goes by column Name, which the ML loader sets to "status" on index 9.
            Const cColName As String = "status"

            ' The indexer returns Nothing when no column has that name, as happens while the grid
            ' is cleared or before the loader has rebuilt it. In that case nothing is formatted.
            If Me.MLGridView.Columns(cColName) Is Nothing Then
            ElseIf IsDBNull(Me.MLGridView.Rows(e.RowIndex).Cells(cColName).Value) Then
            Else
                Dim sStatus As String
                ' Database nulls were filtered out on the branch above, so CStr only ever sees a
                ' real value here.
                sStatus = CStr(Me.MLGridView.Rows(e.RowIndex).Cells(cColName).Value)

                Select Case sStatus
                    Case "paused"
                        ' Only the MLMID cell is shaded, not the whole row. Any status other than
                        ' "paused" leaves the cell style untouched.
                        Me.MLGridView.Rows(e.RowIndex).Cells("item_id").Style.BackColor = Color.LightGray
                End Select
            End If

        End If

    End Sub


End Class
