Imports System.Reflection
Imports WeldeNex

''' <summary>Seeds and handler calls the warehouse and catalogue tests share.</summary>
Public Module Wh
    Public ReadOnly Property Forms As Object
        Get
            Return Global.WeldeNex.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Starts the program as a warehouse user that may change stock and act on listings.</summary>
    Public Function Start() As MDIParent1
        Db.AddUser("almacen@test.local", "almacen", "menu_purchase=1, menu_warehouse=1, warehouse_changestock=1, product_publication_actions=1")
        Return StartProgram("almacen@test.local", "almacen")
    End Function

    ''' <summary>A product of supplier 1 with the given stock per location id; returns product_id.</summary>
    Public Function Product(sku As String, ParamArray stock() As Integer) As Integer
        Dim id = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, reference, codebar, supplier_id, active, cost_tax_exc, cost_tax_inc, product_type_id, category_id, inventory_qty, qty_onhand, is_kit, upc, partnumber, default_price, discount, full_cost_tax_inc, full_cost_tax_exc, weight, height, width, length, v_weight) " &
                              "VALUES (@p0, @p1, @p1, @p1, 1, 1, 10, 11.6, 1, 0, 0, 0, 0, '', '', 20, 0, 11.6, 10, 1, 2, 3, 4, 5)", "Producto " & sku, sku))
        For i = 0 To stock.Length - 1 Step 2
            Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (@p0, @p1, @p2, NOW())", stock(i), id, stock(i + 1))
        Next
        Return id
    End Function

    Public Function Stock(productId As Integer, locationId As Integer) As Integer
        Return CInt(If(Db.Scalar("SELECT SUM(quantity) FROM product_location WHERE product_id = @p0 AND location_id = @p1", productId, locationId), 0))
    End Function

    ''' <summary>Runs a form's private event handler as the control would.</summary>
    Public Sub Fire(target As Object, handler As String, Optional e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            m.Invoke(target, {target, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
        Pump(50)
    End Sub

    Public Sub PressEnter(target As Object, handler As String)
        Fire(target, handler, New KeyEventArgs(Keys.Enter))
    End Sub

    Public Sub DoubleClickCell(target As Object, grid As DataGridView, handler As String, row As Integer, col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Fire(target, handler, New DataGridViewCellEventArgs(col, row))
    End Sub

    Public Sub TickAll(grid As DataGridView)
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("chk").Value = True
        Next
    End Sub
End Module

Public Class WarehouseTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    <Fact>
    Public Sub NewTransferMovesTheStockBetweenLocations()
        Dim p = Product("TR-1", 433, 10)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehouseTransferListMenuItem), WarehouseTransferList)
        list.Button1.PerformClick()
        Pump()
        Dim f As WarehouseTransferForm = Forms.WarehouseTransferForm
        f.SourceLocationCB.SelectedValue = 433
        f.DestinationLocationCB.SelectedValue = 434
        f.TxtSearchSellerSku.Text = "TR-1 *" & p & " -> Producto TR-1"
        PressEnter(f, "TxtSearchSellerSku_KeyDown")
        f.DataGridView1.Rows(0).Cells("quantity").Value = 3
        f.TransReferenceTxt.Text = "TR-0001"
        f.CommentsTXT.Text = "rack"
        f.Button1.PerformClick()
        Pump()
        Dim h = Db.Table("SELECT * FROM mu_v_transferheaderinfo WHERE reference = 'TR-0001' ORDER BY transfer_id DESC").Rows(0)
        Assert.Equal({"¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Se completo la transferencia", "Se guardo correctamente informacion: " & CStr(h("transfer_id"))}, Ui.Messages)
        Assert.Equal(7, Stock(p, 433))
        Assert.Equal(3, Stock(p, 434))
        Assert.Equal({"TR-0001", "2", "1", "3"}, {h("reference"), h("current_status"), h("total_items"), h("total_qty")}.Select(Function(v) CStr(v)))
        Dim moves = Db.Table("SELECT quantity, source, comments FROM stock_move WHERE move_type_id = 2 AND product_id = @p0 ORDER BY id", p)
        Assert.Equal({-3D, 3D}, moves.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("quantity"))))
        Assert.Equal("Ref:TR-0001 - rack", moves.Rows(0)("comments"))
    End Sub

    <Fact>
    Public Sub TransferWithoutEnoughStockIsRefusedAndSavesNothing()
        Dim p = Product("TR-2", 433, 2)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehouseTransferListMenuItem), WarehouseTransferList)
        list.Button1.PerformClick()
        Pump()
        Dim f As WarehouseTransferForm = Forms.WarehouseTransferForm
        f.SourceLocationCB.SelectedValue = 433
        f.DestinationLocationCB.SelectedValue = 434
        f.TxtSearchProductName.Text = "Producto TR-2 *" & p & " -> TR-2"
        PressEnter(f, "TxtSearchProductName_KeyDown")
        f.DataGridView1.Rows(0).Cells("quantity").Value = 5
        f.TransReferenceTxt.Text = "TR-0002"
        f.Button1.PerformClick()
        Pump()
        Assert.Equal({"No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: TR-2"}, Ui.Messages)
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM transfer_header WHERE reference = 'TR-0002'"))
        Assert.Equal(2, Stock(p, 433))
    End Sub

    <Fact>
    Public Sub TransferListOpensASavedTransferWithItsLines()
        Dim p = Product("TR-3", 433, 5)
        Dim t = Db.Exec("INSERT INTO transfer_header (reference, comments, source_location_id, destination_location_id, current_status, date_created) VALUES ('TR-0003', 'abierta', 433, 434, 1, NOW())")
        Db.Exec("INSERT INTO transfer_detail (transfer_id, product_id, quantity, source_location_id, destination_location_id) VALUES (@p0, @p1, 4, 433, 434)", t, p)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehouseTransferListMenuItem), WarehouseTransferList)
        list.SearchTxt.Text = "TR-0003"
        list.Button3.PerformClick()
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Dim f As WarehouseTransferForm = Forms.WarehouseTransferForm
        Assert.Equal("TR-0003", f.TransReferenceTxt.Text)
        Assert.True(f.Button1.Enabled)
        Assert.Equal("4", CStr(f.DataGridView1.Rows(0).Cells("quantity").Value))
        ' Saving again rewrites the lines from the grid and applies the transfer.
        f.Button1.PerformClick()
        Pump()
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM transfer_detail WHERE transfer_id = @p0", t))
        Assert.Equal(4, Stock(p, 434))
        Assert.Equal(2, CInt(Db.Scalar("SELECT current_status FROM transfer_header WHERE transfer_id = @p0", t)))
    End Sub
End Class
