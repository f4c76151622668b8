' A form for creating a work center record. On load it fills the warehouse combo with a
' placeholder row (id 0) followed by the warehouses whose warehouse_type_id is 4. Each key press
' in the name box rebuilds the code as "warehouse/name". The button checks that a warehouse is
' chosen and that the capacity is numeric, then inserts a parameterized row stamped with NOW() and
' the user id taken from the MDI parent. The form closes only when the insert helper reports
' success.
Imports MySql.Data.MySqlClient

Public Class MOWorkCentersCreate
    Private Sub MOWorkCentersCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = MDIParent1

        Dim Query_cb As New MySqlCommand
        ' The UNION adds a row with id 0 and a prompt text, so SelectedIndex 0 shows the prompt.
        ' Button1_Click treats id 0 as "no warehouse chosen".
        Query_cb.CommandText = "SELECT 0 as warehouse_id, '--Selecciona--' as warehouse_name UNION
                            SELECT 
                                w.warehouse_id,
                                w.warehouse_name
                            FROM warehouse as w
                            WHERE w.warehouse_type_id = 4;"

        Dim ds_warehouse_cb As DataSet = _GetDataSet(Query_cb, "ds_warehouse")

        With WarehouseIDListCB
            .DataSource = ds_warehouse_cb.Tables(0)
            .DisplayMember = "warehouse_name"
            .ValueMember = "warehouse_id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The code is rebuilt only on KeyUp here. Changing the warehouse afterwards does not refresh
    ''' it. For example, warehouse "A" with name "Corte" gives "A/Corte".
    ''' </summary>
    Private Sub WorkCenterNameTxt_KeyUp(sender As Object, e As KeyEventArgs) Handles WorkCenterNameTxt.KeyUp

        Dim warehouseName As String
        Dim workCenterName As String

        warehouseName = WarehouseIDListCB.Text
        workCenterName = warehouseName & "/" & WorkCenterNameTxt.Text

        WorkCenterCodeTxt.Text = workCenterName
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' SelectedValue is converted implicitly to Integer. A value of 0 can only come from the
        ' placeholder row.
        Dim warehouse_id As Integer = WarehouseIDListCB.SelectedValue
        If warehouse_id = 0 Then
            MsgBox("Selecciona un almacén", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        ' This check runs before the implicit String-to-Integer conversion below, so non-numeric
        ' text exits with a message.
        If Not IsNumeric(WorkCenterCapacityTxt.Text) Then
            MsgBox("La capacidad debe ser un número", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        Dim capacity As Integer = WorkCenterCapacityTxt.Text
        Dim is_active As Integer
        Dim work_center_name As String = WorkCenterNameTxt.Text
        Dim code As String = WorkCenterCodeTxt.Text
        Dim description As String = WorkCenterDescTxt.Text

        ' The checkbox is stored as 1 or 0 in is_active.
        If IsActiveChk.Checked Then
            is_active = 1
        Else
            is_active = 0
        End If

        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO `work_centers` (
                              `work_center_name`, 
                              `code`, 
                              `description`, 
                              `capacity`, 
                              `is_active`, 
                              `warehouse_id`, 
                              `date_created`,
                              `user_id`
                            ) VALUES 
                            (
                              @work_center_name,        -- work_center_name
                              @code,        -- code
                              @description, -- description
                              @capacity,      -- capacity (3 personas en paralelo, por ejemplo)
                              @is_active,                 -- is_active (1 = activo)
                              @warehouse_id,              -- warehouse_id (referencia al almacén)
                              NOW(),                             -- date_created
                              @user_id
                            );"
        cmd.Parameters.AddWithValue("@work_center_name", work_center_name)
        cmd.Parameters.AddWithValue("@code", code)
        cmd.Parameters.AddWithValue("@description", description)
        cmd.Parameters.AddWithValue("@capacity", capacity)
        cmd.Parameters.AddWithValue("@is_active", is_active)
        cmd.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        ' The user id is read from the text of a label on the MDI parent form.
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

        ' On success the form is disposed, which closes it. On failure it stays open, so the
        ' entered values are kept.
        If _InsertUpdateData(cmd) Then
            Me.Dispose()
        Else
            MsgBox("Ocurrio un error al crear centro de trabajo", MsgBoxStyle.Critical, "Error")
        End If

    End Sub
End Class
