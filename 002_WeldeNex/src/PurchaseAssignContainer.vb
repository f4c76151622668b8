' Lets the user assign the checked lines of the purchase order on PurchaseOrderFormOLD to one or
' more open containers, recording each assignment as a container_oc_product row. _Load shows
' totalM3, which must be set before the form loads. It binds the containers with status_id 1 to a
' single-choice combo box, or, when totalM3 is above 71, to a multi-select list. The save handler
' checks free space against the amount in totalCBMtxt and inserts the rows, spreading the volume
' across the selected containers in selection order when more than one is used. After a successful
' save it refreshes the order form and disposes itself.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Telerik.WinControls.UI


Public Class PurchaseAssignContainer

    ''' <summary>
    ''' Total cubic metres to place. _Load formats it into totalCBMtxt, and both _Load and the save
    ''' handler compare it to 71 so the visible control and the save path always match.
    ''' </summary>
    Public totalM3 As Decimal

    Sub _Load()
        Dim command = New MySqlCommand
        Dim ds As DataSet = New DataSet

        ' The "#,00.0000" format keeps at least two integer digits and four decimals, so 5.5 shows
        ' as "05.5000". The save handler parses this text back with Convert.ToDecimal, so the
        ' displayed value is the amount checked against free space.
        totalCBMtxt.Text = totalM3.ToString("#,00.0000")

        ' A placeholder row with container_id 0 is unioned in as a prompt, and the save handler
        ' rejects id 0. Each real row shows capacity and free space, where free space is CBM minus
        ' the summed m3_used. When a container has no assignments, the LEFT JOIN sum is NULL and
        ' the CASE returns the full CBM. For example, CBM 68 with rows of 20 and 10 shows "name
        ' (68 - 38)".
        command.CommandText = "SELECT 0 AS container_id, '--Elige una opcion--' AS container_name UNION 
                            SELECT    
                            a.container_id,
	                        CONCAT(
		                    a.container_name,
		                    ' (',
		                    a.CBM,' - ',
		                    CASE 
		                    WHEN ISNULL(SUM( b.m3_used )) THEN
			                a.CBM - 0
		                    ELSE
			                a.CBM - SUM( b.m3_used )
		                    END,')') AS container_name
                            FROM
	                        container AS a
	                        LEFT JOIN container_oc_product AS b ON a.container_id = b.container_id 
                            WHERE
	                        a.status_id = 1
                            GROUP BY
	                        a.container_id"

        ds = ModelMain._GetDataSet(command, "ds_container")

        ' Above 71 the multi-select list is used and the form grows to 225 pixels high to fit it.
        ' Otherwise the form is 155 high and shows the combo box. A total of exactly 71 takes the
        ' single-container path.
        If Convert.ToDouble(totalM3) > 71 Then

            containerCbx.Visible = False

            Me.Size = New System.Drawing.Size(366, 225)
            containerIdLBL.Visible = True

            ' ValueMember is container_id. Index 0 starts on whichever row the query returns
            ' first.
            With containerIdLBL
                .DataSource = ds.Tables(0)
                .DisplayMember = "container_name"
                .ValueMember = "container_id"
                .SelectedIndex = 0
            End With
        Else

            Me.Size = New System.Drawing.Size(366, 155)
            containerIdLBL.Visible = False
            containerCbx.Visible = True

            With containerCbx
                .DataSource = ds.Tables(0)
                .DisplayMember = "container_name"
                .ValueMember = "container_id"
                .SelectedIndex = 0
            End With
        End If

    End Sub

    Public Sub PurchaseAssignContianer_Load(sender As Object, e As EventArgs) Handles Me.Load
        _Load()
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same 71 test as _Load to pick the multi- or single-container path. Any validation
    ''' failure exits early with the form still open. Only a completed path reaches the refresh and
    ''' Dispose at the end.
    ''' </summary>
    Private Sub saveAssingContainerBtn_Click(sender As Object, e As EventArgs) Handles saveAssingContainerBtn.Click
        Dim command = New MySqlCommand

        Dim totalM3_ As Decimal
        Dim Id_Select As String
        Dim dr As Integer = 0
        If Convert.ToDouble(totalM3) > 71 Then
            Id_Select = ""
            ' First pass over the selection. It rejects the placeholder id before any insert, sums
            ' each container's free space into totalM3_ and counts the containers in dr.
            For Each item In containerIdLBL.SelectedItems
                Id_Select = item.Row.ItemArray(0)
                If Id_Select = "0" Then
                    MsgBox("Contenedor 0 no existe", vbCritical, "Aviso")
                    Exit Sub
                End If

                command.Parameters.Clear()
                command.CommandText = "SELECT
	                            CASE 
	                            WHEN ISNULL(SUM(b.m3_used)) THEN        
		                        a.CBM - 0
	                            ELSE
		                        a.CBM - SUM(b.m3_used)
	                            END m3_available
                                FROM
	                            container AS a
	                            LEFT JOIN container_oc_product AS b ON a.container_id = b.container_id
                                WHERE
	                            a.container_id = @container_id"
                command.Parameters.AddWithValue("@container_id", Id_Select)

                ' Each container adds its free space plus 1. For example, two containers with 30
                ' and 45 free give totalM3_ = 77.
                totalM3_ += ModelMain._execScalar(command) + 1
                dr += 1
            Next

            ' The array's upper bound is dr, so it has dr + 1 slots. The fill loop uses the first
            ' dr, and the distribution loop stops at Count - 2, so the last slot is never read.
            Dim arregloIdContenedores(dr) As Integer
            Dim ic = 0

            For Each item In containerIdLBL.SelectedItems
                Id_Select = item.Row.ItemArray(0)
                arregloIdContenedores(ic) = Id_Select
                ic += 1
            Next
            ' The combined free space must cover the displayed total. Otherwise the message below
            ' is shown and nothing is written.
            If totalM3_ >= Convert.ToDecimal(totalCBMtxt.Text) Then

                ' m3Insuf is the volume still to place. It shrinks as rows are inserted and drives
                ' the branch choice for each container.
                Dim m3Insuf = Convert.ToDecimal(totalCBMtxt.Text)

                ' Counts the checked grid rows. More than one stops this path before any insert,
                ' so each insertion loop below writes at most one row per container.
                Dim rowCount2 = (From dr2 As DataGridViewRow In PurchaseOrderFormOLD.DataGridView1.Rows Where dr2.Cells("chk").Value = True).ToList().Count

                If rowCount2 > 1 Then
                    MsgBox("Las asignaciones de OC se hace linea por linea al exceder los 68 CBM", vbInformation, "Aviso")
                    Exit Sub
                End If


                ' Visits the containers in selection order and re-reads each one's free space. For
                ' example, with 100 to place, A at 68 free and B at 50 free: at A, 100 ≥ 68 so
                ' Math.Min gives 68, which is inserted, leaving 32. At B, 32 < 68 and 50 ≥ 32, so
                ' 32 is inserted, leaving 0.
                For iac = 0 To arregloIdContenedores.Count - 2

                    command.Parameters.Clear()
                    command.CommandText = "SELECT
	                            CASE 
	                            WHEN ISNULL(SUM(b.m3_used)) THEN        
		                        a.CBM - 0
	                            ELSE
		                        a.CBM - SUM(b.m3_used)
	                            END m3_available
                                FROM
	                            container AS a
	                            LEFT JOIN container_oc_product AS b ON a.container_id = b.container_id
                                WHERE
	                            a.container_id = @container_id"
                    command.Parameters.AddWithValue("@container_id", arregloIdContenedores(iac).ToString)

                    Dim espacioxContenedor As Decimal = ModelMain._execScalar(command)
                    If m3Insuf <= 0 OrElse espacioxContenedor = 0 Then Continue For

                    ' While 68 or more remains, a container with free space takes as much of it as
                    ' fits. A container reporting exactly 0 free, or visited once nothing remains, is skipped.
                    If m3Insuf >= 68 Then

                        ' The rows inserted here record the container's free space, capped at what
                        ' remains to place, whatever the line's own volume.
                        espacioxContenedor = Math.Min(espacioxContenedor, m3Insuf)
                        If espacioxContenedor <> 0 Then
                            ' Inserts one row for the single checked line. The purchase order id
                            ' comes from POIDTxt and the product id from that row's cell.
                            For i = 0 To PurchaseOrderFormOLD.DataGridView1.Rows.Count - 1
                                If Convert.ToBoolean(PurchaseOrderFormOLD.DataGridView1.Item("chk", i).Value) Then
                                    command.Parameters.Clear()
                                    command.CommandText = "INSERT INTO container_oc_product(
                                             container_id,
                                             purchase_order_id,
                                             product_id,
                                             m3_used
                                             ) VALUES (
                                             @container_id,
                                             @purchase_order_id,
                                             @product_id,
                                             @m3_used);"
                                    command.Parameters.AddWithValue("@container_id", arregloIdContenedores(iac).ToString)
                                    command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
                                    command.Parameters.AddWithValue("@product_id", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("product_id").Value)
                                    command.Parameters.AddWithValue("@m3_used", espacioxContenedor)

                                    ModelMain._InsertUpdateData(command)
                                    m3Insuf = m3Insuf - espacioxContenedor
                                End If
                            Next
                        Else
                            For i = 0 To PurchaseOrderFormOLD.DataGridView1.Rows.Count - 1
                                If Convert.ToBoolean(PurchaseOrderFormOLD.DataGridView1.Item("chk", i).Value) Then
                                    command.Parameters.Clear()
                                    command.CommandText = "INSERT INTO container_oc_product(
                                             container_id,
                                             purchase_order_id,
                                             product_id,
                                             m3_used
                                             ) VALUES (
                                             @container_id,
                                             @purchase_order_id,
                                             @product_id,
                                             '68');"
                                    command.Parameters.AddWithValue("@container_id", arregloIdContenedores(iac).ToString)
                                    command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
                                    command.Parameters.AddWithValue("@product_id", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("product_id").Value)

                                    ModelMain._InsertUpdateData(command)
                                    m3Insuf = m3Insuf - 68
                                End If
                            Next 

                        End If
                    Else
                        ' Below 68 remaining: if this container can hold the rest, the rest goes
                        ' here. Otherwise the container's whole free space is used and the
                        ' difference carries on. For example, with 40 remaining and 25 free, 25 is
                        ' inserted and 15 remains.
                        If espacioxContenedor >= m3Insuf Then
                            For i = 0 To PurchaseOrderFormOLD.DataGridView1.Rows.Count - 1
                                If Convert.ToBoolean(PurchaseOrderFormOLD.DataGridView1.Item("chk", i).Value) Then
                                    command.Parameters.Clear()
                                    command.CommandText = "INSERT INTO container_oc_product(
                                             container_id,
                                             purchase_order_id,
                                             product_id,
                                             m3_used
                                             ) VALUES (
                                             @container_id,
                                             @purchase_order_id,
                                             @product_id,
                                             @m3_used);"
                                    command.Parameters.AddWithValue("@container_id", arregloIdContenedores(iac).ToString)
                                    command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
                                    command.Parameters.AddWithValue("@product_id", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("product_id").Value)
                                    command.Parameters.AddWithValue("@m3_used", m3Insuf)

                                    ModelMain._InsertUpdateData(command)
                                    ' This drops the remainder to 0, so any container visited
                                    ' after this one is skipped.
                                    m3Insuf = m3Insuf - m3Insuf
                                End If
                            Next
                        Else
                            ' Fills this container completely with its reported free space and
                            ' passes the shortfall on to the next selected container.
                            For i = 0 To PurchaseOrderFormOLD.DataGridView1.Rows.Count - 1
                                If Convert.ToBoolean(PurchaseOrderFormOLD.DataGridView1.Item("chk", i).Value) Then
                                    command.Parameters.Clear()
                                    command.CommandText = "INSERT INTO container_oc_product(
                                             container_id,
                                             purchase_order_id,
                                             product_id,
                                             m3_used
                                             ) VALUES (
                                             @container_id,
                                             @purchase_order_id,
                                             @product_id,
                                             @m3_used);"
                                    command.Parameters.AddWithValue("@container_id", arregloIdContenedores(iac).ToString)
                                    command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
                                    command.Parameters.AddWithValue("@product_id", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("product_id").Value)
                                    command.Parameters.AddWithValue("@m3_used", espacioxContenedor)

                                    ModelMain._InsertUpdateData(command)
                                    m3Insuf = m3Insuf - espacioxContenedor
                                End If
                            Next
                        End If
                    End If
                Next
            Else
                MsgBox("Espacio insuficiente" & vbNewLine & "Favor de elegir otro contenedor", vbCritical, "Aviso")
                Exit Sub
            End If
        Else

            ' SelectedValue 0 is the placeholder row, so no container has been chosen.
            If containerCbx.SelectedValue = 0 Then
                Call MsgBox("No olvide seleccionar un contenedor",
                    vbInformation + vbOKOnly, "Aviso")
                Exit Sub

            Else

                command.Parameters.Clear()
                command.CommandText = "SELECT
	                            CASE 
	                            WHEN ISNULL(SUM(b.m3_used)) THEN        
		                        a.CBM - 0
	                            ELSE
		                        a.CBM - SUM(b.m3_used)
	                            END m3_available
                                FROM
	                            container AS a
	                            LEFT JOIN container_oc_product AS b ON a.container_id = b.container_id
                                WHERE
	                            a.container_id = @container_id"
                ' The combo box's SelectedValue is its bound container_id.
                command.Parameters.AddWithValue("@container_id", containerCbx.SelectedValue)

                ' Free space gets 3 added before the comparison. For example, 10 free against a
                ' total of 12.5 gives 13 ≥ 12.5, so the lines are accepted.
                totalM3_ = ModelMain._execScalar(command) + 3

                If totalM3_ >= Convert.ToDecimal(totalCBMtxt.Text) Then
                    ' Unlike the multi-container path, any number of checked rows is allowed here.
                    ' Each row records its own M3 cell value, not a computed share.
                    For i = 0 To PurchaseOrderFormOLD.DataGridView1.Rows.Count - 1
                        If Convert.ToBoolean(PurchaseOrderFormOLD.DataGridView1.Item("chk", i).Value) Then
                            command.Parameters.Clear()
                            command.CommandText = "INSERT INTO container_oc_product(
                            container_id,
                            purchase_order_id,
                            product_id,
                            m3_used
                            ) VALUES (
                            @container_id,
                            @purchase_order_id,
                            @product_id,
                            @m3_used
                            );"
                            command.Parameters.AddWithValue("@container_id", containerCbx.SelectedValue)
                            command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
                            command.Parameters.AddWithValue("@product_id", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("product_id").Value)
                            command.Parameters.AddWithValue("@m3_used", PurchaseOrderFormOLD.DataGridView1.Rows(i).Cells("M3").Value)
                            ModelMain._InsertUpdateData(command)
                        End If
                    Next
                Else
                    ' Nothing has been inserted on this path when the message appears.
                    MsgBox("Espacio insuficiente" & vbNewLine & "Favor de elegir otro contenedor", vbCritical, "Aviso")
                    Exit Sub
                End If
            End If
        End If

        ' Runs only after either path finishes without an early exit. It reloads the order detail
        ' and re-runs validation on the order form before this form is disposed.
        PurchaseOrderFormOLD._SearchOCDetail()
        PurchaseOrderFormOLD._Validate()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens ContainerForm modally with addAssign set to 1. This handler resumes only after that
    ''' dialog closes.
    ''' </summary>
    Private Sub btnAddContainer_Click(sender As Object, e As EventArgs) Handles btnAddContainer.Click
        ContainerForm.addAssign = 1
        ContainerForm.ShowDialog()
    End Sub
End Class
