<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountingPaymentNoteDetail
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountingPaymentNoteDetail))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.maxCapacityTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.spaceUsedTxt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.spaceAvailableTxt = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TotalAmountPayedLineTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSave2 = New System.Windows.Forms.Button()
        Me.TotalAmountCalculedTxt = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.QuoteListDatagridView = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.upAttachBtn = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CommentsTxt = New System.Windows.Forms.TextBox()
        Me.DatePaymentTxt = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave1 = New System.Windows.Forms.Button()
        Me.BankCB = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ExchangeTypeTxt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PaymentNoteIdTxt = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BalanceTxt = New System.Windows.Forms.TextBox()
        Me.TotalAmountPayedTxt = New System.Windows.Forms.TextBox()
        Me.PaymentNoteAmuntTxt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.purchase_order_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.supplier_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_cost_usd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment_type_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount_calculated_usd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount_payed_usd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.container_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.QuoteListDatagridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 0
        '
        'maxCapacityTxt
        '
        Me.maxCapacityTxt.Location = New System.Drawing.Point(102, 13)
        Me.maxCapacityTxt.Name = "maxCapacityTxt"
        Me.maxCapacityTxt.ReadOnly = True
        Me.maxCapacityTxt.Size = New System.Drawing.Size(100, 20)
        Me.maxCapacityTxt.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(236, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 2
        '
        'spaceUsedTxt
        '
        Me.spaceUsedTxt.Location = New System.Drawing.Point(333, 13)
        Me.spaceUsedTxt.Name = "spaceUsedTxt"
        Me.spaceUsedTxt.ReadOnly = True
        Me.spaceUsedTxt.Size = New System.Drawing.Size(100, 20)
        Me.spaceUsedTxt.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(476, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 4
        '
        'spaceAvailableTxt
        '
        Me.spaceAvailableTxt.Location = New System.Drawing.Point(588, 13)
        Me.spaceAvailableTxt.Name = "spaceAvailableTxt"
        Me.spaceAvailableTxt.ReadOnly = True
        Me.spaceAvailableTxt.Size = New System.Drawing.Size(100, 20)
        Me.spaceAvailableTxt.TabIndex = 5
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(688, 186)
        Me.DataGridView1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 102)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(995, 309)
        Me.TabControl1.TabIndex = 22
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(987, 283)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Items"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.DataGridView4)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(0, 46)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(987, 237)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Items"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AllowUserToResizeColumns = False
        Me.DataGridView4.AllowUserToResizeRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.purchase_order_id, Me.supplier_name, Me.total_cost_usd, Me.payment_type_name, Me.amount_calculated_usd, Me.amount_payed_usd, Me.container_name})
        Me.DataGridView4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView4.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(981, 218)
        Me.DataGridView4.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TotalAmountPayedLineTxt)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.BtnSave2)
        Me.GroupBox7.Controls.Add(Me.TotalAmountCalculedTxt)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(987, 46)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'TotalAmountPayedLineTxt
        '
        Me.TotalAmountPayedLineTxt.Location = New System.Drawing.Point(332, 17)
        Me.TotalAmountPayedLineTxt.Name = "TotalAmountPayedLineTxt"
        Me.TotalAmountPayedLineTxt.ReadOnly = True
        Me.TotalAmountPayedLineTxt.Size = New System.Drawing.Size(100, 20)
        Me.TotalAmountPayedLineTxt.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(255, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "TotalPagado:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "TotalCalculado:"
        '
        'BtnSave2
        '
        Me.BtnSave2.Image = My.Resources.Resources.disk
        Me.BtnSave2.Location = New System.Drawing.Point(949, 13)
        Me.BtnSave2.Name = "BtnSave2"
        Me.BtnSave2.Size = New System.Drawing.Size(30, 30)
        Me.BtnSave2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BtnSave2, "Guarda informacion de los montos aplicados")
        Me.BtnSave2.UseVisualStyleBackColor = True
        '
        'TotalAmountCalculedTxt
        '
        Me.TotalAmountCalculedTxt.Location = New System.Drawing.Point(106, 17)
        Me.TotalAmountCalculedTxt.Name = "TotalAmountCalculedTxt"
        Me.TotalAmountCalculedTxt.ReadOnly = True
        Me.TotalAmountCalculedTxt.Size = New System.Drawing.Size(100, 20)
        Me.TotalAmountCalculedTxt.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TotalAmountCalculedTxt, "Suma de los montos calculados de cada contenedor/OC/cotizacion")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(987, 283)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Documentos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.QuoteListDatagridView)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 45)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(981, 235)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        '
        'QuoteListDatagridView
        '
        Me.QuoteListDatagridView.AllowUserToAddRows = False
        Me.QuoteListDatagridView.AllowUserToDeleteRows = False
        Me.QuoteListDatagridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QuoteListDatagridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuoteListDatagridView.Location = New System.Drawing.Point(3, 16)
        Me.QuoteListDatagridView.Name = "QuoteListDatagridView"
        Me.QuoteListDatagridView.Size = New System.Drawing.Size(975, 216)
        Me.QuoteListDatagridView.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.upAttachBtn)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(981, 42)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'upAttachBtn
        '
        Me.upAttachBtn.Location = New System.Drawing.Point(300, 10)
        Me.upAttachBtn.Name = "upAttachBtn"
        Me.upAttachBtn.Size = New System.Drawing.Size(102, 23)
        Me.upAttachBtn.TabIndex = 5
        Me.upAttachBtn.Text = "Examinar..."
        Me.upAttachBtn.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CommentsTxt)
        Me.GroupBox2.Controls.Add(Me.DatePaymentTxt)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.BtnSave1)
        Me.GroupBox2.Controls.Add(Me.BankCB)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.ExchangeTypeTxt)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.PaymentNoteIdTxt)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.BalanceTxt)
        Me.GroupBox2.Controls.Add(Me.TotalAmountPayedTxt)
        Me.GroupBox2.Controls.Add(Me.PaymentNoteAmuntTxt)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox2.Size = New System.Drawing.Size(995, 102)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        '
        'CommentsTxt
        '
        Me.CommentsTxt.Location = New System.Drawing.Point(454, 18)
        Me.CommentsTxt.Multiline = True
        Me.CommentsTxt.Name = "CommentsTxt"
        Me.CommentsTxt.ReadOnly = True
        Me.CommentsTxt.Size = New System.Drawing.Size(168, 71)
        Me.CommentsTxt.TabIndex = 34
        '
        'DatePaymentTxt
        '
        Me.DatePaymentTxt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePaymentTxt.Location = New System.Drawing.Point(306, 70)
        Me.DatePaymentTxt.Name = "DatePaymentTxt"
        Me.DatePaymentTxt.Size = New System.Drawing.Size(100, 20)
        Me.DatePaymentTxt.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(235, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "FechaPago:"
        '
        'BtnSave1
        '
        Me.BtnSave1.Image = My.Resources.Resources.disk
        Me.BtnSave1.Location = New System.Drawing.Point(953, 9)
        Me.BtnSave1.Name = "BtnSave1"
        Me.BtnSave1.Size = New System.Drawing.Size(30, 30)
        Me.BtnSave1.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.BtnSave1, "Guarda informacion principal de nota de pago.")
        Me.BtnSave1.UseVisualStyleBackColor = True
        '
        'BankCB
        '
        Me.BankCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BankCB.FormattingEnabled = True
        Me.BankCB.Location = New System.Drawing.Point(306, 45)
        Me.BankCB.Name = "BankCB"
        Me.BankCB.Size = New System.Drawing.Size(100, 21)
        Me.BankCB.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(259, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Banco:"
        '
        'ExchangeTypeTxt
        '
        Me.ExchangeTypeTxt.Location = New System.Drawing.Point(306, 19)
        Me.ExchangeTypeTxt.Name = "ExchangeTypeTxt"
        Me.ExchangeTypeTxt.ReadOnly = True
        Me.ExchangeTypeTxt.Size = New System.Drawing.Size(100, 20)
        Me.ExchangeTypeTxt.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(234, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "TipoCambio:"
        '
        'PaymentNoteIdTxt
        '
        Me.PaymentNoteIdTxt.Location = New System.Drawing.Point(841, 15)
        Me.PaymentNoteIdTxt.Name = "PaymentNoteIdTxt"
        Me.PaymentNoteIdTxt.ReadOnly = True
        Me.PaymentNoteIdTxt.Size = New System.Drawing.Size(100, 20)
        Me.PaymentNoteIdTxt.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(770, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "#NotaPago:"
        '
        'BalanceTxt
        '
        Me.BalanceTxt.Location = New System.Drawing.Point(128, 70)
        Me.BalanceTxt.Name = "BalanceTxt"
        Me.BalanceTxt.ReadOnly = True
        Me.BalanceTxt.Size = New System.Drawing.Size(100, 20)
        Me.BalanceTxt.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.BalanceTxt, "Balance")
        '
        'TotalAmountPayedTxt
        '
        Me.TotalAmountPayedTxt.Location = New System.Drawing.Point(128, 44)
        Me.TotalAmountPayedTxt.Name = "TotalAmountPayedTxt"
        Me.TotalAmountPayedTxt.ReadOnly = True
        Me.TotalAmountPayedTxt.Size = New System.Drawing.Size(100, 20)
        Me.TotalAmountPayedTxt.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.TotalAmountPayedTxt, "La suma de los montos aplicados por Contenedor/OC/Cotizacion (USD)")
        '
        'PaymentNoteAmuntTxt
        '
        Me.PaymentNoteAmuntTxt.Location = New System.Drawing.Point(128, 18)
        Me.PaymentNoteAmuntTxt.Name = "PaymentNoteAmuntTxt"
        Me.PaymentNoteAmuntTxt.ReadOnly = True
        Me.PaymentNoteAmuntTxt.Size = New System.Drawing.Size(100, 20)
        Me.PaymentNoteAmuntTxt.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.PaymentNoteAmuntTxt, "Monto con el que fue creada esta nota de pago (USD)")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(73, 73)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Balance:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(44, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "MontoAplicado"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(34, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(88, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "MontoNotaPago:"
        '
        'purchase_order_id
        '
        Me.purchase_order_id.HeaderText = "#PO_iD"
        Me.purchase_order_id.Name = "purchase_order_id"
        Me.purchase_order_id.ReadOnly = True
        Me.purchase_order_id.Width = 50
        '
        'supplier_name
        '
        Me.supplier_name.HeaderText = "Proveedor"
        Me.supplier_name.Name = "supplier_name"
        Me.supplier_name.ReadOnly = True
        Me.supplier_name.Width = 70
        '
        'total_cost_usd
        '
        Me.total_cost_usd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.total_cost_usd.HeaderText = "CostoTotalUSD"
        Me.total_cost_usd.Name = "total_cost_usd"
        Me.total_cost_usd.ReadOnly = True
        Me.total_cost_usd.Width = 106
        '
        'payment_type_name
        '
        Me.payment_type_name.HeaderText = "TipoPago"
        Me.payment_type_name.Name = "payment_type_name"
        Me.payment_type_name.ReadOnly = True
        '
        'amount_calculated_usd
        '
        Me.amount_calculated_usd.HeaderText = "MontoCalculadoUSD"
        Me.amount_calculated_usd.Name = "amount_calculated_usd"
        Me.amount_calculated_usd.ReadOnly = True
        '
        'amount_payed_usd
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.amount_payed_usd.DefaultCellStyle = DataGridViewCellStyle7
        Me.amount_payed_usd.HeaderText = "MontoPagadoUSD"
        Me.amount_payed_usd.Name = "amount_payed_usd"
        '
        'container_name
        '
        Me.container_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.container_name.HeaderText = "Contenedor"
        Me.container_name.Name = "container_name"
        Me.container_name.ReadOnly = True
        Me.container_name.Width = 87
        '
        'AccountingPaymentNoteDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 411)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AccountingPaymentNoteDetail"
        Me.Text = "Detalle Nota de Pago"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.QuoteListDatagridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents maxCapacityTxt As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents spaceUsedTxt As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents spaceAvailableTxt As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents QuoteListDatagridView As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents SaveContainerBtn As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents BalanceTxt As TextBox
    Friend WithEvents TotalAmountPayedTxt As TextBox
    Friend WithEvents PaymentNoteAmuntTxt As TextBox
    Friend WithEvents ExchangeTypeTxt As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents PaymentNoteIdTxt As TextBox
    Friend WithEvents BankCB As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TotalAmountCalculedTxt As TextBox
    Friend WithEvents upAttachBtn As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnSave1 As Button
    Friend WithEvents BtnSave2 As Button
    Friend WithEvents DatePaymentTxt As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents CommentsTxt As TextBox
    Friend WithEvents TotalAmountPayedLineTxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents purchase_order_id As DataGridViewTextBoxColumn
    Friend WithEvents supplier_name As DataGridViewTextBoxColumn
    Friend WithEvents total_cost_usd As DataGridViewTextBoxColumn
    Friend WithEvents payment_type_name As DataGridViewTextBoxColumn
    Friend WithEvents amount_calculated_usd As DataGridViewTextBoxColumn
    Friend WithEvents amount_payed_usd As DataGridViewTextBoxColumn
    Friend WithEvents container_name As DataGridViewTextBoxColumn
End Class
