<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WarehouseEmpaque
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WarehouseEmpaque))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sale_order_detail_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TotalEstafetaTxt = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.sale_order_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tracking_number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recipient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TotalOtroTxt = New System.Windows.Forms.TextBox()
        Me.TotalDHLTxt = New System.Windows.Forms.TextBox()
        Me.TotalFedexTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ErrorLbl = New System.Windows.Forms.Label()
        Me.ContadorLbl = New System.Windows.Forms.Label()
        Me.TotalCountTXT = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TrackingNumberLBL = New System.Windows.Forms.Label()
        Me.ReferenceOrderNumberLBL = New System.Windows.Forms.Label()
        Me.CustomerIDLBL = New System.Windows.Forms.Label()
        Me.CustomerNameLBL = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackingNumberTXT = New System.Windows.Forms.TextBox()
        Me.txtbox_sale_order_1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 292)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(960, 179)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Productos"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 45
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.product_id, Me.seller_sku, Me.product_name, Me.quantity, Me.sale_order_detail_id, Me.cost})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 40
        Me.DataGridView1.Size = New System.Drawing.Size(954, 160)
        Me.DataGridView1.TabIndex = 0
        '
        'product_id
        '
        Me.product_id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.product_id.DefaultCellStyle = DataGridViewCellStyle4
        Me.product_id.HeaderText = "ProductID"
        Me.product_id.Name = "product_id"
        Me.product_id.ReadOnly = True
        Me.product_id.Width = 161
        '
        'seller_sku
        '
        Me.seller_sku.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.seller_sku.HeaderText = "SellerSku"
        Me.seller_sku.Name = "seller_sku"
        Me.seller_sku.ReadOnly = True
        Me.seller_sku.Width = 155
        '
        'product_name
        '
        Me.product_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.product_name.HeaderText = "Item"
        Me.product_name.Name = "product_name"
        Me.product_name.ReadOnly = True
        Me.product_name.Width = 92
        '
        'quantity
        '
        Me.quantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.quantity.HeaderText = "Cantidad"
        Me.quantity.Name = "quantity"
        Me.quantity.ReadOnly = True
        Me.quantity.Width = 148
        '
        'sale_order_detail_id
        '
        Me.sale_order_detail_id.HeaderText = "sale_order_detail_id"
        Me.sale_order_detail_id.Name = "sale_order_detail_id"
        Me.sale_order_detail_id.ReadOnly = True
        Me.sale_order_detail_id.Visible = False
        '
        'cost
        '
        Me.cost.HeaderText = "Costo"
        Me.cost.Name = "cost"
        Me.cost.ReadOnly = True
        Me.cost.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.TotalEstafetaTxt)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TotalOtroTxt)
        Me.GroupBox1.Controls.Add(Me.TotalDHLTxt)
        Me.GroupBox1.Controls.Add(Me.TotalFedexTxt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ErrorLbl)
        Me.GroupBox1.Controls.Add(Me.ContadorLbl)
        Me.GroupBox1.Controls.Add(Me.TotalCountTXT)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TrackingNumberLBL)
        Me.GroupBox1.Controls.Add(Me.ReferenceOrderNumberLBL)
        Me.GroupBox1.Controls.Add(Me.CustomerIDLBL)
        Me.GroupBox1.Controls.Add(Me.CustomerNameLBL)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TrackingNumberTXT)
        Me.GroupBox1.Controls.Add(Me.txtbox_sale_order_1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 292)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(765, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Estafeta"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(738, 101)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Corte Estafeta"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TotalEstafetaTxt
        '
        Me.TotalEstafetaTxt.BackColor = System.Drawing.Color.DarkGray
        Me.TotalEstafetaTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalEstafetaTxt.Location = New System.Drawing.Point(738, 35)
        Me.TotalEstafetaTxt.Name = "TotalEstafetaTxt"
        Me.TotalEstafetaTxt.Size = New System.Drawing.Size(100, 60)
        Me.TotalEstafetaTxt.TabIndex = 23
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(844, 101)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Corte Otros"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView2)
        Me.GroupBox3.Location = New System.Drawing.Point(536, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 162)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ultimos 5 pedidos escaneados"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sale_order_id, Me.tracking_number, Me.recipient})
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.Size = New System.Drawing.Size(405, 143)
        Me.DataGridView2.TabIndex = 0
        '
        'sale_order_id
        '
        Me.sale_order_id.HeaderText = "#SO_iD"
        Me.sale_order_id.Name = "sale_order_id"
        Me.sale_order_id.ReadOnly = True
        '
        'tracking_number
        '
        Me.tracking_number.HeaderText = "#Guia"
        Me.tracking_number.Name = "tracking_number"
        Me.tracking_number.ReadOnly = True
        '
        'recipient
        '
        Me.recipient.HeaderText = "Paqueteria"
        Me.recipient.Name = "recipient"
        Me.recipient.ReadOnly = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(632, 101)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 23)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "Corte DHL"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(533, 101)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 23)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Corte Fedex"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(877, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Otros"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(672, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "DHL"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(563, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "FedEx"
        '
        'TotalOtroTxt
        '
        Me.TotalOtroTxt.BackColor = System.Drawing.Color.DarkGray
        Me.TotalOtroTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalOtroTxt.Location = New System.Drawing.Point(844, 35)
        Me.TotalOtroTxt.Name = "TotalOtroTxt"
        Me.TotalOtroTxt.Size = New System.Drawing.Size(100, 60)
        Me.TotalOtroTxt.TabIndex = 15
        '
        'TotalDHLTxt
        '
        Me.TotalDHLTxt.BackColor = System.Drawing.Color.DarkGray
        Me.TotalDHLTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalDHLTxt.Location = New System.Drawing.Point(632, 35)
        Me.TotalDHLTxt.Name = "TotalDHLTxt"
        Me.TotalDHLTxt.Size = New System.Drawing.Size(100, 60)
        Me.TotalDHLTxt.TabIndex = 14
        '
        'TotalFedexTxt
        '
        Me.TotalFedexTxt.BackColor = System.Drawing.Color.DarkGray
        Me.TotalFedexTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalFedexTxt.Location = New System.Drawing.Point(533, 35)
        Me.TotalFedexTxt.Name = "TotalFedexTxt"
        Me.TotalFedexTxt.Size = New System.Drawing.Size(93, 60)
        Me.TotalFedexTxt.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(439, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Total"
        '
        'ErrorLbl
        '
        Me.ErrorLbl.AutoSize = True
        Me.ErrorLbl.BackColor = System.Drawing.Color.Red
        Me.ErrorLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLbl.ForeColor = System.Drawing.Color.White
        Me.ErrorLbl.Location = New System.Drawing.Point(12, 98)
        Me.ErrorLbl.Name = "ErrorLbl"
        Me.ErrorLbl.Size = New System.Drawing.Size(0, 46)
        Me.ErrorLbl.TabIndex = 11
        '
        'ContadorLbl
        '
        Me.ContadorLbl.AutoSize = True
        Me.ContadorLbl.Location = New System.Drawing.Point(439, 98)
        Me.ContadorLbl.Name = "ContadorLbl"
        Me.ContadorLbl.Size = New System.Drawing.Size(13, 13)
        Me.ContadorLbl.TabIndex = 10
        Me.ContadorLbl.Text = "0"
        '
        'TotalCountTXT
        '
        Me.TotalCountTXT.BackColor = System.Drawing.Color.Black
        Me.TotalCountTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalCountTXT.ForeColor = System.Drawing.Color.White
        Me.TotalCountTXT.Location = New System.Drawing.Point(406, 35)
        Me.TotalCountTXT.Name = "TotalCountTXT"
        Me.TotalCountTXT.Size = New System.Drawing.Size(100, 60)
        Me.TotalCountTXT.TabIndex = 9
        Me.TotalCountTXT.Text = "0"
        Me.TotalCountTXT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(431, 236)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Limpiar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TrackingNumberLBL
        '
        Me.TrackingNumberLBL.AutoSize = True
        Me.TrackingNumberLBL.Location = New System.Drawing.Point(50, 156)
        Me.TrackingNumberLBL.Name = "TrackingNumberLBL"
        Me.TrackingNumberLBL.Size = New System.Drawing.Size(13, 13)
        Me.TrackingNumberLBL.TabIndex = 7
        Me.TrackingNumberLBL.Text = "0"
        '
        'ReferenceOrderNumberLBL
        '
        Me.ReferenceOrderNumberLBL.AutoSize = True
        Me.ReferenceOrderNumberLBL.Location = New System.Drawing.Point(337, 111)
        Me.ReferenceOrderNumberLBL.Name = "ReferenceOrderNumberLBL"
        Me.ReferenceOrderNumberLBL.Size = New System.Drawing.Size(13, 13)
        Me.ReferenceOrderNumberLBL.TabIndex = 6
        Me.ReferenceOrderNumberLBL.Text = "0"
        Me.ReferenceOrderNumberLBL.Visible = False
        '
        'CustomerIDLBL
        '
        Me.CustomerIDLBL.AutoSize = True
        Me.CustomerIDLBL.Location = New System.Drawing.Point(373, 111)
        Me.CustomerIDLBL.Name = "CustomerIDLBL"
        Me.CustomerIDLBL.Size = New System.Drawing.Size(13, 13)
        Me.CustomerIDLBL.TabIndex = 5
        Me.CustomerIDLBL.Text = "0"
        Me.CustomerIDLBL.Visible = False
        '
        'CustomerNameLBL
        '
        Me.CustomerNameLBL.AutoSize = True
        Me.CustomerNameLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerNameLBL.Location = New System.Drawing.Point(349, 138)
        Me.CustomerNameLBL.Name = "CustomerNameLBL"
        Me.CustomerNameLBL.Size = New System.Drawing.Size(38, 31)
        Me.CustomerNameLBL.TabIndex = 4
        Me.CustomerNameLBL.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Guia:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Pedido Merchant:"
        '
        'TrackingNumberTXT
        '
        Me.TrackingNumberTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackingNumberTXT.Location = New System.Drawing.Point(12, 172)
        Me.TrackingNumberTXT.Name = "TrackingNumberTXT"
        Me.TrackingNumberTXT.Size = New System.Drawing.Size(494, 46)
        Me.TrackingNumberTXT.TabIndex = 1
        '
        'txtbox_sale_order_1
        '
        Me.txtbox_sale_order_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbox_sale_order_1.Location = New System.Drawing.Point(12, 35)
        Me.txtbox_sale_order_1.Name = "txtbox_sale_order_1"
        Me.txtbox_sale_order_1.Size = New System.Drawing.Size(375, 60)
        Me.txtbox_sale_order_1.TabIndex = 0
        '
        'WarehouseEmpaque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 471)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WarehouseEmpaque"
        Me.Text = "Empaque"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As Windows.Forms.DataGridView
    Friend WithEvents product_id As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seller_sku As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents product_name As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents quantity As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sale_order_detail_id As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cost As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents TotalOtroTxt As Windows.Forms.TextBox
    Friend WithEvents TotalDHLTxt As Windows.Forms.TextBox
    Friend WithEvents TotalFedexTxt As Windows.Forms.TextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents ErrorLbl As Windows.Forms.Label
    Friend WithEvents ContadorLbl As Windows.Forms.Label
    Friend WithEvents TotalCountTXT As Windows.Forms.TextBox
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents TrackingNumberLBL As Windows.Forms.Label
    Friend WithEvents ReferenceOrderNumberLBL As Windows.Forms.Label
    Friend WithEvents CustomerIDLBL As Windows.Forms.Label
    Friend WithEvents CustomerNameLBL As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents TrackingNumberTXT As Windows.Forms.TextBox
    Friend WithEvents txtbox_sale_order_1 As Windows.Forms.TextBox
    Friend WithEvents Button3 As Windows.Forms.Button
    Friend WithEvents Button2 As Windows.Forms.Button
    Friend WithEvents GroupBox3 As Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As Windows.Forms.DataGridView
    Friend WithEvents sale_order_id As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tracking_number As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents recipient As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button4 As Windows.Forms.Button
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Button5 As Windows.Forms.Button
    Friend WithEvents TotalEstafetaTxt As Windows.Forms.TextBox
End Class
