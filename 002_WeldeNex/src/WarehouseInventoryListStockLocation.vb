' Loads the stock rows of one product from a MySQL view and shows them in a grid with five
' read-only columns. The public product_id must be set before the form loads. While it stays 0,
' neither the load event nor the checkbox toggle runs a query. Each reload clears the grid, then
' rebuilds the query, so toggling ChkView1 re-runs it with or without the nonzero-quantity filter.
Imports MySql.Data.MySqlClient

Public Class WarehouseInventoryListStockLocation
    ''' <summary>
    ''' Set by the caller; 0 means no product is chosen.
    ''' </summary>
    Public product_id As Integer = 0
    Private Sub WarehouseInventoryListStockLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If product_id <> 0 Then
            _loadStockInfo()
        End If

    End Sub

    Public Sub _loadStockInfo()
        Dim response As System.Data.DataSet
        Dim cmd = New MySqlCommand()

        ' Clearing first means a search with no results leaves the grid empty instead of showing
        ' the previous rows.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        cmd.CommandText = "SELECT * FROM mu_v_product_to_location WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        If ChkView1.Checked = True Then
            ' The filter goes in before ORDER BY, which is why ORDER BY is appended last. When
            ' checked, the query ends "AND (quantity<>0) ORDER BY warehouse_name,location_name".
            cmd.CommandText = cmd.CommandText & " AND (quantity<>0)"
        End If
        cmd.CommandText = cmd.CommandText & " ORDER BY warehouse_name,location_name"

        response = _GetDataSet(cmd, "ds_product_to_location")
        ' Only the first table of the returned set is read.
        Dim Count As Integer = response.Tables(0).Rows.Count

        If Count = 0 Then
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            ' Automatic columns are turned off, so any other columns of the view stay hidden.
            Me.DataGridView1.AutoGenerateColumns = False
            Me.DataGridView1.ColumnCount = 5

            Me.DataGridView1.Columns(0).Name = "reference"

            Me.DataGridView1.Columns(0).HeaderText = "Referencia"
            Me.DataGridView1.Columns(0).DataPropertyName = "reference"
            Me.DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(0).ReadOnly = True

            Me.DataGridView1.Columns(1).Name = "location_name"
            Me.DataGridView1.Columns(1).HeaderText = "Ubicacion"
            Me.DataGridView1.Columns(1).DataPropertyName = "location_name"
            Me.DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(1).ReadOnly = True

            Me.DataGridView1.Columns(2).Name = "quantity"
            Me.DataGridView1.Columns(2).HeaderText = "Cantidad"
            Me.DataGridView1.Columns(2).DataPropertyName = "quantity"
            Me.DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(2).ReadOnly = True

            Me.DataGridView1.Columns(3).Name = "date_creation"
            Me.DataGridView1.Columns(3).HeaderText = "FechaCreacion"
            Me.DataGridView1.Columns(3).DataPropertyName = "date_creation"
            Me.DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(3).ReadOnly = True

            Me.DataGridView1.Columns(4).Name = "date_updated"
            Me.DataGridView1.Columns(4).HeaderText = "FechaActualizacion"
            Me.DataGridView1.Columns(4).DataPropertyName = "date_updated"
            Me.DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(4).ReadOnly = True

            ' Binding comes after the columns are defined, so each column takes its field by
            ' DataPropertyName.
            Me.DataGridView1.DataSource = response.Tables(0)


        End If
    End Sub

    Private Sub ChkView1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkView1.CheckedChanged
        ' This check matches the load event, so toggling before a product is set does nothing.
        If product_id <> 0 Then
            _loadStockInfo()
        End If
    End Sub
End Class
