''' <summary>
''' Loads rows from tblResults into DataGridView1, optionally filtered by the status chosen in
''' StatusCB. On load the form selects the first status; clicking Button3 runs _loadPendingOrders.
''' That method clears the grid, builds the query and fetches it through _GetDataSet. If no rows
''' come back it reports that and stops; otherwise it defines six fixed columns and binds the first
''' table. The MDIParent1 status label shows progress during the query and is reset at either exit.
''' </summary>
Public Class CatPendingOrders
    Private Sub CatPendingOrders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' StatusCB must hold at least one item, since setting index 0 on an empty list throws.
        StatusCB.SelectedIndex = 0
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _loadPendingOrders()
    End Sub
    Private Sub _loadPendingOrders()
        ' Old columns and rows are cleared first, so a search that finds nothing and exits early
        ' still leaves an empty grid rather than stale results.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        Dim ds_process_approach As DataSet
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim _reSult = CStr(StatusCB.SelectedItem)
        Dim records_number As Integer
        ' WHERE 1=1 lets the optional condition below be appended as "AND ..." without checking
        ' whether a WHERE clause already exists.
        cmd.CommandText = "SELECT * FROM tblResults WHERE 1=1  "
        If _reSult <> "--Todos--" Then
            cmd.CommandText = cmd.CommandText & " AND (result = @result)"
            cmd.Parameters.AddWithValue("@result", _reSult)
        End If
        ds_process_approach = _GetDataSet(cmd, "ds_productlist")
        ' Only Tables(0) of the returned DataSet is read, both for the count and for binding.
        records_number = ds_process_approach.Tables(0).Rows.Count
        If records_number <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub
        End If
        GroupBox2.Text = "Resultado: " & records_number & " registros"


        ' With AutoGenerateColumns off and ColumnCount 6, only these six mapped columns appear.
        ' For example, if SELECT * returns ten fields, the other four are fetched but not shown.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.ColumnCount = 6
        DataGridView1.Columns(0).Name = "channel_name"
        DataGridView1.Columns(0).HeaderText = "MKP"
        DataGridView1.Columns(0).DataPropertyName = "channel_name"
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(1).Name = "meli_oid"
        DataGridView1.Columns(1).HeaderText = "OrdenCanal"
        DataGridView1.Columns(1).DataPropertyName = "meli_oid"
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).Name = "sale_order_id"
        DataGridView1.Columns(2).HeaderText = "#SO_iD"
        DataGridView1.Columns(2).DataPropertyName = "sale_order_id"
        ' This column sizes to its header text, while the others size to their displayed cells.
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).Name = "product"
        DataGridView1.Columns(3).HeaderText = "SellerSku"
        DataGridView1.Columns(3).DataPropertyName = "product"
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).Name = "result"
        DataGridView1.Columns(4).HeaderText = "Estatus"
        DataGridView1.Columns(4).DataPropertyName = "result"
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(4).ReadOnly = True
        ' Unlike the previous five columns, this one keeps the grid's default ReadOnly setting.
        DataGridView1.Columns(5).Name = "date_created"
        DataGridView1.Columns(5).HeaderText = "Fecha"
        DataGridView1.Columns(5).DataPropertyName = "date_created"
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ' Binding comes after the columns are defined, so each DataPropertyName can match a field
        ' of the table as rows are filled in.
        DataGridView1.DataSource = ds_process_approach.Tables(0)
        MDIParent1.MDIMessage_lbl.Text = "..."

    End Sub
End Class
