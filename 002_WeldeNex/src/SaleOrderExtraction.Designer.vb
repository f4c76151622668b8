<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SaleOrderExtraction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleOrderExtraction))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TasaInterCoTXT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NoContenedorSearchTxt = New System.Windows.Forms.TextBox()
        Me.CustomerWarehouseIDCB = New System.Windows.Forms.ComboBox()
        Me.CustomerWarehouseLabel = New System.Windows.Forms.Label()
        Me.SaleOrderTypeIDCB = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CustomerIDCB = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NoContenedorTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NoRALVENORTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PedimentoOrigenTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSearchSellerSku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSearchSKU = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LoadFlagLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity_in_stock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity_requested = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.no_contenedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pedimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.no_ralvenor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zoho_quote_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zoho_product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TasaInterCoTXT)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.NoContenedorSearchTxt)
        Me.GroupBox1.Controls.Add(Me.CustomerWarehouseIDCB)
        Me.GroupBox1.Controls.Add(Me.CustomerWarehouseLabel)
        Me.GroupBox1.Controls.Add(Me.SaleOrderTypeIDCB)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CustomerIDCB)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NoContenedorTxt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NoRALVENORTxt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PedimentoOrigenTxt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtSearchSellerSku)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.TxtSearchSKU)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.LoadFlagLbl)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1099, 125)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TasaInterCoTXT
        '
        Me.TasaInterCoTXT.Location = New System.Drawing.Point(898, 21)
        Me.TasaInterCoTXT.Name = "TasaInterCoTXT"
        Me.TasaInterCoTXT.ReadOnly = True
        Me.TasaInterCoTXT.Size = New System.Drawing.Size(100, 20)
        Me.TasaInterCoTXT.TabIndex = 61
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(840, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "InterCo%:"
        '
        'NoContenedorSearchTxt
        '
        Me.NoContenedorSearchTxt.Location = New System.Drawing.Point(101, 21)
        Me.NoContenedorSearchTxt.Name = "NoContenedorSearchTxt"
        Me.NoContenedorSearchTxt.Size = New System.Drawing.Size(120, 20)
        Me.NoContenedorSearchTxt.TabIndex = 0
        '
        'CustomerWarehouseIDCB
        '
        Me.CustomerWarehouseIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CustomerWarehouseIDCB.FormattingEnabled = True
        Me.CustomerWarehouseIDCB.Location = New System.Drawing.Point(698, 72)
        Me.CustomerWarehouseIDCB.Name = "CustomerWarehouseIDCB"
        Me.CustomerWarehouseIDCB.Size = New System.Drawing.Size(136, 21)
        Me.CustomerWarehouseIDCB.TabIndex = 5
        Me.CustomerWarehouseIDCB.Visible = False
        '
        'CustomerWarehouseLabel
        '
        Me.CustomerWarehouseLabel.AutoSize = True
        Me.CustomerWarehouseLabel.Location = New System.Drawing.Point(641, 75)
        Me.CustomerWarehouseLabel.Name = "CustomerWarehouseLabel"
        Me.CustomerWarehouseLabel.Size = New System.Drawing.Size(51, 13)
        Me.CustomerWarehouseLabel.TabIndex = 57
        Me.CustomerWarehouseLabel.Text = "Almacen:"
        Me.CustomerWarehouseLabel.Visible = False
        '
        'SaleOrderTypeIDCB
        '
        Me.SaleOrderTypeIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SaleOrderTypeIDCB.Enabled = False
        Me.SaleOrderTypeIDCB.FormattingEnabled = True
        Me.SaleOrderTypeIDCB.Location = New System.Drawing.Point(338, 82)
        Me.SaleOrderTypeIDCB.Name = "SaleOrderTypeIDCB"
        Me.SaleOrderTypeIDCB.Size = New System.Drawing.Size(136, 21)
        Me.SaleOrderTypeIDCB.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(301, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Tipo:"
        '
        'CustomerIDCB
        '
        Me.CustomerIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CustomerIDCB.FormattingEnabled = True
        Me.CustomerIDCB.Location = New System.Drawing.Point(698, 47)
        Me.CustomerIDCB.Name = "CustomerIDCB"
        Me.CustomerIDCB.Size = New System.Drawing.Size(136, 21)
        Me.CustomerIDCB.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(638, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Customer:"
        '
        'NoContenedorTxt
        '
        Me.NoContenedorTxt.Location = New System.Drawing.Point(698, 21)
        Me.NoContenedorTxt.Name = "NoContenedorTxt"
        Me.NoContenedorTxt.ReadOnly = True
        Me.NoContenedorTxt.Size = New System.Drawing.Size(136, 20)
        Me.NoContenedorTxt.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(610, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "No.Contenedor:"
        '
        'NoRALVENORTxt
        '
        Me.NoRALVENORTxt.Location = New System.Drawing.Point(101, 78)
        Me.NoRALVENORTxt.Name = "NoRALVENORTxt"
        Me.NoRALVENORTxt.ReadOnly = True
        Me.NoRALVENORTxt.Size = New System.Drawing.Size(155, 20)
        Me.NoRALVENORTxt.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "No.RALVENOR:"
        '
        'PedimentoOrigenTxt
        '
        Me.PedimentoOrigenTxt.Location = New System.Drawing.Point(101, 52)
        Me.PedimentoOrigenTxt.Name = "PedimentoOrigenTxt"
        Me.PedimentoOrigenTxt.ReadOnly = True
        Me.PedimentoOrigenTxt.Size = New System.Drawing.Size(155, 20)
        Me.PedimentoOrigenTxt.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "PedimentoOrigen:"
        '
        'TxtSearchSellerSku
        '
        Me.TxtSearchSellerSku.Location = New System.Drawing.Point(338, 56)
        Me.TxtSearchSellerSku.Name = "TxtSearchSellerSku"
        Me.TxtSearchSellerSku.Size = New System.Drawing.Size(266, 20)
        Me.TxtSearchSellerSku.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(277, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "SellerSku:"
        '
        'TxtSearchSKU
        '
        Me.TxtSearchSKU.Location = New System.Drawing.Point(338, 24)
        Me.TxtSearchSKU.Name = "TxtSearchSKU"
        Me.TxtSearchSKU.Size = New System.Drawing.Size(266, 20)
        Me.TxtSearchSKU.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(297, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "SKU: "
        '
        'LoadFlagLbl
        '
        Me.LoadFlagLbl.AutoSize = True
        Me.LoadFlagLbl.Location = New System.Drawing.Point(25, 98)
        Me.LoadFlagLbl.Name = "LoadFlagLbl"
        Me.LoadFlagLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadFlagLbl.TabIndex = 34
        Me.LoadFlagLbl.Text = "0"
        Me.LoadFlagLbl.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "No.Contenedor:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1099, 283)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.product_id, Me.seller_sku, Me.product_name, Me.quantity_in_stock, Me.quantity_requested, Me.c4, Me.c1, Me.c2, Me.c3, Me.no_contenedor, Me.pedimento, Me.tc1, Me.no_ralvenor, Me.zoho_quote_id, Me.zoho_product_id})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 72
        Me.DataGridView1.Size = New System.Drawing.Size(1093, 264)
        Me.DataGridView1.TabIndex = 0
        '
        'product_id
        '
        Me.product_id.HeaderText = "Sku"
        Me.product_id.MinimumWidth = 9
        Me.product_id.Name = "product_id"
        Me.product_id.ReadOnly = True
        Me.product_id.Width = 175
        '
        'seller_sku
        '
        Me.seller_sku.HeaderText = "SellerSku"
        Me.seller_sku.MinimumWidth = 9
        Me.seller_sku.Name = "seller_sku"
        Me.seller_sku.ReadOnly = True
        Me.seller_sku.Width = 175
        '
        'product_name
        '
        Me.product_name.HeaderText = "Item"
        Me.product_name.MinimumWidth = 9
        Me.product_name.Name = "product_name"
        Me.product_name.ReadOnly = True
        Me.product_name.Width = 175
        '
        'quantity_in_stock
        '
        Me.quantity_in_stock.HeaderText = "QtyInStock"
        Me.quantity_in_stock.MinimumWidth = 9
        Me.quantity_in_stock.Name = "quantity_in_stock"
        Me.quantity_in_stock.ReadOnly = True
        Me.quantity_in_stock.Width = 175
        '
        'quantity_requested
        '
        Me.quantity_requested.HeaderText = "QtyRequested"
        Me.quantity_requested.MinimumWidth = 9
        Me.quantity_requested.Name = "quantity_requested"
        Me.quantity_requested.Width = 175
        '
        'c4
        '
        Me.c4.HeaderText = "FOB(USD)"
        Me.c4.MinimumWidth = 9
        Me.c4.Name = "c4"
        Me.c4.ReadOnly = True
        Me.c4.Width = 175
        '
        'c1
        '
        Me.c1.HeaderText = "C.Comercial(c/IVA)"
        Me.c1.MinimumWidth = 9
        Me.c1.Name = "c1"
        Me.c1.ReadOnly = True
        Me.c1.Width = 175
        '
        'c2
        '
        Me.c2.HeaderText = "C.Comercial(s/IVA)"
        Me.c2.MinimumWidth = 9
        Me.c2.Name = "c2"
        Me.c2.ReadOnly = True
        Me.c2.Width = 175
        '
        'c3
        '
        Me.c3.HeaderText = "C.Comercial(+Interco)"
        Me.c3.MinimumWidth = 9
        Me.c3.Name = "c3"
        Me.c3.ReadOnly = True
        Me.c3.Width = 175
        '
        'no_contenedor
        '
        Me.no_contenedor.HeaderText = "No.Contenedor"
        Me.no_contenedor.MinimumWidth = 9
        Me.no_contenedor.Name = "no_contenedor"
        Me.no_contenedor.ReadOnly = True
        Me.no_contenedor.Width = 175
        '
        'pedimento
        '
        Me.pedimento.HeaderText = "Pedimento"
        Me.pedimento.MinimumWidth = 9
        Me.pedimento.Name = "pedimento"
        Me.pedimento.ReadOnly = True
        Me.pedimento.Width = 175
        '
        'tc1
        '
        Me.tc1.HeaderText = "TCPedimento"
        Me.tc1.MinimumWidth = 9
        Me.tc1.Name = "tc1"
        Me.tc1.ReadOnly = True
        Me.tc1.Width = 175
        '
        'no_ralvenor
        '
        Me.no_ralvenor.HeaderText = "No.RALVENOR"
        Me.no_ralvenor.MinimumWidth = 9
        Me.no_ralvenor.Name = "no_ralvenor"
        Me.no_ralvenor.ReadOnly = True
        Me.no_ralvenor.Width = 175
        '
        'zoho_quote_id
        '
        Me.zoho_quote_id.HeaderText = "zoho_quote_id"
        Me.zoho_quote_id.MinimumWidth = 9
        Me.zoho_quote_id.Name = "zoho_quote_id"
        Me.zoho_quote_id.ReadOnly = True
        Me.zoho_quote_id.Width = 175
        '
        'zoho_product_id
        '
        Me.zoho_product_id.HeaderText = "zoho_product_id"
        Me.zoho_product_id.MinimumWidth = 9
        Me.zoho_product_id.Name = "zoho_product_id"
        Me.zoho_product_id.ReadOnly = True
        Me.zoho_product_id.Width = 175
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 408)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1099, 53)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(28, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(982, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SaleOrderExtraction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 461)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SaleOrderExtraction"
        Me.Text = "Extraccion"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LoadFlagLbl As Label
    Friend WithEvents TxtSearchSKU As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtSearchSellerSku As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents NoRALVENORTxt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PedimentoOrigenTxt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents NoContenedorTxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CustomerIDCB As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents SaleOrderTypeIDCB As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CustomerWarehouseIDCB As ComboBox
    Friend WithEvents CustomerWarehouseLabel As Label
    Friend WithEvents NoContenedorSearchTxt As TextBox
    Friend WithEvents TasaInterCoTXT As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents product_id As DataGridViewTextBoxColumn
    Friend WithEvents seller_sku As DataGridViewTextBoxColumn
    Friend WithEvents product_name As DataGridViewTextBoxColumn
    Friend WithEvents quantity_in_stock As DataGridViewTextBoxColumn
    Friend WithEvents quantity_requested As DataGridViewTextBoxColumn
    Friend WithEvents c4 As DataGridViewTextBoxColumn
    Friend WithEvents c1 As DataGridViewTextBoxColumn
    Friend WithEvents c2 As DataGridViewTextBoxColumn
    Friend WithEvents c3 As DataGridViewTextBoxColumn
    Friend WithEvents no_contenedor As DataGridViewTextBoxColumn
    Friend WithEvents pedimento As DataGridViewTextBoxColumn
    Friend WithEvents tc1 As DataGridViewTextBoxColumn
    Friend WithEvents no_ralvenor As DataGridViewTextBoxColumn
    Friend WithEvents zoho_quote_id As DataGridViewTextBoxColumn
    Friend WithEvents zoho_product_id As DataGridViewTextBoxColumn
End Class
