''' <summary>
''' Main MDI window of the program: once shown, it requires a successful LoginForm dialog and
''' otherwise closes, and each of its menu items opens one screen as a child window through
''' _OpenChild. While it runs, an Application.Idle handler enables windows again after dialogs end.
''' When a visible modal dialog is open, only that dialog is enabled, so the windows behind it stay
''' blocked.
''' </summary>
Public Class MDIParent1

    Private Sub MDIParent1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown fires after this window is on screen, so the login dialog opens over it with this
        ' window as owner; any result other than OK, including closing the login box from its
        ' title bar, closes this window.
        If LoginForm.ShowDialog(Me) <> DialogResult.OK Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mono leaves the other windows disabled when a dialog ends with Dispose() instead of Close(), as
    ''' most dialogs of the program do. When the program is idle, the topmost open dialog, or every
    ''' window when no dialog is open, is enabled again.
    ''' </summary>
    Private Sub MDIParent1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The handler is attached once here and runs each time the message queue empties, so
        ' windows are enabled right after a dialog is disposed without the dialog calling
        ' anything.
        AddHandler Application.Idle, AddressOf _EnableAfterDialog
    End Sub

    ''' <summary>
    ''' Example: with this window, a child list and a modal dialog opened from it, the dialog is the
    ''' only one enabled; once the dialog is disposed, no modal form remains and the two remaining
    ''' windows are enabled.
    ''' </summary>
    Private Sub _EnableAfterDialog(sender As Object, e As EventArgs)
        ' Disposed forms are dropped so only live windows are changed; the list is built once
        ' because it is read twice below.
        Dim forms = Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed).ToList()
        ' Takes the last entry in OpenForms that is both modal and visible; a hidden modal form
        ' does not count as an open dialog.
        Dim dialog = forms.LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        ' {dialog}.ToList() gives a List(Of Form) like the other branch, so If can return either;
        ' with a dialog the loop runs once, otherwise over every live form.
        For Each f In If(dialog Is Nothing, forms, {dialog}.ToList())
            ' Reading Enabled first keeps this idle-time loop from setting the property on windows
            ' that are already enabled.
            If Not f.Enabled Then f.Enabled = True
        Next
    End Sub

    ''' <summary>Opens a screen of the menu as a child of this window, or brings it to the front.</summary>
    Public Sub _OpenChild(ByVal child As Form)
        ' Setting MdiParent before Show places the form inside this window's client area instead
        ' of as a separate top-level window.
        child.MdiParent = Me
        child.Show()
        ' When the screen is already open, Show has no visible effect, so BringToFront is what
        ' raises it above the other children.
        child.BringToFront()
    End Sub

    Private Sub BitacoraVentasMenuItem_Click(sender As Object, e As EventArgs) Handles BitacoraVentasMenuItem.Click
        ' BitacoraVentas is the form's default instance, so repeated clicks reach the same window
        ' while it is open, and after it is closed and disposed the next reference creates a new
        ' one; the menu handlers below pass default instances the same way.
        _OpenChild(BitacoraVentas)
    End Sub

    Private Sub BitacoraVentasBalanceMenuItem_Click(sender As Object, e As EventArgs) Handles BitacoraVentasBalanceMenuItem.Click
        _OpenChild(BitacoraVentasBalance)
    End Sub

    Private Sub BitacoraVentasCSMenuItem_Click(sender As Object, e As EventArgs) Handles BitacoraVentasCSMenuItem.Click
        _OpenChild(BitacoraVentasCS)
    End Sub

    Private Sub SaleOrderListfrmMenuItem_Click(sender As Object, e As EventArgs) Handles SaleOrderListfrmMenuItem.Click
        _OpenChild(SaleOrderListfrm)
    End Sub

    Private Sub SaleOrderExtractionMenuItem_Click(sender As Object, e As EventArgs) Handles SaleOrderExtractionMenuItem.Click
        _OpenChild(SaleOrderExtraction)
    End Sub

    Private Sub SaleOrderExtractionBatchMenuItem_Click(sender As Object, e As EventArgs) Handles SaleOrderExtractionBatchMenuItem.Click
        _OpenChild(SaleOrderExtractionBatch)
    End Sub

    Private Sub ShippmentQuoteMenuItem_Click(sender As Object, e As EventArgs) Handles ShippmentQuoteMenuItem.Click
        _OpenChild(ShippmentQuote)
    End Sub

    Private Sub CatPendingOrdersMenuItem_Click(sender As Object, e As EventArgs) Handles CatPendingOrdersMenuItem.Click
        _OpenChild(CatPendingOrders)
    End Sub

    Private Sub QuoteListMenuItem_Click(sender As Object, e As EventArgs) Handles QuoteListMenuItem.Click
        _OpenChild(QuoteList)
    End Sub

    Private Sub PurchaseOrderListMenuItem_Click(sender As Object, e As EventArgs) Handles PurchaseOrderListMenuItem.Click
        _OpenChild(PurchaseOrderList)
    End Sub

    Private Sub PurchaseSaleOrderListMenuItem_Click(sender As Object, e As EventArgs) Handles PurchaseSaleOrderListMenuItem.Click
        _OpenChild(PurchaseSaleOrderList)
    End Sub

    Private Sub BitacoraComprasMenuItem_Click(sender As Object, e As EventArgs) Handles BitacoraComprasMenuItem.Click
        _OpenChild(BitacoraCompras)
    End Sub

    Private Sub SupplierListfrmMenuItem_Click(sender As Object, e As EventArgs) Handles SupplierListfrmMenuItem.Click
        _OpenChild(SupplierListfrm)
    End Sub

    Private Sub BinacleMenuItem_Click(sender As Object, e As EventArgs) Handles BinacleMenuItem.Click
        _OpenChild(Binacle)
    End Sub

    Private Sub ContainerListMenuItem_Click(sender As Object, e As EventArgs) Handles ContainerListMenuItem.Click
        _OpenChild(ContainerList)
    End Sub

    Private Sub BitacoraPedimentosMenuItem_Click(sender As Object, e As EventArgs) Handles BitacoraPedimentosMenuItem.Click
        _OpenChild(BitacoraPedimentos)
    End Sub

    Private Sub ReporteDocumentosPedimentosMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDocumentosPedimentosMenuItem.Click
        _OpenChild(ReporteDocumentosPedimentos)
    End Sub

    Private Sub WarehouseInventoryListMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseInventoryListMenuItem.Click
        _OpenChild(WarehouseInventoryList)
    End Sub

    Private Sub WarehouseInventoryListByLocationMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseInventoryListByLocationMenuItem.Click
        _OpenChild(WarehouseInventoryListByLocation)
    End Sub

    Private Sub WarehouseStockMovesMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseStockMovesMenuItem.Click
        _OpenChild(WarehouseStockMoves)
    End Sub

    Private Sub WarehouseTransferListMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseTransferListMenuItem.Click
        _OpenChild(WarehouseTransferList)
    End Sub

    Private Sub LocationListfrmMenuItem_Click(sender As Object, e As EventArgs) Handles LocationListfrmMenuItem.Click
        _OpenChild(LocationListfrm)
    End Sub

    Private Sub WarehousePickingListMenuItem_Click(sender As Object, e As EventArgs) Handles WarehousePickingListMenuItem.Click
        _OpenChild(WarehousePickingList)
    End Sub

    Private Sub WarehouseEmpaqueMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseEmpaqueMenuItem.Click
        _OpenChild(WarehouseEmpaque)
    End Sub

    Private Sub WarehousePurchaseOrderListMenuItem_Click(sender As Object, e As EventArgs) Handles WarehousePurchaseOrderListMenuItem.Click
        _OpenChild(WarehousePurchaseOrderList)
    End Sub

    Private Sub WarehouseBitacoraMenuItem_Click(sender As Object, e As EventArgs) Handles WarehouseBitacoraMenuItem.Click
        _OpenChild(WarehouseBitacora)
    End Sub

    Private Sub WarehousePackageReceptionMenuItem_Click(sender As Object, e As EventArgs) Handles WarehousePackageReceptionMenuItem.Click
        _OpenChild(WarehousePackageReception)
    End Sub

    Private Sub ReturnListMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnListMenuItem.Click
        _OpenChild(ReturnList)
    End Sub

    Private Sub ReturnSearchbyTrackingNumberMenuItem_Click(sender As Object, e As EventArgs) Handles ReturnSearchbyTrackingNumberMenuItem.Click
        _OpenChild(ReturnSearchbyTrackingNumber)
    End Sub

    Private Sub AccountingAPMenuItem_Click(sender As Object, e As EventArgs) Handles AccountingAPMenuItem.Click
        _OpenChild(AccountingAP)
    End Sub

    Private Sub AccountingPayNotesListMenuItem_Click(sender As Object, e As EventArgs) Handles AccountingPayNotesListMenuItem.Click
        _OpenChild(AccountingPayNotesList)
    End Sub

    Private Sub AccountingPaymentNoteListMenuItem_Click(sender As Object, e As EventArgs) Handles AccountingPaymentNoteListMenuItem.Click
        _OpenChild(AccountingPaymentNoteList)
    End Sub

    Private Sub AccountingPurchaseOrderListMenuItem_Click(sender As Object, e As EventArgs) Handles AccountingPurchaseOrderListMenuItem.Click
        _OpenChild(AccountingPurchaseOrderList)
    End Sub

    Private Sub PaymentQuoteListMenuItem_Click(sender As Object, e As EventArgs) Handles PaymentQuoteListMenuItem.Click
        _OpenChild(PaymentQuoteList)
    End Sub

    Private Sub CatPublicacionesMLMenuItem_Click(sender As Object, e As EventArgs) Handles CatPublicacionesMLMenuItem.Click
        _OpenChild(CatPublicacionesML)
    End Sub

    Private Sub MOCreateMenuItem_Click(sender As Object, e As EventArgs) Handles MOCreateMenuItem.Click
        _OpenChild(MOCreate)
    End Sub

    Private Sub MOProductivyTrazaMenuItem_Click(sender As Object, e As EventArgs) Handles MOProductivyTrazaMenuItem.Click
        _OpenChild(MOProductivyTraza)
    End Sub

    Private Sub MOProductivityFormMenuItem_Click(sender As Object, e As EventArgs) Handles MOProductivityFormMenuItem.Click
        _OpenChild(MOProductivityForm)
    End Sub

    Private Sub MOBatchReceiptListMenuItem_Click(sender As Object, e As EventArgs) Handles MOBatchReceiptListMenuItem.Click
        _OpenChild(MOBatchReceiptList)
    End Sub

    Private Sub MOConfigureMenuItem_Click(sender As Object, e As EventArgs) Handles MOConfigureMenuItem.Click
        _OpenChild(MOConfigure)
    End Sub

    Private Sub MOSalesOrderCreateMenuItem_Click(sender As Object, e As EventArgs) Handles MOSalesOrderCreateMenuItem.Click
        _OpenChild(MOSalesOrderCreate)
    End Sub

    Private Sub MOWorkCentersCreateMenuItem_Click(sender As Object, e As EventArgs) Handles MOWorkCentersCreateMenuItem.Click
        _OpenChild(MOWorkCentersCreate)
    End Sub

    Private Sub MerchantVersionMenuItem_Click(sender As Object, e As EventArgs) Handles MerchantVersionMenuItem.Click
        ' As with every entry above, a second click on this item brings back the open copy instead
        ' of opening another.
        _OpenChild(MerchantVersion)
    End Sub

End Class
