Imports System.Reflection
Imports WeldeNex

''' <summary>Returns: ReturnList, ReturnsForm, ReturnSearchbyTrackingNumber, ReturnsLocationList, package reception.</summary>
Public Class ReturnsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Runs a screen's own (private) event handler.</summary>
    Friend Shared Sub Handler(form As Object, name As String, ParamArray args() As Object)
        form.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(form, args)
    End Sub

    Private Function Start(Optional flags As String = "menu_warehouse=1, warehouse_returns=1, warehouse_changestock=1") As MDIParent1
        Db.AddUser("dev@test.local", "dev", flags)
        Return StartProgram("dev@test.local", "dev")
    End Function

    Private Function NewProduct(sku As String) As Integer
        Db.Exec("DELETE FROM `return` WHERE seller_sku = @p0", sku)
        Return Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active) VALUES (@p0, @p0, 1, 1)", sku)
    End Function

    Private Function AddReturn(product As Integer, sku As String, tracking As String, Optional status As Integer = 1, Optional state As Integer = 1) As Integer
        Return Db.Exec("INSERT INTO `return` (product_id, seller_sku, reference_order_number, channel_id, tracking_number, carrier_id, current_status, reason_id, merchandise_state_id, quantity, location_id, date_created)
                        VALUES (@p0, @p1, CONCAT('ORD-', @p2), 1, @p2, 1, @p3, 1, @p4, 2, 0, NOW())", product, sku, tracking, status, state)
    End Function

    Private Function Search(main As MDIParent1, text As String) As ReturnList
        Dim list = DirectCast(OpenMenu(main.ReturnListMenuItem), ReturnList)
        list.SearchTxt.Text = text
        list.Button3.PerformClick()
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Return list
    End Function

    <Fact>
    Public Sub NewReturnFromTheListIsSaved()
        Dim product = NewProduct("DEV-NEW")
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.ReturnListMenuItem), ReturnList)
        list.Button1.PerformClick()
        Pump()
        Dim f = DirectCast(main.ActiveMdiChild, ReturnsForm)
        f.CBChannel_id.SelectedValue = 1
        f.CBCarrier_id.SelectedValue = 5
        f.ReferenceOrderNumberTXT.Text = "ORD-7001"
        f.TrackingNumberTXT.Text = "TRK-7001"
        f.ReasonIdCB.SelectedValue = 2
        f.MerchandiseStateIdCB.SelectedValue = 1
        f.TxtSearchSellerSku.Text = "DEV-NEW *" & product & " -> DEV-NEW"
        Handler(f, "TxtSearchSellerSku_KeyDown", f.TxtSearchSellerSku, New KeyEventArgs(Keys.Enter))
        f.Button1.PerformClick()
        Dim r = Db.Table("SELECT * FROM mu_v_returninfo WHERE tracking_number = 'TRK-7001'").Rows(0)
        Assert.Equal({"Se guardo correctamente informacion: " & r("id_return")}, Ui.Messages)
        Assert.Equal({product, 1, 5, 1, 2, 1, 1}, {r("product_id"), r("channel_id"), r("carrier_id"), r("current_status"), r("reason_id"), r("merchandise_state_id"), r("quantity")})
        Assert.Equal("Registrada", r("return_status_name"))
    End Sub

    <Fact>
    Public Sub ListEntersCheckedReturnsIntoStockExceptUnreviewedOnes()
        Dim product = NewProduct("DEV-STOCK")
        Dim ok = AddReturn(product, "DEV-STOCK", "TRK-7101")
        Dim unreviewed = AddReturn(product, "DEV-STOCK", "TRK-7102", 1, 7)
        Dim main = Start()
        Dim list = Search(main, "DEV-STOCK")
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        list.ActionMerchantCB.SelectedItem = "IngresarInventario"
        Ui.Dialogs.Enqueue(Sub(d)
                               DirectCast(d, ReturnsLocationList).WarehouseIdCB.SelectedValue = 431
                               DirectCast(d, ReturnsLocationList).Button1.PerformClick()
                           End Sub)
        list.Button2.PerformClick()
        Assert.Equal("ReturnsLocationList", Ui.Seen.Last())
        Assert.Contains("Esta devoucion: " & unreviewed & " no se puede procesar porque el estatus de la mercancia no se ha revisado.", Ui.Messages)
        Assert.Equal({5, 431}, Db.Table("SELECT current_status, location_id FROM `return` WHERE id_return = @p0", ok).Rows(0).ItemArray)
        Assert.Equal(1, Db.Scalar("SELECT current_status FROM `return` WHERE id_return = @p0", unreviewed))
        Assert.Equal(2, Db.Scalar("SELECT quantity FROM product_location WHERE product_id = @p0 AND location_id = 431", product))
    End Sub

    <Fact>
    Public Sub DeletingNeedsASupervisor()
        Dim product = NewProduct("DEV-DEL")
        Dim id = AddReturn(product, "DEV-DEL", "TRK-7201")
        Db.AddUser("jefe@test.local", "jefe", "alpha=1")
        Dim main = Start()
        Dim list = Search(main, "DEV-DEL")
        list.ActionMerchantCB.SelectedItem = "Eliminar"
        Dim login = Function(email As String) Sub(d As Form)
                                                  DirectCast(d, LoginAlphaLevel).EmailTxt.Text = email
                                                  DirectCast(d, LoginAlphaLevel).PasswordTxt.Text = If(email = "jefe@test.local", "jefe", "dev")
                                                  DirectCast(d, LoginAlphaLevel).Button1.PerformClick()
                                              End Sub
        Ui.Dialogs.Enqueue(login("dev@test.local"))
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Contains("Lo siento muchacho, necesitas ser un alfa", Ui.Messages)
        Pump()
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE id_return = @p0", id))
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Ui.Dialogs.Enqueue(login("jefe@test.local"))
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE id_return = @p0", id))
    End Sub

End Class
