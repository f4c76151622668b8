<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductStockUpdateCSV2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductStockUpdateCSV2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LocationNameCB = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CommentsTXT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ReasonCB = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BySellerSkuRB = New System.Windows.Forms.RadioButton()
        Me.ByProductIDRB = New System.Windows.Forms.RadioButton()
        Me.CSVFileNameTxt = New System.Windows.Forms.TextBox()
        Me.SeparatorCB = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BatchNameTxt = New System.Windows.Forms.TextBox()
        Me.LoadFlagLbl = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.WarehouseTypeIdCB = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(713, 238)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Items:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(707, 219)
        Me.DataGridView1.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.WarehouseTypeIdCB)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.LocationNameCB)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.CommentsTXT)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ReasonCB)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.BySellerSkuRB)
        Me.GroupBox3.Controls.Add(Me.ByProductIDRB)
        Me.GroupBox3.Controls.Add(Me.CSVFileNameTxt)
        Me.GroupBox3.Controls.Add(Me.SeparatorCB)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.BatchNameTxt)
        Me.GroupBox3.Controls.Add(Me.LoadFlagLbl)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(713, 101)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'LocationNameCB
        '
        Me.LocationNameCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LocationNameCB.FormattingEnabled = True
        Me.LocationNameCB.Location = New System.Drawing.Point(105, 46)
        Me.LocationNameCB.Name = "LocationNameCB"
        Me.LocationNameCB.Size = New System.Drawing.Size(121, 21)
        Me.LocationNameCB.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Almacen Destino:"
        '
        'CommentsTXT
        '
        Me.CommentsTXT.Location = New System.Drawing.Point(580, 44)
        Me.CommentsTXT.Multiline = True
        Me.CommentsTXT.Name = "CommentsTXT"
        Me.CommentsTXT.Size = New System.Drawing.Size(121, 41)
        Me.CommentsTXT.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(536, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Notas:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(533, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Razon:"
        '
        'ReasonCB
        '
        Me.ReasonCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonCB.FormattingEnabled = True
        Me.ReasonCB.Location = New System.Drawing.Point(580, 16)
        Me.ReasonCB.Name = "ReasonCB"
        Me.ReasonCB.Size = New System.Drawing.Size(121, 21)
        Me.ReasonCB.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(236, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Coincidencia:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(237, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Archivo CSV:"
        '
        'BySellerSkuRB
        '
        Me.BySellerSkuRB.AutoSize = True
        Me.BySellerSkuRB.Location = New System.Drawing.Point(353, 19)
        Me.BySellerSkuRB.Name = "BySellerSkuRB"
        Me.BySellerSkuRB.Size = New System.Drawing.Size(70, 17)
        Me.BySellerSkuRB.TabIndex = 3
        Me.BySellerSkuRB.Text = "SellerSku"
        Me.BySellerSkuRB.UseVisualStyleBackColor = True
        '
        'ByProductIDRB
        '
        Me.ByProductIDRB.AutoSize = True
        Me.ByProductIDRB.Checked = True
        Me.ByProductIDRB.Location = New System.Drawing.Point(312, 19)
        Me.ByProductIDRB.Name = "ByProductIDRB"
        Me.ByProductIDRB.Size = New System.Drawing.Size(44, 17)
        Me.ByProductIDRB.TabIndex = 2
        Me.ByProductIDRB.TabStop = True
        Me.ByProductIDRB.Text = "Sku"
        Me.ByProductIDRB.UseVisualStyleBackColor = True
        '
        'CSVFileNameTxt
        '
        Me.CSVFileNameTxt.Location = New System.Drawing.Point(313, 42)
        Me.CSVFileNameTxt.Name = "CSVFileNameTxt"
        Me.CSVFileNameTxt.ReadOnly = True
        Me.CSVFileNameTxt.Size = New System.Drawing.Size(75, 20)
        Me.CSVFileNameTxt.TabIndex = 2
        '
        'SeparatorCB
        '
        Me.SeparatorCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SeparatorCB.FormattingEnabled = True
        Me.SeparatorCB.Items.AddRange(New Object() {",", ";", "|"})
        Me.SeparatorCB.Location = New System.Drawing.Point(394, 41)
        Me.SeparatorCB.Name = "SeparatorCB"
        Me.SeparatorCB.Size = New System.Drawing.Size(38, 21)
        Me.SeparatorCB.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(438, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 23)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Buscar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(269, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Batch:"
        '
        'BatchNameTxt
        '
        Me.BatchNameTxt.Location = New System.Drawing.Point(313, 68)
        Me.BatchNameTxt.Name = "BatchNameTxt"
        Me.BatchNameTxt.ReadOnly = True
        Me.BatchNameTxt.Size = New System.Drawing.Size(75, 20)
        Me.BatchNameTxt.TabIndex = 8
        '
        'LoadFlagLbl
        '
        Me.LoadFlagLbl.AutoSize = True
        Me.LoadFlagLbl.Location = New System.Drawing.Point(453, 16)
        Me.LoadFlagLbl.Name = "LoadFlagLbl"
        Me.LoadFlagLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadFlagLbl.TabIndex = 10
        Me.LoadFlagLbl.Text = "0"
        Me.LoadFlagLbl.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 339)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(713, 48)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(12, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(626, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Aplicar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'WarehouseTypeIdCB
        '
        Me.WarehouseTypeIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WarehouseTypeIdCB.FormattingEnabled = True
        Me.WarehouseTypeIdCB.Location = New System.Drawing.Point(105, 13)
        Me.WarehouseTypeIdCB.Name = "WarehouseTypeIdCB"
        Me.WarehouseTypeIdCB.Size = New System.Drawing.Size(121, 21)
        Me.WarehouseTypeIdCB.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "TipoAlmacen:"
        '
        'ProductStockUpdateCSV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 387)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ProductStockUpdateCSV2"
        Me.Text = "Actauliza Stock Masivo 2"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CommentsTXT As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ReasonCB As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents BySellerSkuRB As RadioButton
    Friend WithEvents ByProductIDRB As RadioButton
    Friend WithEvents CSVFileNameTxt As TextBox
    Friend WithEvents SeparatorCB As ComboBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents BatchNameTxt As TextBox
    Friend WithEvents LoadFlagLbl As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents LocationNameCB As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents WarehouseTypeIdCB As ComboBox
    Friend WithEvents Label4 As Label
End Class
