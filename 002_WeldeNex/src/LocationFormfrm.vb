Imports MySql.Data.MySqlClient
''' <summary>
''' Dialog opened by LocationListfrm ("Nuevo"): creates one location in a warehouse through
''' ModelWarehouse._addLocation.
''' </summary>
Public Class LocationFormfrm

    ''' <summary>
    ''' Fills the warehouse list with the type-4 warehouses under a placeholder entry and clears the
    ''' name box, so no warehouse and no name are chosen at first.
    ''' </summary>
    Private Sub LocationFormfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        ' Same warehouses the location list offers (type 4).
        cmd.CommandText = "SELECT 0 as 'warehouse_id', '--Elija una opcion--' as 'warehouse_name' UNION SELECT warehouse_id, warehouse_name FROM warehouse WHERE warehouse_type_id = 4;"
        ' The placeholder row carries warehouse_id 0, which Button1_Click treats as no warehouse
        ' chosen.
        Dim ds As DataSet = _GetDataSet(cmd, "ds_warehouse_list")
        With WarehouseIdCB
            .DataSource = ds.Tables(0)
            .DisplayMember = "warehouse_name"
            .ValueMember = "warehouse_id"
            ' Index 0 is expected to be the placeholder row, so the form opens with no real
            ' warehouse picked.
            .SelectedIndex = 0
        End With
        LocationNameTxt.Text = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim warehouse_id As Integer = WarehouseIdCB.SelectedValue
        ' Trim makes a name made only of spaces count as empty, and the saved name has no
        ' surrounding spaces.
        Dim location_name As String = Trim(LocationNameTxt.Text)
        If warehouse_id = 0 Then
            MsgBox("Seleccione un almacen", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If location_name.Length = 0 Then
            MsgBox("Escriba el nombre de la ubicacion", MsgBoxStyle.Critical, "Error")
            LocationNameTxt.Focus()
            Exit Sub
        End If
        ' _addLocation receives the trimmed name and returns the new location's id, which is only
        ' shown in the confirmation message.
        Dim location_id As Integer = ModelWarehouse._addLocation(location_name, warehouse_id)
        MsgBox("Se guardo correctamente la ubicacion: " & location_id, MsgBoxStyle.Information, "Locaciones")
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
