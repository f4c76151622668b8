<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ReturnsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReturnsForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ReturnIdTXT = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CommentsTXT = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MerchandiseStateIdCB = New System.Windows.Forms.ComboBox()
        Me.ReasonIdCB = New System.Windows.Forms.ComboBox()
        Me.ReturnStatusIdCB = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TrackingNumberTXT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ReferenceOrderNumberTXT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSearchSellerSku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSearchProductName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CBSupplier_id = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CBCarrier_id = New System.Windows.Forms.ComboBox()
        Me.CBChannel_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateCreatedTXT = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CreatedByTXT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.supplier_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SourceLBL = New System.Windows.Forms.Label()
        Me.LblLoadComplete = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ReturnIdTXT)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.CommentsTXT)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.MerchandiseStateIdCB)
        Me.GroupBox1.Controls.Add(Me.ReasonIdCB)
        Me.GroupBox1.Controls.Add(Me.ReturnStatusIdCB)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TrackingNumberTXT)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ReferenceOrderNumberTXT)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtSearchSellerSku)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.TxtSearchProductName)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.CBSupplier_id)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.CBCarrier_id)
        Me.GroupBox1.Controls.Add(Me.CBChannel_id)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(614, 145)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'ReturnIdTXT
        '
        Me.ReturnIdTXT.Location = New System.Drawing.Point(62, 119)
        Me.ReturnIdTXT.Name = "ReturnIdTXT"
        Me.ReturnIdTXT.ReadOnly = True
        Me.ReturnIdTXT.Size = New System.Drawing.Size(114, 20)
        Me.ReturnIdTXT.TabIndex = 25
        Me.ReturnIdTXT.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "IdDev:"
        '
        'CommentsTXT
        '
        Me.CommentsTXT.Location = New System.Drawing.Point(241, 93)
        Me.CommentsTXT.Multiline = True
        Me.CommentsTXT.Name = "CommentsTXT"
        Me.CommentsTXT.Size = New System.Drawing.Size(114, 46)
        Me.CommentsTXT.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(202, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Nota:"
        '
        'MerchandiseStateIdCB
        '
        Me.MerchandiseStateIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MerchandiseStateIdCB.FormattingEnabled = True
        Me.MerchandiseStateIdCB.Location = New System.Drawing.Point(241, 66)
        Me.MerchandiseStateIdCB.Name = "MerchandiseStateIdCB"
        Me.MerchandiseStateIdCB.Size = New System.Drawing.Size(114, 21)
        Me.MerchandiseStateIdCB.TabIndex = 21
        '
        'ReasonIdCB
        '
        Me.ReasonIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonIdCB.FormattingEnabled = True
        Me.ReasonIdCB.Location = New System.Drawing.Point(241, 39)
        Me.ReasonIdCB.Name = "ReasonIdCB"
        Me.ReasonIdCB.Size = New System.Drawing.Size(114, 21)
        Me.ReasonIdCB.TabIndex = 20
        '
        'ReturnStatusIdCB
        '
        Me.ReturnStatusIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReturnStatusIdCB.FormattingEnabled = True
        Me.ReturnStatusIdCB.Location = New System.Drawing.Point(241, 12)
        Me.ReturnStatusIdCB.Name = "ReturnStatusIdCB"
        Me.ReturnStatusIdCB.Size = New System.Drawing.Size(114, 21)
        Me.ReturnStatusIdCB.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Estado:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(193, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Motivo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(190, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Estatus:"
        '
        'TrackingNumberTXT
        '
        Me.TrackingNumberTXT.Location = New System.Drawing.Point(62, 93)
        Me.TrackingNumberTXT.Name = "TrackingNumberTXT"
        Me.TrackingNumberTXT.Size = New System.Drawing.Size(114, 20)
        Me.TrackingNumberTXT.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "No.Guia:"
        '
        'ReferenceOrderNumberTXT
        '
        Me.ReferenceOrderNumberTXT.Location = New System.Drawing.Point(62, 67)
        Me.ReferenceOrderNumberTXT.Name = "ReferenceOrderNumberTXT"
        Me.ReferenceOrderNumberTXT.Size = New System.Drawing.Size(114, 20)
        Me.ReferenceOrderNumberTXT.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "#Pedido:"
        '
        'TxtSearchSellerSku
        '
        Me.TxtSearchSellerSku.Location = New System.Drawing.Point(430, 44)
        Me.TxtSearchSellerSku.Name = "TxtSearchSellerSku"
        Me.TxtSearchSellerSku.Size = New System.Drawing.Size(171, 20)
        Me.TxtSearchSellerSku.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(369, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "SellerSku:"
        '
        'TxtSearchProductName
        '
        Me.TxtSearchProductName.Location = New System.Drawing.Point(430, 70)
        Me.TxtSearchProductName.Name = "TxtSearchProductName"
        Me.TxtSearchProductName.Size = New System.Drawing.Size(171, 20)
        Me.TxtSearchProductName.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(371, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Producto:"
        '
        'CBSupplier_id
        '
        Me.CBSupplier_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSupplier_id.FormattingEnabled = True
        Me.CBSupplier_id.Location = New System.Drawing.Point(430, 12)
        Me.CBSupplier_id.Name = "CBSupplier_id"
        Me.CBSupplier_id.Size = New System.Drawing.Size(171, 21)
        Me.CBSupplier_id.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(365, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Proveedor:"
        '
        'CBCarrier_id
        '
        Me.CBCarrier_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCarrier_id.FormattingEnabled = True
        Me.CBCarrier_id.Location = New System.Drawing.Point(55, 40)
        Me.CBCarrier_id.Name = "CBCarrier_id"
        Me.CBCarrier_id.Size = New System.Drawing.Size(121, 21)
        Me.CBCarrier_id.TabIndex = 4
        '
        'CBChannel_id
        '
        Me.CBChannel_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBChannel_id.FormattingEnabled = True
        Me.CBChannel_id.Location = New System.Drawing.Point(55, 13)
        Me.CBChannel_id.Name = "CBChannel_id"
        Me.CBChannel_id.Size = New System.Drawing.Size(121, 21)
        Me.CBChannel_id.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Canal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Carrier:"
        '
        'DateCreatedTXT
        '
        Me.DateCreatedTXT.Location = New System.Drawing.Point(85, 13)
        Me.DateCreatedTXT.Name = "DateCreatedTXT"
        Me.DateCreatedTXT.ReadOnly = True
        Me.DateCreatedTXT.Size = New System.Drawing.Size(129, 20)
        Me.DateCreatedTXT.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Creacion:"
        '
        'CreatedByTXT
        '
        Me.CreatedByTXT.Location = New System.Drawing.Point(295, 13)
        Me.CreatedByTXT.Name = "CreatedByTXT"
        Me.CreatedByTXT.ReadOnly = True
        Me.CreatedByTXT.Size = New System.Drawing.Size(129, 20)
        Me.CreatedByTXT.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "CreadoPor:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 145)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(614, 96)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.product_id, Me.seller_sku, Me.product_name, Me.supplier_name, Me.quantity})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(608, 77)
        Me.DataGridView1.TabIndex = 0
        '
        'product_id
        '
        Me.product_id.HeaderText = "Sku"
        Me.product_id.Name = "product_id"
        '
        'seller_sku
        '
        Me.seller_sku.HeaderText = "SellerSku"
        Me.seller_sku.Name = "seller_sku"
        '
        'product_name
        '
        Me.product_name.HeaderText = "Item"
        Me.product_name.Name = "product_name"
        '
        'supplier_name
        '
        Me.supplier_name.HeaderText = "Proveedor"
        Me.supplier_name.Name = "supplier_name"
        '
        'quantity
        '
        Me.quantity.HeaderText = "Cantidad"
        Me.quantity.Name = "quantity"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SourceLBL)
        Me.GroupBox3.Controls.Add(Me.CreatedByTXT)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.DateCreatedTXT)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.LblLoadComplete)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 241)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(614, 40)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'SourceLBL
        '
        Me.SourceLBL.AutoSize = True
        Me.SourceLBL.Location = New System.Drawing.Point(12, 16)
        Me.SourceLBL.Name = "SourceLBL"
        Me.SourceLBL.Size = New System.Drawing.Size(13, 13)
        Me.SourceLBL.TabIndex = 28
        Me.SourceLBL.Text = "1"
        Me.SourceLBL.Visible = False
        '
        'LblLoadComplete
        '
        Me.LblLoadComplete.AutoSize = True
        Me.LblLoadComplete.Location = New System.Drawing.Point(4, 15)
        Me.LblLoadComplete.Name = "LblLoadComplete"
        Me.LblLoadComplete.Size = New System.Drawing.Size(13, 13)
        Me.LblLoadComplete.TabIndex = 1
        Me.LblLoadComplete.Text = "0"
        Me.LblLoadComplete.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(527, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ReturnsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 281)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReturnsForm"
        Me.Text = "Formato Devoluciones"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CBCarrier_id As ComboBox
    Friend WithEvents CBChannel_id As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtSearchSellerSku As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtSearchProductName As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CBSupplier_id As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TrackingNumberTXT As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ReferenceOrderNumberTXT As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents MerchandiseStateIdCB As ComboBox
    Friend WithEvents ReasonIdCB As ComboBox
    Friend WithEvents ReturnStatusIdCB As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents CreatedByTXT As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents DateCreatedTXT As TextBox
    Friend WithEvents LblLoadComplete As Label
    Friend WithEvents product_id As DataGridViewTextBoxColumn
    Friend WithEvents seller_sku As DataGridViewTextBoxColumn
    Friend WithEvents product_name As DataGridViewTextBoxColumn
    Friend WithEvents supplier_name As DataGridViewTextBoxColumn
    Friend WithEvents quantity As DataGridViewTextBoxColumn
    Friend WithEvents CommentsTXT As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents SourceLBL As Label
    Friend WithEvents ReturnIdTXT As TextBox
    Friend WithEvents Label11 As Label
End Class
