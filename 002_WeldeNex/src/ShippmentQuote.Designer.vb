<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShippmentQuote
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShippmentQuote))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ShippmentQuoteDataGridView = New System.Windows.Forms.DataGridView()
        Me.api = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.provider = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servicetype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.days = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtShippingCity = New System.Windows.Forms.TextBox()
        Me.TxtShippingPostalcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtShippingState = New System.Windows.Forms.TextBox()
        Me.BtnShippmentQuote = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.WeightTXT = New System.Windows.Forms.TextBox()
        Me.HeightTXT = New System.Windows.Forms.TextBox()
        Me.LenghtTXT = New System.Windows.Forms.TextBox()
        Me.WidthTXT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.StateCodeLBL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ShipmentFormCB = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ShippmentQuoteDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ShippmentQuoteDataGridView)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(194, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(487, 347)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resultados"
        '
        'ShippmentQuoteDataGridView
        '
        Me.ShippmentQuoteDataGridView.AllowUserToAddRows = False
        Me.ShippmentQuoteDataGridView.AllowUserToDeleteRows = False
        Me.ShippmentQuoteDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ShippmentQuoteDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.api, Me.provider, Me.servicetype, Me.days, Me.amount})
        Me.ShippmentQuoteDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShippmentQuoteDataGridView.Location = New System.Drawing.Point(3, 16)
        Me.ShippmentQuoteDataGridView.Name = "ShippmentQuoteDataGridView"
        Me.ShippmentQuoteDataGridView.ReadOnly = True
        Me.ShippmentQuoteDataGridView.Size = New System.Drawing.Size(481, 328)
        Me.ShippmentQuoteDataGridView.TabIndex = 0
        '
        'api
        '
        Me.api.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.api.HeaderText = "Proveedor"
        Me.api.Name = "api"
        Me.api.ReadOnly = True
        Me.api.Width = 81
        '
        'provider
        '
        Me.provider.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.provider.HeaderText = "Paqueteria"
        Me.provider.Name = "provider"
        Me.provider.ReadOnly = True
        Me.provider.Width = 83
        '
        'servicetype
        '
        Me.servicetype.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.servicetype.HeaderText = "TipoServicio"
        Me.servicetype.Name = "servicetype"
        Me.servicetype.ReadOnly = True
        Me.servicetype.Width = 91
        '
        'days
        '
        Me.days.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.days.HeaderText = "Dias"
        Me.days.Name = "days"
        Me.days.ReadOnly = True
        Me.days.Width = 53
        '
        'amount
        '
        Me.amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.amount.HeaderText = "Monto"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 62
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 110)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 76
        Me.Label18.Text = "Ciudad:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(51, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "Zip:"
        '
        'TxtShippingCity
        '
        Me.TxtShippingCity.Location = New System.Drawing.Point(82, 107)
        Me.TxtShippingCity.Name = "TxtShippingCity"
        Me.TxtShippingCity.ReadOnly = True
        Me.TxtShippingCity.Size = New System.Drawing.Size(80, 20)
        Me.TxtShippingCity.TabIndex = 5
        '
        'TxtShippingPostalcode
        '
        Me.TxtShippingPostalcode.Location = New System.Drawing.Point(82, 81)
        Me.TxtShippingPostalcode.Name = "TxtShippingPostalcode"
        Me.TxtShippingPostalcode.Size = New System.Drawing.Size(80, 20)
        Me.TxtShippingPostalcode.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Estado:"
        '
        'TxtShippingState
        '
        Me.TxtShippingState.Location = New System.Drawing.Point(82, 133)
        Me.TxtShippingState.Name = "TxtShippingState"
        Me.TxtShippingState.ReadOnly = True
        Me.TxtShippingState.Size = New System.Drawing.Size(80, 20)
        Me.TxtShippingState.TabIndex = 6
        '
        'BtnShippmentQuote
        '
        Me.BtnShippmentQuote.Location = New System.Drawing.Point(82, 318)
        Me.BtnShippmentQuote.Name = "BtnShippmentQuote"
        Me.BtnShippmentQuote.Size = New System.Drawing.Size(80, 23)
        Me.BtnShippmentQuote.TabIndex = 12
        Me.BtnShippmentQuote.Text = "Cotizar"
        Me.BtnShippmentQuote.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 184)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(124, 20)
        Me.Label26.TabIndex = 82
        Me.Label26.Text = "Dimensiones:"
        '
        'WeightTXT
        '
        Me.WeightTXT.Location = New System.Drawing.Point(82, 285)
        Me.WeightTXT.Name = "WeightTXT"
        Me.WeightTXT.Size = New System.Drawing.Size(80, 20)
        Me.WeightTXT.TabIndex = 11
        '
        'HeightTXT
        '
        Me.HeightTXT.Location = New System.Drawing.Point(82, 259)
        Me.HeightTXT.Name = "HeightTXT"
        Me.HeightTXT.Size = New System.Drawing.Size(80, 20)
        Me.HeightTXT.TabIndex = 10
        '
        'LenghtTXT
        '
        Me.LenghtTXT.Location = New System.Drawing.Point(82, 207)
        Me.LenghtTXT.Name = "LenghtTXT"
        Me.LenghtTXT.Size = New System.Drawing.Size(80, 20)
        Me.LenghtTXT.TabIndex = 8
        '
        'WidthTXT
        '
        Me.WidthTXT.Location = New System.Drawing.Point(82, 233)
        Me.WidthTXT.Name = "WidthTXT"
        Me.WidthTXT.Size = New System.Drawing.Size(80, 20)
        Me.WidthTXT.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(42, 288)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 13)
        Me.Label30.TabIndex = 83
        Me.Label30.Text = "Peso:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(48, 262)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 13)
        Me.Label29.TabIndex = 84
        Me.Label29.Text = "Alto:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(39, 210)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 13)
        Me.Label28.TabIndex = 85
        Me.Label28.Text = "Largo:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(39, 236)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "Ancho:"
        '
        'StateCodeLBL
        '
        Me.StateCodeLBL.AutoSize = True
        Me.StateCodeLBL.Location = New System.Drawing.Point(79, 156)
        Me.StateCodeLBL.Name = "StateCodeLBL"
        Me.StateCodeLBL.Size = New System.Drawing.Size(13, 13)
        Me.StateCodeLBL.TabIndex = 87
        Me.StateCodeLBL.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(6, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Destino:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 20)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Origen:"
        '
        'ShipmentFormCB
        '
        Me.ShipmentFormCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShipmentFormCB.FormattingEnabled = True
        Me.ShipmentFormCB.Location = New System.Drawing.Point(82, 34)
        Me.ShipmentFormCB.Name = "ShipmentFormCB"
        Me.ShipmentFormCB.Size = New System.Drawing.Size(80, 21)
        Me.ShipmentFormCB.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Origen:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ShipmentFormCB)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.StateCodeLBL)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.WidthTXT)
        Me.GroupBox1.Controls.Add(Me.LenghtTXT)
        Me.GroupBox1.Controls.Add(Me.HeightTXT)
        Me.GroupBox1.Controls.Add(Me.WeightTXT)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.BtnShippmentQuote)
        Me.GroupBox1.Controls.Add(Me.TxtShippingState)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtShippingPostalcode)
        Me.GroupBox1.Controls.Add(Me.TxtShippingCity)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 347)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ShippmentQuote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 347)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShippmentQuote"
        Me.Text = "Cotiza Envios"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ShippmentQuoteDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ShippmentQuoteDataGridView As DataGridView
    Friend WithEvents api As DataGridViewTextBoxColumn
    Friend WithEvents provider As DataGridViewTextBoxColumn
    Friend WithEvents servicetype As DataGridViewTextBoxColumn
    Friend WithEvents days As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents Label18 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtShippingCity As TextBox
    Friend WithEvents TxtShippingPostalcode As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtShippingState As TextBox
    Friend WithEvents BtnShippmentQuote As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents WeightTXT As TextBox
    Friend WithEvents HeightTXT As TextBox
    Friend WithEvents LenghtTXT As TextBox
    Friend WithEvents WidthTXT As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents StateCodeLBL As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ShipmentFormCB As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
End Class
