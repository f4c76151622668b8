<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleOrderFormFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleOrderFormFrm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtExtendedPrice = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CBCustomer_id = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtReferenceOrderNumber = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtPedimentoDescargo = New System.Windows.Forms.TextBox()
        Me.TxtSaleOrderId = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CBSaleOrderType_id = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtSearchSKU = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtSearchSellerSku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.SourceLBL = New System.Windows.Forms.Label()
        Me.TotalCostTaxIncLBL = New System.Windows.Forms.Label()
        Me.LblLoadComplete = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(691, 159)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(1, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(689, 144)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TxtExtendedPrice)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.CBCustomer_id)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TextBox11)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TxtReferenceOrderNumber)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TxtPedimentoDescargo)
        Me.TabPage1.Controls.Add(Me.TxtSaleOrderId)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.CBSaleOrderType_id)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(681, 118)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Info Venta"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TxtExtendedPrice
        '
        Me.TxtExtendedPrice.Location = New System.Drawing.Point(537, 88)
        Me.TxtExtendedPrice.Name = "TxtExtendedPrice"
        Me.TxtExtendedPrice.ReadOnly = True
        Me.TxtExtendedPrice.Size = New System.Drawing.Size(121, 20)
        Me.TxtExtendedPrice.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(486, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Total:"
        '
        'CBCustomer_id
        '
        Me.CBCustomer_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCustomer_id.FormattingEnabled = True
        Me.CBCustomer_id.Location = New System.Drawing.Point(80, 38)
        Me.CBCustomer_id.Name = "CBCustomer_id"
        Me.CBCustomer_id.Size = New System.Drawing.Size(121, 21)
        Me.CBCustomer_id.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Cliente:"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(537, 38)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(121, 20)
        Me.TextBox11.TabIndex = 8
        Me.TextBox11.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(486, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Estatus:"
        Me.Label20.Visible = False
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(80, 66)
        Me.TxtComments.Multiline = True
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(121, 46)
        Me.TxtComments.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 69)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Comentarios:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(499, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "SO#:"
        '
        'TxtReferenceOrderNumber
        '
        Me.TxtReferenceOrderNumber.Location = New System.Drawing.Point(318, 10)
        Me.TxtReferenceOrderNumber.Name = "TxtReferenceOrderNumber"
        Me.TxtReferenceOrderNumber.Size = New System.Drawing.Size(121, 20)
        Me.TxtReferenceOrderNumber.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(217, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "PedimentoOriginal:"
        '
        'TxtPedimentoDescargo
        '
        Me.TxtPedimentoDescargo.Location = New System.Drawing.Point(318, 38)
        Me.TxtPedimentoDescargo.Name = "TxtPedimentoDescargo"
        Me.TxtPedimentoDescargo.Size = New System.Drawing.Size(121, 20)
        Me.TxtPedimentoDescargo.TabIndex = 7
        '
        'TxtSaleOrderId
        '
        Me.TxtSaleOrderId.Location = New System.Drawing.Point(537, 10)
        Me.TxtSaleOrderId.Name = "TxtSaleOrderId"
        Me.TxtSaleOrderId.ReadOnly = True
        Me.TxtSaleOrderId.Size = New System.Drawing.Size(121, 20)
        Me.TxtSaleOrderId.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(207, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "PedimentoDescargo:"
        '
        'CBSaleOrderType_id
        '
        Me.CBSaleOrderType_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSaleOrderType_id.FormattingEnabled = True
        Me.CBSaleOrderType_id.Location = New System.Drawing.Point(80, 11)
        Me.CBSaleOrderType_id.Name = "CBSaleOrderType_id"
        Me.CBSaleOrderType_id.Size = New System.Drawing.Size(121, 21)
        Me.CBSaleOrderType_id.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(43, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Tipo:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtSearchSKU)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TxtSearchSellerSku)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 159)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox2.Size = New System.Drawing.Size(691, 39)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'TxtSearchSKU
        '
        Me.TxtSearchSKU.Location = New System.Drawing.Point(51, 12)
        Me.TxtSearchSKU.Name = "TxtSearchSKU"
        Me.TxtSearchSKU.Size = New System.Drawing.Size(266, 20)
        Me.TxtSearchSKU.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "SKU: "
        '
        'TxtSearchSellerSku
        '
        Me.TxtSearchSellerSku.Location = New System.Drawing.Point(386, 12)
        Me.TxtSearchSellerSku.Name = "TxtSearchSellerSku"
        Me.TxtSearchSellerSku.Size = New System.Drawing.Size(300, 20)
        Me.TxtSearchSellerSku.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(325, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "SellerSku:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SourceLBL)
        Me.GroupBox4.Controls.Add(Me.TotalCostTaxIncLBL)
        Me.GroupBox4.Controls.Add(Me.LblLoadComplete)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(0, 399)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Size = New System.Drawing.Size(691, 38)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'SourceLBL
        '
        Me.SourceLBL.AutoSize = True
        Me.SourceLBL.Location = New System.Drawing.Point(168, 14)
        Me.SourceLBL.Name = "SourceLBL"
        Me.SourceLBL.Size = New System.Drawing.Size(13, 13)
        Me.SourceLBL.TabIndex = 27
        Me.SourceLBL.Text = "1"
        '
        'TotalCostTaxIncLBL
        '
        Me.TotalCostTaxIncLBL.AutoSize = True
        Me.TotalCostTaxIncLBL.Location = New System.Drawing.Point(149, 14)
        Me.TotalCostTaxIncLBL.Name = "TotalCostTaxIncLBL"
        Me.TotalCostTaxIncLBL.Size = New System.Drawing.Size(13, 13)
        Me.TotalCostTaxIncLBL.TabIndex = 25
        Me.TotalCostTaxIncLBL.Text = "0"
        '
        'LblLoadComplete
        '
        Me.LblLoadComplete.AutoSize = True
        Me.LblLoadComplete.Location = New System.Drawing.Point(130, 14)
        Me.LblLoadComplete.Name = "LblLoadComplete"
        Me.LblLoadComplete.Size = New System.Drawing.Size(13, 13)
        Me.LblLoadComplete.TabIndex = 24
        Me.LblLoadComplete.Text = "0"
        Me.LblLoadComplete.Visible = False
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
        Me.Button1.Location = New System.Drawing.Point(588, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 198)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Size = New System.Drawing.Size(691, 201)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "0 Items"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(1, 14)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(689, 186)
        Me.DataGridView1.TabIndex = 0
        '
        'SaleOrderFormFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 437)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SaleOrderFormFrm"
        Me.Text = "Ordenes de Venta"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TxtExtendedPrice As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents CBCustomer_id As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtComments As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtReferenceOrderNumber As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtPedimentoDescargo As TextBox
    Friend WithEvents TxtSaleOrderId As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents CBSaleOrderType_id As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents SourceLBL As Label
    Friend WithEvents TotalCostTaxIncLBL As Label
    Friend WithEvents LblLoadComplete As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TxtSearchSellerSku As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtSearchSKU As TextBox
    Friend WithEvents Label12 As Label
End Class
