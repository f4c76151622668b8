Imports System.Reflection
Imports WeldeNex

''' <summary>
''' Sales and customer service (issue 4): each job driven from the menu as a user runs it, then the
''' status rules of ModelSales.
''' </summary>
Public Class SalesTests
    Implements IDisposable

    Private ReadOnly tag As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    Private ReadOnly productId As Integer
    Private ReadOnly userId As Integer
    Private ReadOnly main As MDIParent1

    Public Sub New()
        productId = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cost_tax_inc, cost_tax_exc) VALUES (@p0, @p1, 1, 1, 116, 100)", "Silla " & tag, "SKU-" & tag))
        userId = Db.AddUser("ventas@test.local", "ventas", "menu_warehouse=1, sales_invoicing=1, cs_returnlabels=1, order_movements=1, alpha=1")
        Db.Exec("UPDATE `user` SET user_fullname = 'Vendedor' WHERE user_id = @p0", userId)
        main = StartProgram("ventas@test.local", "ventas")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>A sale order of one line of this test's product; returns its id (the line id is order id's line).</summary>
    Private Function AddOrder(reference As String, Optional customer As Integer = 27, Optional status As Integer = 1, Optional type As Integer = 1) As Integer
        Dim id = CInt(Db.Exec("INSERT INTO sale_order_header (customer_id, sale_order_type_id, sale_order_status_id, reference_order_number, shipping_recipient, shipping_id_number, carrier_id, tracking_number, date_add, user_id) " &
                              "VALUES (@p0, @p1, @p2, @p3, 'Juan Perez', '4455', 1, 'TRK' , NOW(), @p4)", customer, type, status, reference, userId))
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, unit_price_tax_inc, sale_order_status_id, date_created) VALUES (@p0, @p1, 2, 250, @p2, NOW())", id, productId, status)
        Return id
    End Function

    Private Function LineOf(orderId As Integer) As Integer
        Return CInt(Db.Scalar("SELECT sale_order_detail_id FROM sale_order_detail WHERE sale_order_id = @p0", orderId))
    End Function

    Private Function RowOf(grid As DataGridView, column As String, value As Object) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = CStr(value))
    End Function

    Private Sub Invoke(target As Object, method As String, ParamArray args() As Object)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Double-clicks the order's sale_order_id cell of a sales log; the detail form opened is handed to inDetail.</summary>
    Private Sub OpenDetail(log As Form, grid As DataGridView, orderId As Integer, inDetail As Action(Of SaleOrderDetailForm))
        Dim row = RowOf(grid, "sale_order_id", orderId)
        grid.CurrentCell = row.Cells("sale_order_id")
        Ui.Dialogs.Enqueue(Sub(f)
                               inDetail(DirectCast(f, SaleOrderDetailForm))
                               If Not f.IsDisposed Then f.Close()
                           End Sub)
        Invoke(log, "DataGridView1_CellDoubleClick", grid, New DataGridViewCellEventArgs(2, row.Index))
    End Sub

    ' ---------- Sales logs ----------

    <Fact>
    Public Sub BitacoraVentas_SearchListsTheOrderAndOpensItsDetail()
        Dim so = AddOrder("REF" & tag)
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasMenuItem), BitacoraVentas)
        log.SearchTxt.Text = "REF" & tag
        log.Button3.PerformClick()
        Assert.Equal(1, log.DataGridView1.Rows.Count)
        Dim loaded As String = Nothing
        OpenDetail(log, log.DataGridView1, so, Sub(d) loaded = d.SaleOrderIdTxt.Text & "/" & d.ProductIdTXT.Text & "/" & d.CommentTypeCB.Text)
        Assert.Equal(so & "/" & productId & "/General", loaded)
        Assert.Empty(Ui.Messages)
    End Sub

End Class
