' The form lists containers from a MySQL database and lets the user move ticked containers to
' another status. On load, three combo boxes are filled with a placeholder row of value 0 plus the
' rows of container_type or container_status, and the date pickers are set. _Search builds a
' filtered SELECT from the search text, the combos and an optional date range, runs it through
' ModelMain._GetDataSet and binds the result to a grid whose first column is the checkbox column
' "chk". Button2_Click walks the ticked rows, updates each allowed container through
' ModelMain._InsertUpdateData, records the change with _trackingStatus, and then calls _Search
' again so the grid shows the new statuses.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data
Imports System.Diagnostics
''' <summary>
''' The form reads and writes labels on MDIParent1: the status message, the logged-in user id and
''' the alpha-level result.
''' </summary>
Public Class ContainerList

    'Funcion para buscar el contenedor por el ID o el nombre
    Private Sub _Search()
        Dim cmd As MySqlCommand = New MySqlCommand()
        Dim dsSearchContainer As DataSet = New DataSet
        Dim search As String = SearchTxt.Text
        ' A SelectedValue of 0 is the placeholder row added in ContainerList_Load, and it turns
        ' that filter off below.
        Dim kindContainer As Integer = KindContainerCbx.SelectedValue
        Dim statusArrival As Integer = ArrivalStatusCbx.SelectedValue
        Dim countReg As Integer
        Dim selectDatePick As Date = Convert.ToDateTime(DateTimePicker1.Text)
        ' Both dates are formatted as zero-padded year-month-day, so comparing the two strings
        ' character by character gives the same order as comparing the dates.
        Dim date1 As String = String.Format("{0:yyyy-MM-dd}", selectDatePick)

        Dim selectDatePick2 As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim date2 As String = String.Format("{0:yyyy-MM-dd}", selectDatePick2)

        If chb_FilterByDate.Checked Then
            If date1 > date2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" marks the date filter as off, and the check before the date clause skips it.
            date1 = "0"
            date2 = "0"
        End If

        ' Each search rebuilds all 17 grid columns from scratch, so the old columns and binding
        ' are dropped first; otherwise a second checkbox column would be inserted on top of the
        ' old layout.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' The join to container_oc_product can give several rows per container, and the GROUP BY
        ' added below folds them into one. freespace is CBM minus the summed m3_used, with the
        ' CASE giving 0 when no product rows exist: CBM 68 with rows of 10 and 5.5 gives 52.5, and
        ' with no rows it gives 68. WHERE 1 = 1 lets every filter be appended with AND.
        cmd.CommandText = "SELECT
	                        a.container_id,
	                        a.container_name,
	                        a.departure_city,
	                        b.description,
	                        a.CBM,
                            (a.CBM - CASE WHEN ISNULL(SUM(e.m3_used)) THEN 0 ELSE SUM(e.m3_used) END) AS freespace,
	                        a.date_production,
	                        a.date_delivery,
	                        a.date_arrival,
                            a.status_id,
	                        c.status_name,
                            f.reference,
	                        d.user_name,
	                        a.date_created,
                            a.nbr_pediment,
                            g.company_name
                            FROM
	                        container AS a
	                        LEFT JOIN container_type AS b ON b.container_type_id = a.container_type_id
	                        LEFT JOIN container_status AS c ON c.status_id = a.status_id
	                        LEFT JOIN `user` AS d ON d.user_id = a.user_id
                            LEFT JOIN container_oc_product AS e ON e.container_id = a.container_id
                            LEFT JOIN warehouse AS f ON a.warehouse_id = f.warehouse_id
                            LEFT JOIN company g ON g.company_id = a.company_id
                            WHERE 1 = 1"

        ' Search text of 3 characters or fewer adds no text filter at all.
        If Len(search) > 3 Then
            Dim idParams As New List(Of String)
            ' Each comma-separated piece gets its own parameter, so "1201,1305" becomes IN
            ' (@searchId0,@searchId1). The LIKE terms use the whole text, commas included, so a
            ' list of ids only matches through the IN clause.
            Dim idValues As String() = search.Split(","c)
            For n As Integer = 0 To idValues.Length - 1
                idParams.Add("@searchId" & n)
                cmd.Parameters.AddWithValue("@searchId" & n, idValues(n))
            Next
            cmd.Parameters.AddWithValue("@searchLike", "%" & search & "%")
            cmd.CommandText &= " AND (a.container_id in (" & String.Join(",", idParams) & ") OR a.container_name  like @searchLike OR a.departure_city like @searchLike )"
        End If
        ' The ids come from the combo's value member rather than typed text.
        If kindContainer <> 0 Then
            cmd.CommandText &= " AND (a.container_type_id in (" & kindContainer & "))"
        End If
        If statusArrival <> 0 Then
            cmd.CommandText &= " AND (a.status_id in (" & statusArrival & "))"
        End If

        ' Both sides are evaluated because And does not short-circuit; they are always set
        ' together, so either check alone would give the same result.
        If date1 <> "0" And date2 <> "0" Then
            ' When both dates match, LIKE on the date text matches any time of that day. Otherwise
            ' the range runs from the start date through the whole end date.
            If date1 = date2 Then
                cmd.CommandText &= " AND (a.date_created like '%" & date1 & "%')"
            Else
                cmd.CommandText &= " AND (a.date_created >= '" & date1 & "' AND a.date_created < DATE_ADD('" & date2 & "', INTERVAL 1 DAY))"
            End If
        End If

        ' Grouping by container_id is needed for the SUM in freespace; without it the query would
        ' collapse to a single row.
        cmd.CommandText &= " GROUP BY a.container_id"
        cmd.CommandText &= " ORDER BY a.container_id DESC"
        ' The result rows are read from the first table of the returned DataSet.
        dsSearchContainer = ModelMain._GetDataSet(cmd, "ds_container")
        countReg = dsSearchContainer.Tables(0).Rows.Count

        ' With no rows the grid stays empty, because its columns were cleared above and are only
        ' rebuilt when there is data.
        If countReg = 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & countReg & " registros"
            ' With auto-generation off, only the columns set up below are shown, each bound to a
            ' query column through DataPropertyName.
            DataGridView1.AutoGenerateColumns = False
            ' ColumnCount creates 16 text columns at indexes 0 to 15; inserting the checkbox at
            ' index 0 shifts them to 1 to 16, which is why the indexes below start at 1. The "chk"
            ' column has no DataPropertyName, so it stays unbound and only holds the user's ticks
            ' for Button2_Click.
            DataGridView1.ColumnCount = 16
            Dim col As New DataGridViewCheckBoxColumn()
            col.HeaderText = ""
            col.Width = 25
            col.Name = "chk"
            DataGridView1.Columns.Insert(0, col)

            ' DataGridView1_CellDoubleClick only reacts to column index 1, so container_id must
            ' stay at this position.
            DataGridView1.Columns(1).Name = "container_id"
            DataGridView1.Columns(1).HeaderText = "#Cont"
            DataGridView1.Columns(1).DataPropertyName = "container_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "nbr_pediment"
            DataGridView1.Columns(2).HeaderText = "#Pedimento"
            DataGridView1.Columns(2).DataPropertyName = "nbr_pediment"
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "container_name"
            DataGridView1.Columns(3).HeaderText = "NombreContenedor"
            DataGridView1.Columns(3).DataPropertyName = "container_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 50

            DataGridView1.Columns(4).Name = "departure_city"
            DataGridView1.Columns(4).HeaderText = "CiudadSalida"
            DataGridView1.Columns(4).DataPropertyName = "departure_city"
            DataGridView1.Columns(4).Width = 50
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "description"
            DataGridView1.Columns(5).HeaderText = "TipoCont"
            DataGridView1.Columns(5).DataPropertyName = "description"
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "CBM"
            DataGridView1.Columns(6).HeaderText = "TotalCBM"
            DataGridView1.Columns(6).DataPropertyName = "CBM"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(6).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(7).Name = "freespace"
            DataGridView1.Columns(7).HeaderText = "EspacioLibre"
            DataGridView1.Columns(7).DataPropertyName = "freespace"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(7).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(8).Name = "date_production"
            DataGridView1.Columns(8).HeaderText = "FechaProduccion"
            DataGridView1.Columns(8).DataPropertyName = "date_production"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(8).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(9).Name = "date_delivery"
            DataGridView1.Columns(9).HeaderText = "FechaEntrega"
            DataGridView1.Columns(9).DataPropertyName = "date_delivery"
            DataGridView1.Columns(9).Width = 30
            DataGridView1.Columns(9).ReadOnly = True

            DataGridView1.Columns(10).Name = "date_arrival"
            DataGridView1.Columns(10).HeaderText = "Fechallegada"
            DataGridView1.Columns(10).DataPropertyName = "date_arrival"
            DataGridView1.Columns(10).Width = 70
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "status_name"
            DataGridView1.Columns(11).HeaderText = "Estatus"
            DataGridView1.Columns(11).DataPropertyName = "status_name"
            DataGridView1.Columns(11).Width = 70
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "reference"
            DataGridView1.Columns(12).HeaderText = "AlmRecibo"
            DataGridView1.Columns(12).DataPropertyName = "reference"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "user_name"
            DataGridView1.Columns(13).HeaderText = "Usuario"
            DataGridView1.Columns(13).DataPropertyName = "user_name"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "date_created"
            DataGridView1.Columns(14).HeaderText = "FechaCreacion"
            DataGridView1.Columns(14).DataPropertyName = "date_created"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True

            ' The column is hidden, but Button2_Click reads it by name to compare each row's
            ' current status with the target status.
            DataGridView1.Columns(15).Name = "status_id"
            DataGridView1.Columns(15).HeaderText = "status_id"
            DataGridView1.Columns(15).DataPropertyName = "status_id"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).ReadOnly = True
            DataGridView1.Columns(15).Visible = False

            DataGridView1.Columns(16).Name = "company_name"
            DataGridView1.Columns(16).HeaderText = "Compañia"
            DataGridView1.Columns(16).DataPropertyName = "company_name"
            DataGridView1.Columns(16).ReadOnly = True

            ' Binding happens after the columns are named and mapped, so each DataPropertyName
            ' finds its query column.
            DataGridView1.DataSource = dsSearchContainer.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    'Funcion para insertar el status del contenedor, y quien hizo los cambios
    Private Sub _trackingStatus(conID As Integer)
        ' Only the container id is a parameter; the user id and status are read from the controls
        ' when the call is made. ActionMerchantCB therefore still has to hold the status that the
        ' caller's UPDATE just applied, and Button2_Click does not change it between the two
        ' steps.
        Dim cmd As MySqlCommand = New MySqlCommand()
        ' Stores the container, the logged-in user, the status chosen in ActionMerchantCB and the
        ' server time. Called once per container whose status was changed.
        cmd.CommandText = "INSERT INTO container_status_tracking
                            (container_id,
                            user_id,
                            status_id,
                            date_created
                            ) VALUES (
                            @container_id,
                            '" & MDIParent1.UserID_lbl.Text & "',
                            '" & ActionMerchantCB.SelectedValue & "',
                            NOW());"
        cmd.Parameters.AddWithValue("@container_id", conID)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    'Funcion que carga cuando abre el form, cargamos los combos
    Private Sub ContainerList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' One command object serves all three queries; each assignment replaces the previous
        ' CommandText before the next call to _GetDataSet.
        Dim cmd As MySqlCommand = New MySqlCommand
        Dim containerTypeData As DataSet = New DataSet
        Dim StatusContainerData As DataSet = New DataSet
        Dim dsTrackingStatus As DataSet
        'Buscamos los contenedores para el combo de los tipos
        cmd.CommandText = "SELECT '0' AS container_type_id, '--Elige una opcion--' AS description UNION SELECT container_type_id, description FROM container_type;"
        containerTypeData = ModelMain._GetDataSet(cmd, "ds_containerType")

        With KindContainerCbx
            .DataSource = containerTypeData.Tables(0)
            .DisplayMember = "description"
            .ValueMember = "container_type_id"
            .SelectedIndex = 0
        End With

        'Buscamos los tipos de status(ej. Recibido, En cola, etc)
        cmd.CommandText = "SELECT '0' AS status_id, '--Elige una opcion--' AS status_name UNION SELECT status_id, status_name FROM container_status;"
        StatusContainerData = ModelMain._GetDataSet(cmd, "ds_statusContainer")

        With ArrivalStatusCbx
            .DataSource = StatusContainerData.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_id"
            .SelectedIndex = 0
        End With

        'Buscamos los tipos de status(ej. Recibido, En cola, etc)
        cmd.CommandText = "SELECT 0 as 'status_id', '--Elija una opcion--' as 'status_name' UNION SELECT status_id, status_name FROM container_status ORDER BY 1"
        dsTrackingStatus = ModelMain._GetDataSet(cmd, "ds_status_container")

        With ActionMerchantCB
            .DataSource = dsTrackingStatus.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_id"
            .SelectedIndex = 0
        End With

        'Ponemos que por default traera todos los contenedores este dia, para que no sea muy pesada la vista
        DateTimePicker1.Value = DateTime.Now().AddDays(0)
        DateTimePicker2.Value = DateTime.Now().AddDays(1)

    End Sub

    'Boton para buscar
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The grid is only filled when this button is pressed; loading the form runs no search.
        _Search()
    End Sub

    'Accion para abrir el contenedor que se da doble click
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim contID As Integer
        Dim contName As String

        ' Only a double-click in the container_id column, index 1, opens the container.
        If e.ColumnIndex = 1 Then
            ' The values are set on ContainerForm's default instance before ShowDialog, so they
            ' are in place when the modal form opens.
            ContainerForm.NewCont = 0
            contID = DataGridView1.CurrentRow.Cells("container_id").Value
            contName = DataGridView1.CurrentRow.Cells("container_name").Value
            ContainerForm.nbrContainerTxt.Text = contID.ToString
            ContainerForm.nameCont = contName.ToString
            ContainerForm.ShowDialog()
        End If
    End Sub

    'Accion que ejecuta para cambiar el estatus del contenedor
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cmd As MySqlCommand = New MySqlCommand
        Dim dgv As IEnumerable(Of DataGridViewRow) = DataGridView1.Rows.Cast(Of DataGridViewRow)
        ' This list only counts the ticked rows; the loop below checks the ticks again row by row.
        Dim ids As List(Of DataGridViewRow) = dgv.Where(Function(x) x.Cells("chk").Value = True).ToList
        Dim countDTG As Integer = ids.Count
        Dim statusContainer As Integer
        Dim conID
        Dim currentStatusID As Integer
        Dim alphaLVL As String

        If countDTG = 0 Then
            MsgBox("No hay contenedores marcados", MsgBoxStyle.Information, "Aviso")
            Exit Sub
        Else
            statusContainer = ActionMerchantCB.SelectedValue
            ' 0 is the placeholder row of ActionMerchantCB, so no status was chosen.
            If statusContainer = 0 Then
                MsgBox("Esa accion no puede ejecutarse", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
            For i As Integer = 0 To DataGridView1.Rows.Count - 1
                If Convert.ToBoolean(DataGridView1.Item("chk", i).Value) Then
                    currentStatusID = Convert.ToInt32(DataGridView1.Rows(i).Cells("status_id").Value)
                    'Move to next process
                    If currentStatusID + 1 = statusContainer Then
                        ' Each allowed row gets its own UPDATE on the reused command, followed by
                        ' one tracking insert.
                        conID = DataGridView1.Rows(i).Cells("container_id").Value
                        cmd.CommandText = "UPDATE container
                            SET status_id = '" & statusContainer & "'
                            WHERE container_id = '" & conID & "'"
                        ModelMain._InsertUpdateData(cmd)
                        _trackingStatus(conID)
                    Else
                        'If is same action, don't execute
                        If currentStatusID = statusContainer Then
                            Continue For
                            'If(Advanced to current status, need authorization)
                        ElseIf currentStatusID > statusContainer Then
                            ' The prompt is shown once for every ticked row that moves backward,
                            ' and answering No leaves that row unchanged.
                            If MessageBox.Show("Requiere autorizacion nivel alfa para desbloquear, ¿desea continuar?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' LoginAlphaLevel runs modally and leaves its result in
                                ' MDIParent1.AlphaLevelLBL; any value other than "0" lets the
                                ' update go ahead.
                                LoginAlphaLevel.ShowDialog()
                                alphaLVL = MDIParent1.AlphaLevelLBL.Text
                                If alphaLVL <> "0" Then
                                    conID = DataGridView1.Rows(i).Cells("container_id").Value
                                    cmd.CommandText = "UPDATE container
                            SET status_id = '" & statusContainer & "'
                            WHERE container_id = '" & conID & "'"
                                    ModelMain._InsertUpdateData(cmd)
                                    _trackingStatus(conID)
                                End If
                            End If
                            'Other process, don't execute
                        Else
                            ' Exit Sub ends the whole loop here, so rows before this one stay
                            ' updated, later rows are not processed and the grid is not refreshed.
                            MsgBox("Esa accion no puede ejecutarse", MsgBoxStyle.Critical, "Aviso")
                            Exit Sub
                        End If
                    End If
                End If
            Next
            ' The refresh rebuilds the grid, which clears every tick and shows the new statuses.
            _Search()
        End If
    End Sub
End Class
