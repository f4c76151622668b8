''' <summary>
''' Lets the user set a product's on-hand stock at a chosen location, with a required reason and
''' comment. On load, two database queries fill the location and reason combo boxes. The save button
''' validates those inputs and passes them to ModelStock._ProductStockUpdate. On success it
''' refreshes ProductFormfrm's stock info and closes, while on failure the form stays open with its
''' inputs intact. ProductIDLBL must already hold a numeric product id, since the save handler
''' converts it without a check.
''' </summary>
Public Class ProductStockUpdatefrm

    Private Sub ProductStockUpdatefrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '+---------------------------------------------------------------------
        '+ CARGA LOCALIDADES EN COMBOBOX
        '+---------------------------------------------------------------------

        Dim sql_cmdtext As String
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand


        ' Shows "reference/location_name" text but binds location_id as the value, and ORDER BY 2
        ' sorts by the combined text.
        sql_cmdtext = "SELECT location_id,CONCAT(reference,'/',location_name) " & _
                      "AS location_name_concat " & _
                      "FROM mu_v_locationinfo " & _
                      "ORDER BY 2"

        cmd.CommandText = sql_cmdtext

        Dim ds_location_list As DataSet
        ds_location_list = ModelMain._GetDataSet(cmd, "ds_location_list")

        With LocationNameCB
            .DataSource = ds_location_list.Tables(0)
            .DisplayMember = "location_name_concat"
            .ValueMember = "location_id"
        End With

        ' A placeholder row with reason_id 0 is unioned in, and ORDER BY 1 sorts by id so it comes
        ' before positive ids.
        sql_cmdtext = "SELECT 0 as 'reason_id', '--Elija una opcion--' as 'reason_description' UNION " & _
                      "SELECT reason_id, reason_description " & _
                      "FROM move_reason ORDER BY 1"

        ' The same command object is reused, with only CommandText replaced before the second
        ' query.
        cmd.CommandText = sql_cmdtext

        Dim ds_reason_list As DataSet
        ds_reason_list = ModelMain._GetDataSet(cmd, "ds_reason_list")

        With ReasonCB
            .DataSource = ds_reason_list.Tables(0)
            .DisplayMember = "reason_description"
            .ValueMember = "reason_id"
            ' Starts on the placeholder so the user must pick a reason, and the save handler
            ' rejects id 0.
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim result_boolean As Boolean

        Dim productid As Integer
        productid = CType(ProductIDLBL.Text, Integer)

        Dim new_quantity As Integer
        Try
            ' Non-numeric text raises InvalidCastException, which is reported, and the handler
            ' exits before any save.
            new_quantity = CType(NewStockOnHandTXT.Text, Integer)
        Catch ex As InvalidCastException
            MsgBox("Escriba una cantidad valida", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try

        Dim move_location_to_id As Integer
        ' SelectedValue holds location_id because ValueMember was set to that column on load.
        move_location_to_id = CType(LocationNameCB.SelectedValue.ToString, Integer)

        Dim move_reason_id As Integer
        move_reason_id = CType(ReasonCB.SelectedValue.ToString, Integer)

        Dim comments As String
        comments = CommentsTXT.Text

        If move_reason_id = 0 Then
            MsgBox("Seleccione la razon de este ajuste", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' Requires at least five characters, so "roto" (4) is rejected and "rotos" (5) passes.
        If Len(comments) < 5 Then
            MsgBox("Escriba la razon del ajuste", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' The chosen location id fills two consecutive parameters and the rest are fixed literals.
        ' A False result keeps the form open with an error message.
        result_boolean = ModelStock._ProductStockUpdate(productid,
                                                        new_quantity,
                                                        4,
                                                        "0",
                                                        comments,
                                                        move_location_to_id,
                                                        move_location_to_id,
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0",
                                                        "0",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00",
                                                        "0.00")

        If result_boolean = False Then
            MsgBox("UPS! algo salio mal... pero no te preocupes, un ejercito de simios voladores ya fue alertado y pronto lo resolveran.", MsgBoxStyle.Critical, "Error")
        Else
            ' Refreshes the stock shown on ProductFormfrm's default instance before this form
            ' closes, so the new quantity appears there.
            ProductFormfrm._loadStockInfo()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
