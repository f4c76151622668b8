' Lets the user pick an active warehouse location and passes its id to the returns screens.
' Loading fills the combo box from the database. The button then copies the chosen id into
' ReturnsForm and ReturnList and disposes the picker.
Imports MySql.Data.MySqlClient
Public Class ReturnsLocationList
    Private Sub ReturnsLocationList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim ds3 As DataSet

        ' Lists locations whose type id is 2 or 6 and whose warehouse is active. Each row shows
        ' reference and name joined by a slash, as in "R1/Main", sorted by that joined text
        ' (column 2).
        cmd.CommandText = "SELECT
	                        location_id,
	                        CONCAT(
		                        reference,
		                        '/',
		                        location_name
	                        ) AS location_ref_name
                            FROM
	                            mu_v_locationinfo
                            WHERE
	                            location_type_id in (2,6)
                            AND warehouse_active = 1
                            order by 2"
        ds3 = _GetDataSet(cmd, "ds_warehouse_list")
        With WarehouseIdCB
            .DataSource = ds3.Tables(0)
            .DisplayMember = "location_ref_name"
            .ValueMember = "location_id"
            ' Preselects the first, lowest-sorted entry only when the query returned rows.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim location_id As String
        location_id = WarehouseIdCB.SelectedValue.ToString

        ' Both returns forms receive the same id as a string, so they agree on the chosen
        ' location.
        ReturnsForm.selected_location_id = location_id
        ReturnList.selected_location_id = location_id

        Me.Dispose()
    End Sub
End Class
