<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.combination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit_cost_tax_exc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit_cost_tax_inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_cost_tax_inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.order_reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.purchase_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.purchase_order_detail_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity_rec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.purchase_order_line_status_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabInfo = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ExtendedCostTaxIncTXT = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CompanyIdCB = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SupplierIdCB = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusNameTXT = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CommentsTXT = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ReferenceTXT = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DateCreatedTXT = New System.Windows.Forms.TextBox()
        Me.PurchaseOrderIdTXT = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PurchaseOrderTypeCB = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PurchaseOrderHeaderStatusIdLbl = New System.Windows.Forms.Label()
        Me.SourceLBL = New System.Windows.Forms.Label()
        Me.TotalCostTaxIncLBL = New System.Windows.Forms.Label()
        Me.LoadCompleteLBL = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInfo.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 154)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Size = New System.Drawing.Size(977, 296)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "0 Items"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.product_id, Me.seller_sku, Me.product_name, Me.combination, Me.quantity, Me.unit_cost_tax_exc, Me.unit_cost_tax_inc, Me.discount, Me.total_cost_tax_inc, Me.order_reference, Me.purchase_type, Me.purchase_order_detail_id, Me.quantity_rec, Me.purchase_order_line_status_id})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(1, 14)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(975, 281)
        Me.DataGridView1.TabIndex = 0
        '
        'product_id
        '
        Me.product_id.HeaderText = "SKU"
        Me.product_id.Name = "product_id"
        Me.product_id.ReadOnly = True
        '
        'seller_sku
        '
        Me.seller_sku.HeaderText = "SellerSku"
        Me.seller_sku.Name = "seller_sku"
        Me.seller_sku.ReadOnly = True
        '
        'product_name
        '
        Me.product_name.HeaderText = "Item"
        Me.product_name.Name = "product_name"
        Me.product_name.ReadOnly = True
        '
        'combination
        '
        Me.combination.HeaderText = "Combinacion"
        Me.combination.Name = "combination"
        '
        'quantity
        '
        Me.quantity.HeaderText = "Cant"
        Me.quantity.Name = "quantity"
        '
        'unit_cost_tax_exc
        '
        Me.unit_cost_tax_exc.HeaderText = "CostoU.(s/IVA)"
        Me.unit_cost_tax_exc.Name = "unit_cost_tax_exc"
        '
        'unit_cost_tax_inc
        '
        Me.unit_cost_tax_inc.HeaderText = "CostoU.(c/IVA)"
        Me.unit_cost_tax_inc.Name = "unit_cost_tax_inc"
        '
        'discount
        '
        Me.discount.HeaderText = "Descuento"
        Me.discount.Name = "discount"
        '
        'total_cost_tax_inc
        '
        Me.total_cost_tax_inc.HeaderText = "Total(c/IVA)"
        Me.total_cost_tax_inc.Name = "total_cost_tax_inc"
        Me.total_cost_tax_inc.ReadOnly = True
        '
        'order_reference
        '
        Me.order_reference.HeaderText = "Referencia"
        Me.order_reference.Name = "order_reference"
        '
        'purchase_type
        '
        Me.purchase_type.HeaderText = "Estatus"
        Me.purchase_type.Name = "purchase_type"
        Me.purchase_type.ReadOnly = True
        '
        'purchase_order_detail_id
        '
        Me.purchase_order_detail_id.HeaderText = "LineaID"
        Me.purchase_order_detail_id.Name = "purchase_order_detail_id"
        Me.purchase_order_detail_id.ReadOnly = True
        Me.purchase_order_detail_id.Visible = False
        '
        'quantity_rec
        '
        Me.quantity_rec.HeaderText = "CantRec"
        Me.quantity_rec.Name = "quantity_rec"
        Me.quantity_rec.ReadOnly = True
        '
        'purchase_order_line_status_id
        '
        Me.purchase_order_line_status_id.HeaderText = "purchase_order_line_status_id"
        Me.purchase_order_line_status_id.Name = "purchase_order_line_status_id"
        Me.purchase_order_line_status_id.ReadOnly = True
        Me.purchase_order_line_status_id.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(977, 154)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(1, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(975, 139)
        Me.TabControl1.TabIndex = 0
        '
        'TabInfo
        '
        Me.TabInfo.Controls.Add(Me.Button4)
        Me.TabInfo.Controls.Add(Me.ExtendedCostTaxIncTXT)
        Me.TabInfo.Controls.Add(Me.Label14)
        Me.TabInfo.Controls.Add(Me.CompanyIdCB)
        Me.TabInfo.Controls.Add(Me.Label10)
        Me.TabInfo.Controls.Add(Me.SupplierIdCB)
        Me.TabInfo.Controls.Add(Me.Label12)
        Me.TabInfo.Controls.Add(Me.StatusNameTXT)
        Me.TabInfo.Controls.Add(Me.Label20)
        Me.TabInfo.Controls.Add(Me.CommentsTXT)
        Me.TabInfo.Controls.Add(Me.Label21)
        Me.TabInfo.Controls.Add(Me.Label19)
        Me.TabInfo.Controls.Add(Me.ReferenceTXT)
        Me.TabInfo.Controls.Add(Me.Label18)
        Me.TabInfo.Controls.Add(Me.DateCreatedTXT)
        Me.TabInfo.Controls.Add(Me.PurchaseOrderIdTXT)
        Me.TabInfo.Controls.Add(Me.Label15)
        Me.TabInfo.Controls.Add(Me.PurchaseOrderTypeCB)
        Me.TabInfo.Controls.Add(Me.Label11)
        Me.TabInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabInfo.Margin = New System.Windows.Forms.Padding(1)
        Me.TabInfo.Name = "TabInfo"
        Me.TabInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInfo.Size = New System.Drawing.Size(967, 113)
        Me.TabInfo.TabIndex = 0
        Me.TabInfo.Text = "Info PO"
        Me.TabInfo.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(743, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(29, 29)
        Me.Button4.TabIndex = 27
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ExtendedCostTaxIncTXT
        '
        Me.ExtendedCostTaxIncTXT.Location = New System.Drawing.Point(583, 62)
        Me.ExtendedCostTaxIncTXT.Name = "ExtendedCostTaxIncTXT"
        Me.ExtendedCostTaxIncTXT.ReadOnly = True
        Me.ExtendedCostTaxIncTXT.Size = New System.Drawing.Size(121, 20)
        Me.ExtendedCostTaxIncTXT.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(543, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Total:"
        '
        'CompanyIdCB
        '
        Me.CompanyIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CompanyIdCB.FormattingEnabled = True
        Me.CompanyIdCB.Location = New System.Drawing.Point(72, 41)
        Me.CompanyIdCB.Name = "CompanyIdCB"
        Me.CompanyIdCB.Size = New System.Drawing.Size(121, 21)
        Me.CompanyIdCB.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Compañia:"
        '
        'SupplierIdCB
        '
        Me.SupplierIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SupplierIdCB.FormattingEnabled = True
        Me.SupplierIdCB.Location = New System.Drawing.Point(72, 68)
        Me.SupplierIdCB.Name = "SupplierIdCB"
        Me.SupplierIdCB.Size = New System.Drawing.Size(121, 21)
        Me.SupplierIdCB.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Proveedor:"
        '
        'StatusNameTXT
        '
        Me.StatusNameTXT.Location = New System.Drawing.Point(314, 84)
        Me.StatusNameTXT.Name = "StatusNameTXT"
        Me.StatusNameTXT.ReadOnly = True
        Me.StatusNameTXT.Size = New System.Drawing.Size(121, 20)
        Me.StatusNameTXT.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(263, 87)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Estatus:"
        '
        'CommentsTXT
        '
        Me.CommentsTXT.Location = New System.Drawing.Point(314, 13)
        Me.CommentsTXT.Multiline = True
        Me.CommentsTXT.Name = "CommentsTXT"
        Me.CommentsTXT.Size = New System.Drawing.Size(121, 39)
        Me.CommentsTXT.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(240, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Comentarios:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(545, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "PO#:"
        '
        'ReferenceTXT
        '
        Me.ReferenceTXT.Location = New System.Drawing.Point(314, 58)
        Me.ReferenceTXT.Name = "ReferenceTXT"
        Me.ReferenceTXT.Size = New System.Drawing.Size(121, 20)
        Me.ReferenceTXT.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(246, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Referencia:"
        '
        'DateCreatedTXT
        '
        Me.DateCreatedTXT.Location = New System.Drawing.Point(583, 36)
        Me.DateCreatedTXT.Name = "DateCreatedTXT"
        Me.DateCreatedTXT.ReadOnly = True
        Me.DateCreatedTXT.Size = New System.Drawing.Size(121, 20)
        Me.DateCreatedTXT.TabIndex = 10
        '
        'PurchaseOrderIdTXT
        '
        Me.PurchaseOrderIdTXT.Location = New System.Drawing.Point(583, 10)
        Me.PurchaseOrderIdTXT.Name = "PurchaseOrderIdTXT"
        Me.PurchaseOrderIdTXT.ReadOnly = True
        Me.PurchaseOrderIdTXT.Size = New System.Drawing.Size(121, 20)
        Me.PurchaseOrderIdTXT.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(492, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Fecha Creación:"
        '
        'PurchaseOrderTypeCB
        '
        Me.PurchaseOrderTypeCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PurchaseOrderTypeCB.FormattingEnabled = True
        Me.PurchaseOrderTypeCB.Location = New System.Drawing.Point(72, 13)
        Me.PurchaseOrderTypeCB.Name = "PurchaseOrderTypeCB"
        Me.PurchaseOrderTypeCB.Size = New System.Drawing.Size(121, 21)
        Me.PurchaseOrderTypeCB.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Tipo:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PurchaseOrderHeaderStatusIdLbl)
        Me.GroupBox4.Controls.Add(Me.SourceLBL)
        Me.GroupBox4.Controls.Add(Me.TotalCostTaxIncLBL)
        Me.GroupBox4.Controls.Add(Me.LoadCompleteLBL)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 450)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Size = New System.Drawing.Size(977, 38)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        '
        'PurchaseOrderHeaderStatusIdLbl
        '
        Me.PurchaseOrderHeaderStatusIdLbl.AutoSize = True
        Me.PurchaseOrderHeaderStatusIdLbl.Location = New System.Drawing.Point(234, 14)
        Me.PurchaseOrderHeaderStatusIdLbl.Name = "PurchaseOrderHeaderStatusIdLbl"
        Me.PurchaseOrderHeaderStatusIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.PurchaseOrderHeaderStatusIdLbl.TabIndex = 27
        Me.PurchaseOrderHeaderStatusIdLbl.Text = "0"
        Me.PurchaseOrderHeaderStatusIdLbl.Visible = False
        '
        'SourceLBL
        '
        Me.SourceLBL.AutoSize = True
        Me.SourceLBL.Location = New System.Drawing.Point(168, 14)
        Me.SourceLBL.Name = "SourceLBL"
        Me.SourceLBL.Size = New System.Drawing.Size(13, 13)
        Me.SourceLBL.TabIndex = 26
        Me.SourceLBL.Text = "1"
        Me.SourceLBL.Visible = False
        '
        'TotalCostTaxIncLBL
        '
        Me.TotalCostTaxIncLBL.AutoSize = True
        Me.TotalCostTaxIncLBL.Location = New System.Drawing.Point(149, 14)
        Me.TotalCostTaxIncLBL.Name = "TotalCostTaxIncLBL"
        Me.TotalCostTaxIncLBL.Size = New System.Drawing.Size(13, 13)
        Me.TotalCostTaxIncLBL.TabIndex = 25
        Me.TotalCostTaxIncLBL.Text = "0"
        Me.TotalCostTaxIncLBL.Visible = False
        '
        'LoadCompleteLBL
        '
        Me.LoadCompleteLBL.AutoSize = True
        Me.LoadCompleteLBL.Location = New System.Drawing.Point(130, 14)
        Me.LoadCompleteLBL.Name = "LoadCompleteLBL"
        Me.LoadCompleteLBL.Size = New System.Drawing.Size(13, 13)
        Me.LoadCompleteLBL.TabIndex = 24
        Me.LoadCompleteLBL.Text = "0"
        Me.LoadCompleteLBL.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(22, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(664, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PurchaseOrderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 488)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "PurchaseOrderForm"
        Me.Text = "Orden de Compra"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInfo.ResumeLayout(False)
        Me.TabInfo.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents product_id As DataGridViewTextBoxColumn
    Friend WithEvents seller_sku As DataGridViewTextBoxColumn
    Friend WithEvents product_name As DataGridViewTextBoxColumn
    Friend WithEvents combination As DataGridViewTextBoxColumn
    Friend WithEvents quantity As DataGridViewTextBoxColumn
    Friend WithEvents unit_cost_tax_exc As DataGridViewTextBoxColumn
    Friend WithEvents unit_cost_tax_inc As DataGridViewTextBoxColumn
    Friend WithEvents discount As DataGridViewTextBoxColumn
    Friend WithEvents total_cost_tax_inc As DataGridViewTextBoxColumn
    Friend WithEvents order_reference As DataGridViewTextBoxColumn
    Friend WithEvents purchase_type As DataGridViewTextBoxColumn
    Friend WithEvents purchase_order_detail_id As DataGridViewTextBoxColumn
    Friend WithEvents quantity_rec As DataGridViewTextBoxColumn
    Friend WithEvents purchase_order_line_status_id As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabInfo As TabPage
    Friend WithEvents Button4 As Button
    Friend WithEvents ExtendedCostTaxIncTXT As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents CompanyIdCB As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents SupplierIdCB As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents StatusNameTXT As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents CommentsTXT As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents ReferenceTXT As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents DateCreatedTXT As TextBox
    Friend WithEvents PurchaseOrderIdTXT As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents PurchaseOrderTypeCB As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents PurchaseOrderHeaderStatusIdLbl As Label
    Friend WithEvents SourceLBL As Label
    Friend WithEvents TotalCostTaxIncLBL As Label
    Friend WithEvents LoadCompleteLBL As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
End Class
