<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductFormfrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductFormfrm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TXTProductID = New System.Windows.Forms.TextBox()
        Me.TXTProductName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BomBtn = New System.Windows.Forms.Button()
        Me.isManufacturingChk = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbmTxt = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.WidthTXT = New System.Windows.Forms.TextBox()
        Me.LenghtTXT = New System.Windows.Forms.TextBox()
        Me.HeightTXT = New System.Windows.Forms.TextBox()
        Me.WeightTXT = New System.Windows.Forms.TextBox()
        Me.VWeightTXT = New System.Windows.Forms.TextBox()
        Me.TXTCostTaxExc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TXTSellerSku = New System.Windows.Forms.TextBox()
        Me.TXTBarCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkView1 = New System.Windows.Forms.CheckBox()
        Me.BtnOnHandUpd = New System.Windows.Forms.Button()
        Me.QtyAvailableTXT = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.QtyIncomingTXT = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TXTDateCreated = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TXTCreatedBy = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.kit_product_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kit_seller_sku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kit_product_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kit_quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kit_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cost_tax_inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TxtSearchSellerSku = New System.Windows.Forms.TextBox()
        Me.KitSupplierCB = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtnUpdProductInfo = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblLoadComplete = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.TXTProductID)
        Me.GroupBox1.Controls.Add(Me.TXTProductName)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 57)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(551, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(36, 26)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Go"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'TXTProductID
        '
        Me.TXTProductID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTProductID.Location = New System.Drawing.Point(491, 19)
        Me.TXTProductID.Name = "TXTProductID"
        Me.TXTProductID.ReadOnly = True
        Me.TXTProductID.Size = New System.Drawing.Size(54, 26)
        Me.TXTProductID.TabIndex = 1
        Me.TXTProductID.Text = "0"
        '
        'TXTProductName
        '
        Me.TXTProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTProductName.Location = New System.Drawing.Point(12, 19)
        Me.TXTProductName.Name = "TXTProductName"
        Me.TXTProductName.ReadOnly = True
        Me.TXTProductName.Size = New System.Drawing.Size(473, 26)
        Me.TXTProductName.TabIndex = 0
        Me.TXTProductName.Text = "Escriba aqui el nombre del producto"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 57)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(580, 288)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(574, 269)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BomBtn)
        Me.TabPage1.Controls.Add(Me.isManufacturingChk)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cbmTxt)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.WidthTXT)
        Me.TabPage1.Controls.Add(Me.LenghtTXT)
        Me.TabPage1.Controls.Add(Me.HeightTXT)
        Me.TabPage1.Controls.Add(Me.WeightTXT)
        Me.TabPage1.Controls.Add(Me.VWeightTXT)
        Me.TabPage1.Controls.Add(Me.TXTCostTaxExc)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TXTSellerSku)
        Me.TabPage1.Controls.Add(Me.TXTBarCode)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(566, 243)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informacion"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BomBtn
        '
        Me.BomBtn.Image = My.Resources.Resources.text_list_bullets
        Me.BomBtn.Location = New System.Drawing.Point(188, 146)
        Me.BomBtn.Name = "BomBtn"
        Me.BomBtn.Size = New System.Drawing.Size(23, 23)
        Me.BomBtn.TabIndex = 52
        Me.BomBtn.UseVisualStyleBackColor = True
        Me.BomBtn.Visible = False
        '
        'isManufacturingChk
        '
        Me.isManufacturingChk.AutoSize = True
        Me.isManufacturingChk.Location = New System.Drawing.Point(94, 150)
        Me.isManufacturingChk.Name = "isManufacturingChk"
        Me.isManufacturingChk.Size = New System.Drawing.Size(98, 17)
        Me.isManufacturingChk.TabIndex = 51
        Me.isManufacturingChk.Text = "¿Manufactura?"
        Me.isManufacturingChk.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(51, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "CBM:"
        '
        'cbmTxt
        '
        Me.cbmTxt.Location = New System.Drawing.Point(94, 71)
        Me.cbmTxt.Name = "cbmTxt"
        Me.cbmTxt.Size = New System.Drawing.Size(121, 20)
        Me.cbmTxt.TabIndex = 49
        Me.cbmTxt.Text = "0"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(94, 126)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1.TabIndex = 48
        Me.CheckBox1.Text = "Activo"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(441, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Ancho:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(441, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Largo:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(450, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Alto:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(444, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Peso:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(431, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Peso V.:"
        '
        'WidthTXT
        '
        Me.WidthTXT.Location = New System.Drawing.Point(484, 123)
        Me.WidthTXT.Name = "WidthTXT"
        Me.WidthTXT.Size = New System.Drawing.Size(63, 20)
        Me.WidthTXT.TabIndex = 16
        Me.WidthTXT.Text = "0"
        '
        'LenghtTXT
        '
        Me.LenghtTXT.Location = New System.Drawing.Point(484, 97)
        Me.LenghtTXT.Name = "LenghtTXT"
        Me.LenghtTXT.Size = New System.Drawing.Size(63, 20)
        Me.LenghtTXT.TabIndex = 15
        Me.LenghtTXT.Text = "0"
        '
        'HeightTXT
        '
        Me.HeightTXT.Location = New System.Drawing.Point(484, 71)
        Me.HeightTXT.Name = "HeightTXT"
        Me.HeightTXT.Size = New System.Drawing.Size(63, 20)
        Me.HeightTXT.TabIndex = 14
        Me.HeightTXT.Text = "0"
        '
        'WeightTXT
        '
        Me.WeightTXT.Location = New System.Drawing.Point(484, 45)
        Me.WeightTXT.Name = "WeightTXT"
        Me.WeightTXT.Size = New System.Drawing.Size(63, 20)
        Me.WeightTXT.TabIndex = 13
        Me.WeightTXT.Text = "0"
        '
        'VWeightTXT
        '
        Me.VWeightTXT.Location = New System.Drawing.Point(484, 19)
        Me.VWeightTXT.Name = "VWeightTXT"
        Me.VWeightTXT.Size = New System.Drawing.Size(63, 20)
        Me.VWeightTXT.TabIndex = 12
        Me.VWeightTXT.Text = "0"
        '
        'TXTCostTaxExc
        '
        Me.TXTCostTaxExc.Location = New System.Drawing.Point(94, 100)
        Me.TXTCostTaxExc.Name = "TXTCostTaxExc"
        Me.TXTCostTaxExc.Size = New System.Drawing.Size(96, 20)
        Me.TXTCostTaxExc.TabIndex = 10
        Me.TXTCostTaxExc.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(47, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Costo:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Seller Sku*:"
        '
        'TXTSellerSku
        '
        Me.TXTSellerSku.Location = New System.Drawing.Point(94, 19)
        Me.TXTSellerSku.Name = "TXTSellerSku"
        Me.TXTSellerSku.ReadOnly = True
        Me.TXTSellerSku.Size = New System.Drawing.Size(121, 20)
        Me.TXTSellerSku.TabIndex = 5
        Me.TXTSellerSku.Text = "0"
        '
        'TXTBarCode
        '
        Me.TXTBarCode.Location = New System.Drawing.Point(94, 45)
        Me.TXTBarCode.Name = "TXTBarCode"
        Me.TXTBarCode.Size = New System.Drawing.Size(121, 20)
        Me.TXTBarCode.TabIndex = 6
        Me.TXTBarCode.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Codigo barra:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(566, 243)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Inventario"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 172)
        Me.Panel1.TabIndex = 7
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(560, 172)
        Me.DataGridView1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ChkView1)
        Me.Panel2.Controls.Add(Me.BtnOnHandUpd)
        Me.Panel2.Controls.Add(Me.QtyAvailableTXT)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.QtyIncomingTXT)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(560, 65)
        Me.Panel2.TabIndex = 8
        '
        'ChkView1
        '
        Me.ChkView1.AutoSize = True
        Me.ChkView1.Checked = True
        Me.ChkView1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkView1.Location = New System.Drawing.Point(148, 36)
        Me.ChkView1.Name = "ChkView1"
        Me.ChkView1.Size = New System.Drawing.Size(157, 17)
        Me.ChkView1.TabIndex = 7
        Me.ChkView1.Text = "Ocultar Ubicaciones Vacias"
        Me.ChkView1.UseVisualStyleBackColor = True
        '
        'BtnOnHandUpd
        '
        Me.BtnOnHandUpd.Location = New System.Drawing.Point(148, 6)
        Me.BtnOnHandUpd.Name = "BtnOnHandUpd"
        Me.BtnOnHandUpd.Size = New System.Drawing.Size(38, 20)
        Me.BtnOnHandUpd.TabIndex = 3
        Me.BtnOnHandUpd.Text = "UPD"
        Me.BtnOnHandUpd.UseVisualStyleBackColor = True
        '
        'QtyAvailableTXT
        '
        Me.QtyAvailableTXT.Location = New System.Drawing.Point(91, 6)
        Me.QtyAvailableTXT.Name = "QtyAvailableTXT"
        Me.QtyAvailableTXT.ReadOnly = True
        Me.QtyAvailableTXT.Size = New System.Drawing.Size(50, 20)
        Me.QtyAvailableTXT.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Inv. Disponible:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(32, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Inv. Hold:"
        '
        'QtyIncomingTXT
        '
        Me.QtyIncomingTXT.Location = New System.Drawing.Point(91, 33)
        Me.QtyIncomingTXT.Name = "QtyIncomingTXT"
        Me.QtyIncomingTXT.ReadOnly = True
        Me.QtyIncomingTXT.Size = New System.Drawing.Size(50, 20)
        Me.QtyIncomingTXT.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TXTDateCreated)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.TXTCreatedBy)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(566, 243)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Log"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TXTDateCreated
        '
        Me.TXTDateCreated.Location = New System.Drawing.Point(104, 41)
        Me.TXTDateCreated.Name = "TXTDateCreated"
        Me.TXTDateCreated.ReadOnly = True
        Me.TXTDateCreated.Size = New System.Drawing.Size(100, 20)
        Me.TXTDateCreated.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Fecha Creacion:"
        '
        'TXTCreatedBy
        '
        Me.TXTCreatedBy.Location = New System.Drawing.Point(104, 15)
        Me.TXTCreatedBy.Name = "TXTCreatedBy"
        Me.TXTCreatedBy.ReadOnly = True
        Me.TXTCreatedBy.Size = New System.Drawing.Size(100, 20)
        Me.TXTCreatedBy.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(36, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Creado por:"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(566, 243)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Kits"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DataGridView3)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(560, 177)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Items: 0"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.kit_product_id, Me.kit_seller_sku, Me.kit_product_name, Me.kit_quantity, Me.kit_id, Me.cost_tax_inc})
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(554, 158)
        Me.DataGridView3.TabIndex = 0
        '
        'kit_product_id
        '
        Me.kit_product_id.HeaderText = "Sku"
        Me.kit_product_id.Name = "kit_product_id"
        Me.kit_product_id.ReadOnly = True
        '
        'kit_seller_sku
        '
        Me.kit_seller_sku.HeaderText = "SellerSku"
        Me.kit_seller_sku.Name = "kit_seller_sku"
        Me.kit_seller_sku.ReadOnly = True
        '
        'kit_product_name
        '
        Me.kit_product_name.HeaderText = "Item"
        Me.kit_product_name.Name = "kit_product_name"
        Me.kit_product_name.ReadOnly = True
        '
        'kit_quantity
        '
        Me.kit_quantity.HeaderText = "Cantidad"
        Me.kit_quantity.Name = "kit_quantity"
        '
        'kit_id
        '
        Me.kit_id.HeaderText = "kit_id"
        Me.kit_id.Name = "kit_id"
        Me.kit_id.ReadOnly = True
        Me.kit_id.Visible = False
        '
        'cost_tax_inc
        '
        Me.cost_tax_inc.HeaderText = "Costo(c/IVA)"
        Me.cost_tax_inc.Name = "cost_tax_inc"
        Me.cost_tax_inc.ReadOnly = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TxtSearchSellerSku)
        Me.GroupBox7.Controls.Add(Me.KitSupplierCB)
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(560, 60)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'TxtSearchSellerSku
        '
        Me.TxtSearchSellerSku.Location = New System.Drawing.Point(156, 22)
        Me.TxtSearchSellerSku.Name = "TxtSearchSellerSku"
        Me.TxtSearchSellerSku.Size = New System.Drawing.Size(256, 20)
        Me.TxtSearchSellerSku.TabIndex = 2
        '
        'KitSupplierCB
        '
        Me.KitSupplierCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KitSupplierCB.FormattingEnabled = True
        Me.KitSupplierCB.Location = New System.Drawing.Point(6, 21)
        Me.KitSupplierCB.Name = "KitSupplierCB"
        Me.KitSupplierCB.Size = New System.Drawing.Size(121, 21)
        Me.KitSupplierCB.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(492, 22)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 23)
        Me.Button5.TabIndex = 0
        Me.Button5.Text = "Guardar Kit"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(566, 243)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Publicaciones"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DataGridView2)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(0, 60)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(566, 183)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Publicaciones: 0"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(560, 164)
        Me.DataGridView2.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(566, 60)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Nueva Publicacion"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'BtnUpdProductInfo
        '
        Me.BtnUpdProductInfo.Location = New System.Drawing.Point(521, 10)
        Me.BtnUpdProductInfo.Name = "BtnUpdProductInfo"
        Me.BtnUpdProductInfo.Size = New System.Drawing.Size(75, 23)
        Me.BtnUpdProductInfo.TabIndex = 19
        Me.BtnUpdProductInfo.Text = "Guardar"
        Me.BtnUpdProductInfo.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LblLoadComplete)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.BtnUpdProductInfo)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 345)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(580, 45)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'LblLoadComplete
        '
        Me.LblLoadComplete.AutoSize = True
        Me.LblLoadComplete.Location = New System.Drawing.Point(181, 20)
        Me.LblLoadComplete.Name = "LblLoadComplete"
        Me.LblLoadComplete.Size = New System.Drawing.Size(13, 13)
        Me.LblLoadComplete.TabIndex = 2
        Me.LblLoadComplete.Text = "0"
        Me.LblLoadComplete.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProductFormfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 390)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ProductFormfrm"
        Me.Text = "Informacion del Producto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TXTProductName As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TXTBarCode As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TXTSellerSku As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents BtnUpdProductInfo As Button
    Friend WithEvents BtnOnHandUpd As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TXTProductID As TextBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TXTDateCreated As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TXTCreatedBy As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents QtyAvailableTXT As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents QtyIncomingTXT As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Button3 As Button
    Friend WithEvents TXTCostTaxExc As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Button5 As Button
    Friend WithEvents TxtSearchSellerSku As TextBox
    Friend WithEvents KitSupplierCB As ComboBox
    Friend WithEvents LblLoadComplete As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents WidthTXT As TextBox
    Friend WithEvents LenghtTXT As TextBox
    Friend WithEvents HeightTXT As TextBox
    Friend WithEvents WeightTXT As TextBox
    Friend WithEvents VWeightTXT As TextBox
    Friend WithEvents kit_product_id As DataGridViewTextBoxColumn
    Friend WithEvents kit_seller_sku As DataGridViewTextBoxColumn
    Friend WithEvents kit_product_name As DataGridViewTextBoxColumn
    Friend WithEvents kit_quantity As DataGridViewTextBoxColumn
    Friend WithEvents kit_id As DataGridViewTextBoxColumn
    Friend WithEvents cost_tax_inc As DataGridViewTextBoxColumn
    Friend WithEvents ChkView1 As CheckBox
    Friend WithEvents Button2 As Button
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cbmTxt As TextBox
    Friend WithEvents isManufacturingChk As CheckBox
    Friend WithEvents BomBtn As Button
End Class
