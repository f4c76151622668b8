<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.VentasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitacoraVentasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitacoraVentasBalanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitacoraVentasCSMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleOrderListfrmMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleOrderExtractionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleOrderExtractionBatchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippmentQuoteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatPendingOrdersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.quotationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuoteListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComprasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOrderListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseSaleOrderListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitacoraComprasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierListfrmMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BinacleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContenedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContainerListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BitacoraPedimentosMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDocumentosPedimentosMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlmacenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseInventoryListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseInventoryListByLocationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseStockMovesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseTransferListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocationListfrmMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehousePickingListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseEmpaqueMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehousePurchaseOrderListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseBitacoraMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehousePackageReceptionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnSearchbyTrackingNumberMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountingAPMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountingPayNotesListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountingPaymentNoteListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountingPurchaseOrderListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentQuoteListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatalogoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatPublicacionesMLMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOCreateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOProductivyTrazaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOProductivityFormMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOBatchReceiptListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOConfigureMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOSalesOrderCreateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MOWorkCentersCreateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MerchantVersionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.MDIMessage_lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UserID_lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UserEmail_lbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.AlphaLevelLBL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VentasMenuItem, Me.quotationMenuItem, Me.ComprasMenuItem, Me.ContenedoresToolStripMenuItem, Me.AlmacenToolStripMenuItem, Me.PaymentMenuItem, Me.CatalogoMenuItem, Me.ManufacturaMenuItem, Me.AyudaMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1200, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Visible = False
        '
        'VentasMenuItem
        '
        Me.VentasMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BitacoraVentasMenuItem, Me.BitacoraVentasBalanceMenuItem, Me.BitacoraVentasCSMenuItem, Me.SaleOrderListfrmMenuItem, Me.SaleOrderExtractionMenuItem, Me.SaleOrderExtractionBatchMenuItem, Me.ShippmentQuoteMenuItem, Me.CatPendingOrdersMenuItem})
        Me.VentasMenuItem.Name = "VentasMenuItem"
        Me.VentasMenuItem.Text = "Ventas"
        '
        'BitacoraVentasMenuItem
        '
        Me.BitacoraVentasMenuItem.Name = "BitacoraVentasMenuItem"
        Me.BitacoraVentasMenuItem.Text = "Bitacora Ventas"
        '
        'BitacoraVentasBalanceMenuItem
        '
        Me.BitacoraVentasBalanceMenuItem.Name = "BitacoraVentasBalanceMenuItem"
        Me.BitacoraVentasBalanceMenuItem.Text = "Bitacora Ventas Balance"
        '
        'BitacoraVentasCSMenuItem
        '
        Me.BitacoraVentasCSMenuItem.Name = "BitacoraVentasCSMenuItem"
        Me.BitacoraVentasCSMenuItem.Text = "Bitacora Ventas CS"
        '
        'SaleOrderListfrmMenuItem
        '
        Me.SaleOrderListfrmMenuItem.Name = "SaleOrderListfrmMenuItem"
        Me.SaleOrderListfrmMenuItem.Text = "Ordenes de Venta (SO)"
        '
        'SaleOrderExtractionMenuItem
        '
        Me.SaleOrderExtractionMenuItem.Name = "SaleOrderExtractionMenuItem"
        Me.SaleOrderExtractionMenuItem.Text = "Extraccion"
        '
        'SaleOrderExtractionBatchMenuItem
        '
        Me.SaleOrderExtractionBatchMenuItem.Name = "SaleOrderExtractionBatchMenuItem"
        Me.SaleOrderExtractionBatchMenuItem.Text = "Extraccion Masiva"
        '
        'ShippmentQuoteMenuItem
        '
        Me.ShippmentQuoteMenuItem.Name = "ShippmentQuoteMenuItem"
        Me.ShippmentQuoteMenuItem.Text = "Cotizar Envio"
        '
        'CatPendingOrdersMenuItem
        '
        Me.CatPendingOrdersMenuItem.Name = "CatPendingOrdersMenuItem"
        Me.CatPendingOrdersMenuItem.Text = "Pedidos Pendientes"
        '
        'quotationMenuItem
        '
        Me.quotationMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuoteListMenuItem})
        Me.quotationMenuItem.Name = "quotationMenuItem"
        Me.quotationMenuItem.Text = "Cotizaciones"
        '
        'QuoteListMenuItem
        '
        Me.QuoteListMenuItem.Name = "QuoteListMenuItem"
        Me.QuoteListMenuItem.Text = "Lista de Cotizaciones"
        '
        'ComprasMenuItem
        '
        Me.ComprasMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseOrderListMenuItem, Me.PurchaseSaleOrderListMenuItem, Me.BitacoraComprasMenuItem, Me.SupplierListfrmMenuItem, Me.BinacleMenuItem})
        Me.ComprasMenuItem.Name = "ComprasMenuItem"
        Me.ComprasMenuItem.Text = "Compras"
        '
        'PurchaseOrderListMenuItem
        '
        Me.PurchaseOrderListMenuItem.Name = "PurchaseOrderListMenuItem"
        Me.PurchaseOrderListMenuItem.Text = "Ordenes de Compra"
        '
        'PurchaseSaleOrderListMenuItem
        '
        Me.PurchaseSaleOrderListMenuItem.Name = "PurchaseSaleOrderListMenuItem"
        Me.PurchaseSaleOrderListMenuItem.Text = "Ordenes de Venta (Compras)"
        '
        'BitacoraComprasMenuItem
        '
        Me.BitacoraComprasMenuItem.Name = "BitacoraComprasMenuItem"
        Me.BitacoraComprasMenuItem.Text = "Bitacora Compras"
        '
        'SupplierListfrmMenuItem
        '
        Me.SupplierListfrmMenuItem.Name = "SupplierListfrmMenuItem"
        Me.SupplierListfrmMenuItem.Text = "Proveedores"
        '
        'BinacleMenuItem
        '
        Me.BinacleMenuItem.Name = "BinacleMenuItem"
        Me.BinacleMenuItem.Text = "Bitacora"
        '
        'ContenedoresToolStripMenuItem
        '
        Me.ContenedoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContainerListMenuItem, Me.BitacoraPedimentosMenuItem, Me.ReporteDocumentosPedimentosMenuItem})
        Me.ContenedoresToolStripMenuItem.Name = "ContenedoresToolStripMenuItem"
        Me.ContenedoresToolStripMenuItem.Text = "Contenedores"
        '
        'ContainerListMenuItem
        '
        Me.ContainerListMenuItem.Name = "ContainerListMenuItem"
        Me.ContainerListMenuItem.Text = "Contenedores"
        '
        'BitacoraPedimentosMenuItem
        '
        Me.BitacoraPedimentosMenuItem.Name = "BitacoraPedimentosMenuItem"
        Me.BitacoraPedimentosMenuItem.Text = "Bitacora Pedimentos"
        '
        'ReporteDocumentosPedimentosMenuItem
        '
        Me.ReporteDocumentosPedimentosMenuItem.Name = "ReporteDocumentosPedimentosMenuItem"
        Me.ReporteDocumentosPedimentosMenuItem.Text = "Reporte Documentos Pedimentos"
        '
        'AlmacenToolStripMenuItem
        '
        Me.AlmacenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WarehouseInventoryListMenuItem, Me.WarehouseInventoryListByLocationMenuItem, Me.WarehouseStockMovesMenuItem, Me.WarehouseTransferListMenuItem, Me.LocationListfrmMenuItem, Me.WarehousePickingListMenuItem, Me.WarehouseEmpaqueMenuItem, Me.WarehousePurchaseOrderListMenuItem, Me.WarehouseBitacoraMenuItem, Me.WarehousePackageReceptionMenuItem, Me.ReturnListMenuItem, Me.ReturnSearchbyTrackingNumberMenuItem})
        Me.AlmacenToolStripMenuItem.Name = "AlmacenToolStripMenuItem"
        Me.AlmacenToolStripMenuItem.Text = "Almacen"
        '
        'WarehouseInventoryListMenuItem
        '
        Me.WarehouseInventoryListMenuItem.Name = "WarehouseInventoryListMenuItem"
        Me.WarehouseInventoryListMenuItem.Text = "Inventario"
        '
        'WarehouseInventoryListByLocationMenuItem
        '
        Me.WarehouseInventoryListByLocationMenuItem.Name = "WarehouseInventoryListByLocationMenuItem"
        Me.WarehouseInventoryListByLocationMenuItem.Text = "Inventario por Ubicacion"
        '
        'WarehouseStockMovesMenuItem
        '
        Me.WarehouseStockMovesMenuItem.Name = "WarehouseStockMovesMenuItem"
        Me.WarehouseStockMovesMenuItem.Text = "Trazabilidad"
        '
        'WarehouseTransferListMenuItem
        '
        Me.WarehouseTransferListMenuItem.Name = "WarehouseTransferListMenuItem"
        Me.WarehouseTransferListMenuItem.Text = "Transferencias"
        '
        'LocationListfrmMenuItem
        '
        Me.LocationListfrmMenuItem.Name = "LocationListfrmMenuItem"
        Me.LocationListfrmMenuItem.Text = "Ubicaciones"
        '
        'WarehousePickingListMenuItem
        '
        Me.WarehousePickingListMenuItem.Name = "WarehousePickingListMenuItem"
        Me.WarehousePickingListMenuItem.Text = "Picking"
        '
        'WarehouseEmpaqueMenuItem
        '
        Me.WarehouseEmpaqueMenuItem.Name = "WarehouseEmpaqueMenuItem"
        Me.WarehouseEmpaqueMenuItem.Text = "Empaque"
        '
        'WarehousePurchaseOrderListMenuItem
        '
        Me.WarehousePurchaseOrderListMenuItem.Name = "WarehousePurchaseOrderListMenuItem"
        Me.WarehousePurchaseOrderListMenuItem.Text = "Recepciones OC"
        '
        'WarehouseBitacoraMenuItem
        '
        Me.WarehouseBitacoraMenuItem.Name = "WarehouseBitacoraMenuItem"
        Me.WarehouseBitacoraMenuItem.Text = "Bitacora Almacen"
        '
        'WarehousePackageReceptionMenuItem
        '
        Me.WarehousePackageReceptionMenuItem.Name = "WarehousePackageReceptionMenuItem"
        Me.WarehousePackageReceptionMenuItem.Text = "Recepcion de Paquetes"
        '
        'ReturnListMenuItem
        '
        Me.ReturnListMenuItem.Name = "ReturnListMenuItem"
        Me.ReturnListMenuItem.Text = "Devoluciones"
        '
        'ReturnSearchbyTrackingNumberMenuItem
        '
        Me.ReturnSearchbyTrackingNumberMenuItem.Name = "ReturnSearchbyTrackingNumberMenuItem"
        Me.ReturnSearchbyTrackingNumberMenuItem.Text = "Devolucion por Guia"
        '
        'PaymentMenuItem
        '
        Me.PaymentMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountingAPMenuItem, Me.AccountingPayNotesListMenuItem, Me.AccountingPaymentNoteListMenuItem, Me.AccountingPurchaseOrderListMenuItem, Me.PaymentQuoteListMenuItem})
        Me.PaymentMenuItem.Name = "PaymentMenuItem"
        Me.PaymentMenuItem.Text = "Pagos"
        '
        'AccountingAPMenuItem
        '
        Me.AccountingAPMenuItem.Name = "AccountingAPMenuItem"
        Me.AccountingAPMenuItem.Text = "Facturas"
        '
        'AccountingPayNotesListMenuItem
        '
        Me.AccountingPayNotesListMenuItem.Name = "AccountingPayNotesListMenuItem"
        Me.AccountingPayNotesListMenuItem.Text = "Notas de Pago"
        '
        'AccountingPaymentNoteListMenuItem
        '
        Me.AccountingPaymentNoteListMenuItem.Name = "AccountingPaymentNoteListMenuItem"
        Me.AccountingPaymentNoteListMenuItem.Text = "Listado Notas de Pago"
        '
        'AccountingPurchaseOrderListMenuItem
        '
        Me.AccountingPurchaseOrderListMenuItem.Name = "AccountingPurchaseOrderListMenuItem"
        Me.AccountingPurchaseOrderListMenuItem.Text = "Ordenes de Compra (Contabilidad)"
        '
        'PaymentQuoteListMenuItem
        '
        Me.PaymentQuoteListMenuItem.Name = "PaymentQuoteListMenuItem"
        Me.PaymentQuoteListMenuItem.Text = "Cotizaciones (Pagos)"
        '
        'CatalogoMenuItem
        '
        Me.CatalogoMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CatPublicacionesMLMenuItem})
        Me.CatalogoMenuItem.Name = "CatalogoMenuItem"
        Me.CatalogoMenuItem.Text = "Catalogo"
        '
        'CatPublicacionesMLMenuItem
        '
        Me.CatPublicacionesMLMenuItem.Name = "CatPublicacionesMLMenuItem"
        Me.CatPublicacionesMLMenuItem.Text = "Publicaciones Mercado Libre"
        '
        'ManufacturaMenuItem
        '
        Me.ManufacturaMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MOCreateMenuItem, Me.MOProductivyTrazaMenuItem, Me.MOProductivityFormMenuItem, Me.MOBatchReceiptListMenuItem, Me.MOConfigureMenuItem, Me.MOSalesOrderCreateMenuItem, Me.MOWorkCentersCreateMenuItem})
        Me.ManufacturaMenuItem.Name = "ManufacturaMenuItem"
        Me.ManufacturaMenuItem.Text = "Manufactura"
        '
        'MOCreateMenuItem
        '
        Me.MOCreateMenuItem.Name = "MOCreateMenuItem"
        Me.MOCreateMenuItem.Text = "Orden de Manufactura"
        '
        'MOProductivyTrazaMenuItem
        '
        Me.MOProductivyTrazaMenuItem.Name = "MOProductivyTrazaMenuItem"
        Me.MOProductivyTrazaMenuItem.Text = "Productividad"
        '
        'MOProductivityFormMenuItem
        '
        Me.MOProductivityFormMenuItem.Name = "MOProductivityFormMenuItem"
        Me.MOProductivityFormMenuItem.Text = "Productividad Diaria"
        '
        'MOBatchReceiptListMenuItem
        '
        Me.MOBatchReceiptListMenuItem.Name = "MOBatchReceiptListMenuItem"
        Me.MOBatchReceiptListMenuItem.Text = "Recepcion de Lotes"
        '
        'MOConfigureMenuItem
        '
        Me.MOConfigureMenuItem.Name = "MOConfigureMenuItem"
        Me.MOConfigureMenuItem.Text = "Configuracion"
        '
        'MOSalesOrderCreateMenuItem
        '
        Me.MOSalesOrderCreateMenuItem.Name = "MOSalesOrderCreateMenuItem"
        Me.MOSalesOrderCreateMenuItem.Text = "Orden de Venta Manufactura"
        '
        'MOWorkCentersCreateMenuItem
        '
        Me.MOWorkCentersCreateMenuItem.Name = "MOWorkCentersCreateMenuItem"
        Me.MOWorkCentersCreateMenuItem.Text = "Centros de Trabajo"
        '
        'AyudaMenuItem
        '
        Me.AyudaMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MerchantVersionMenuItem})
        Me.AyudaMenuItem.Name = "AyudaMenuItem"
        Me.AyudaMenuItem.Text = "Ayuda"
        '
        'MerchantVersionMenuItem
        '
        Me.MerchantVersionMenuItem.Name = "MerchantVersionMenuItem"
        Me.MerchantVersionMenuItem.Text = "Version"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MDIMessage_lbl, Me.UserID_lbl, Me.UserEmail_lbl, Me.AlphaLevelLBL})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1200, 22)
        Me.StatusStrip.TabIndex = 1
        '
        'MDIMessage_lbl
        '
        Me.MDIMessage_lbl.Name = "MDIMessage_lbl"
        Me.MDIMessage_lbl.Text = "..."
        '
        'UserID_lbl
        '
        Me.UserID_lbl.Name = "UserID_lbl"
        Me.UserID_lbl.Text = "0"
        '
        'UserEmail_lbl
        '
        Me.UserEmail_lbl.Name = "UserEmail_lbl"
        Me.UserEmail_lbl.Text = ""
        '
        'AlphaLevelLBL
        '
        Me.AlphaLevelLBL.Name = "AlphaLevelLBL"
        Me.AlphaLevelLBL.Text = "0"
        Me.AlphaLevelLBL.Visible = False
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.Text = "WeldeNex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MDIMessage_lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UserID_lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UserEmail_lbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AlphaLevelLBL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents VentasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitacoraVentasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitacoraVentasBalanceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitacoraVentasCSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleOrderListfrmMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleOrderExtractionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleOrderExtractionBatchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShippmentQuoteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatPendingOrdersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents quotationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuoteListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComprasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseSaleOrderListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitacoraComprasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupplierListfrmMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BinacleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContenedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContainerListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BitacoraPedimentosMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDocumentosPedimentosMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlmacenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseInventoryListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseInventoryListByLocationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseStockMovesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseTransferListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationListfrmMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehousePickingListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseEmpaqueMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehousePurchaseOrderListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseBitacoraMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehousePackageReceptionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnSearchbyTrackingNumberMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingAPMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingPayNotesListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingPaymentNoteListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingPurchaseOrderListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentQuoteListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatalogoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatPublicacionesMLMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManufacturaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOCreateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOProductivyTrazaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOBatchReceiptListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOConfigureMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOSalesOrderCreateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOWorkCentersCreateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOProductivityFormMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MerchantVersionMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
