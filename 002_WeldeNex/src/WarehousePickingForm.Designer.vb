<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WarehousePickingForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WarehousePickingForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProductIdLbl = New System.Windows.Forms.Label()
        Me.ErrorLbl = New System.Windows.Forms.Label()
        Me.LblLoadComplete = New System.Windows.Forms.Label()
        Me.LocationIdLbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaleOrderIdTxt = New System.Windows.Forms.TextBox()
        Me.ScannedProductIdLbl = New System.Windows.Forms.Label()
        Me.ScannedLocationIdLbl = New System.Windows.Forms.Label()
        Me.DestinationLocationNameTxt = New System.Windows.Forms.Label()
        Me.ProductNameTxt = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SourceLocationNameTxt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProductCodeBarTxt = New System.Windows.Forms.TextBox()
        Me.SourceLocationBarCodeTxt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.is_kitLbl = New System.Windows.Forms.Label()
        Me.QuantityLeftTxt = New System.Windows.Forms.TextBox()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.supplier_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.location_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.location_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.QuantityLeftTxt)
        Me.GroupBox1.Controls.Add(Me.is_kitLbl)
        Me.GroupBox1.Controls.Add(Me.ProductIdLbl)
        Me.GroupBox1.Controls.Add(Me.ErrorLbl)
        Me.GroupBox1.Controls.Add(Me.LblLoadComplete)
        Me.GroupBox1.Controls.Add(Me.LocationIdLbl)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.SaleOrderIdTxt)
        Me.GroupBox1.Controls.Add(Me.ScannedProductIdLbl)
        Me.GroupBox1.Controls.Add(Me.ScannedLocationIdLbl)
        Me.GroupBox1.Controls.Add(Me.DestinationLocationNameTxt)
        Me.GroupBox1.Controls.Add(Me.ProductNameTxt)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.SourceLocationNameTxt)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ProductCodeBarTxt)
        Me.GroupBox1.Controls.Add(Me.SourceLocationBarCodeTxt)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(698, 195)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'ProductIdLbl
        '
        Me.ProductIdLbl.AutoSize = True
        Me.ProductIdLbl.Location = New System.Drawing.Point(37, 112)
        Me.ProductIdLbl.Name = "ProductIdLbl"
        Me.ProductIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.ProductIdLbl.TabIndex = 32
        Me.ProductIdLbl.Text = "0"
        '
        'ErrorLbl
        '
        Me.ErrorLbl.AutoSize = True
        Me.ErrorLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLbl.ForeColor = System.Drawing.Color.Red
        Me.ErrorLbl.Location = New System.Drawing.Point(294, 35)
        Me.ErrorLbl.Name = "ErrorLbl"
        Me.ErrorLbl.Size = New System.Drawing.Size(28, 22)
        Me.ErrorLbl.TabIndex = 2
        Me.ErrorLbl.Text = "..."
        '
        'LblLoadComplete
        '
        Me.LblLoadComplete.AutoSize = True
        Me.LblLoadComplete.Location = New System.Drawing.Point(6, 9)
        Me.LblLoadComplete.Name = "LblLoadComplete"
        Me.LblLoadComplete.Size = New System.Drawing.Size(13, 13)
        Me.LblLoadComplete.TabIndex = 1
        Me.LblLoadComplete.Text = "0"
        Me.LblLoadComplete.Visible = False
        '
        'LocationIdLbl
        '
        Me.LocationIdLbl.AutoSize = True
        Me.LocationIdLbl.Location = New System.Drawing.Point(49, 68)
        Me.LocationIdLbl.Name = "LocationIdLbl"
        Me.LocationIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.LocationIdLbl.TabIndex = 31
        Me.LocationIdLbl.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Pedido:"
        '
        'SaleOrderIdTxt
        '
        Me.SaleOrderIdTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaleOrderIdTxt.Location = New System.Drawing.Point(82, 19)
        Me.SaleOrderIdTxt.Name = "SaleOrderIdTxt"
        Me.SaleOrderIdTxt.ReadOnly = True
        Me.SaleOrderIdTxt.Size = New System.Drawing.Size(206, 38)
        Me.SaleOrderIdTxt.TabIndex = 29
        '
        'ScannedProductIdLbl
        '
        Me.ScannedProductIdLbl.AutoSize = True
        Me.ScannedProductIdLbl.Location = New System.Drawing.Point(18, 112)
        Me.ScannedProductIdLbl.Name = "ScannedProductIdLbl"
        Me.ScannedProductIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.ScannedProductIdLbl.TabIndex = 28
        Me.ScannedProductIdLbl.Text = "0"
        '
        'ScannedLocationIdLbl
        '
        Me.ScannedLocationIdLbl.AutoSize = True
        Me.ScannedLocationIdLbl.Location = New System.Drawing.Point(18, 68)
        Me.ScannedLocationIdLbl.Name = "ScannedLocationIdLbl"
        Me.ScannedLocationIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.ScannedLocationIdLbl.TabIndex = 2
        Me.ScannedLocationIdLbl.Text = "0"
        '
        'DestinationLocationNameTxt
        '
        Me.DestinationLocationNameTxt.AutoSize = True
        Me.DestinationLocationNameTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DestinationLocationNameTxt.Location = New System.Drawing.Point(62, 254)
        Me.DestinationLocationNameTxt.Name = "DestinationLocationNameTxt"
        Me.DestinationLocationNameTxt.Size = New System.Drawing.Size(0, 25)
        Me.DestinationLocationNameTxt.TabIndex = 27
        '
        'ProductNameTxt
        '
        Me.ProductNameTxt.AutoSize = True
        Me.ProductNameTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameTxt.Location = New System.Drawing.Point(344, 121)
        Me.ProductNameTxt.Name = "ProductNameTxt"
        Me.ProductNameTxt.Size = New System.Drawing.Size(20, 17)
        Me.ProductNameTxt.TabIndex = 26
        Me.ProductNameTxt.Text = "..."
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.if_Find_132785
        Me.Button3.Location = New System.Drawing.Point(294, 107)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 38)
        Me.Button3.TabIndex = 25
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SourceLocationNameTxt
        '
        Me.SourceLocationNameTxt.AutoSize = True
        Me.SourceLocationNameTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLocationNameTxt.Location = New System.Drawing.Point(341, 69)
        Me.SourceLocationNameTxt.Name = "SourceLocationNameTxt"
        Me.SourceLocationNameTxt.Size = New System.Drawing.Size(30, 25)
        Me.SourceLocationNameTxt.TabIndex = 22
        Me.SourceLocationNameTxt.Text = "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Articulo:"
        '
        'ProductCodeBarTxt
        '
        Me.ProductCodeBarTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductCodeBarTxt.Location = New System.Drawing.Point(82, 107)
        Me.ProductCodeBarTxt.Name = "ProductCodeBarTxt"
        Me.ProductCodeBarTxt.ReadOnly = True
        Me.ProductCodeBarTxt.Size = New System.Drawing.Size(206, 38)
        Me.ProductCodeBarTxt.TabIndex = 19
        '
        'SourceLocationBarCodeTxt
        '
        Me.SourceLocationBarCodeTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLocationBarCodeTxt.Location = New System.Drawing.Point(82, 63)
        Me.SourceLocationBarCodeTxt.Name = "SourceLocationBarCodeTxt"
        Me.SourceLocationBarCodeTxt.Size = New System.Drawing.Size(256, 38)
        Me.SourceLocationBarCodeTxt.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Ubicación:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 195)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(698, 184)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chk, Me.product_id, Me.seller_sku, Me.product_name, Me.supplier_name, Me.quantity, Me.location_name, Me.location_id})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(692, 165)
        Me.DataGridView1.TabIndex = 3
        '
        'is_kitLbl
        '
        Me.is_kitLbl.AutoSize = True
        Me.is_kitLbl.Location = New System.Drawing.Point(26, 9)
        Me.is_kitLbl.Name = "is_kitLbl"
        Me.is_kitLbl.Size = New System.Drawing.Size(13, 13)
        Me.is_kitLbl.TabIndex = 33
        Me.is_kitLbl.Text = "0"
        '
        'QuantityLeftTxt
        '
        Me.QuantityLeftTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLeftTxt.Location = New System.Drawing.Point(82, 151)
        Me.QuantityLeftTxt.Name = "QuantityLeftTxt"
        Me.QuantityLeftTxt.ReadOnly = True
        Me.QuantityLeftTxt.Size = New System.Drawing.Size(100, 38)
        Me.QuantityLeftTxt.TabIndex = 34
        '
        'chk
        '
        Me.chk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.chk.HeaderText = "chk"
        Me.chk.Name = "chk"
        Me.chk.ReadOnly = True
        Me.chk.Width = 26
        '
        'product_id
        '
        Me.product_id.HeaderText = "Sku"
        Me.product_id.Name = "product_id"
        Me.product_id.ReadOnly = True
        Me.product_id.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.product_id.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'supplier_name
        '
        Me.supplier_name.HeaderText = "Proveedor"
        Me.supplier_name.Name = "supplier_name"
        Me.supplier_name.ReadOnly = True
        '
        'quantity
        '
        Me.quantity.HeaderText = "Cant"
        Me.quantity.Name = "quantity"
        Me.quantity.ReadOnly = True
        '
        'location_name
        '
        Me.location_name.HeaderText = "Ubicacion"
        Me.location_name.Name = "location_name"
        Me.location_name.ReadOnly = True
        '
        'location_id
        '
        Me.location_id.HeaderText = "location_id"
        Me.location_id.Name = "location_id"
        Me.location_id.ReadOnly = True
        '
        'WarehousePickingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 379)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WarehousePickingForm"
        Me.Text = "Surtido"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ScannedProductIdLbl As Label
    Friend WithEvents ScannedLocationIdLbl As Label
    Friend WithEvents DestinationLocationNameTxt As Label
    Friend WithEvents ProductNameTxt As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents SourceLocationNameTxt As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ProductCodeBarTxt As TextBox
    Friend WithEvents SourceLocationBarCodeTxt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ErrorLbl As Label
    Friend WithEvents LblLoadComplete As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents SaleOrderIdTxt As TextBox
    Friend WithEvents LocationIdLbl As Label
    Friend WithEvents ProductIdLbl As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents is_kitLbl As Label
    Friend WithEvents QuantityLeftTxt As TextBox
    Friend WithEvents chk As DataGridViewCheckBoxColumn
    Friend WithEvents product_id As DataGridViewTextBoxColumn
    Friend WithEvents seller_sku As DataGridViewTextBoxColumn
    Friend WithEvents product_name As DataGridViewTextBoxColumn
    Friend WithEvents supplier_name As DataGridViewTextBoxColumn
    Friend WithEvents quantity As DataGridViewTextBoxColumn
    Friend WithEvents location_name As DataGridViewTextBoxColumn
    Friend WithEvents location_id As DataGridViewTextBoxColumn
End Class
