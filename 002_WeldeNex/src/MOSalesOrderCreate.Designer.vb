<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MOSalesOrderCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MOSalesOrderCreate))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblSelectedProductID = New System.Windows.Forms.Label()
        Me.LoadFlagLbl = New System.Windows.Forms.Label()
        Me.CustomerWarehouseIDCB = New System.Windows.Forms.ComboBox()
        Me.CustomerWarehouseLabel = New System.Windows.Forms.Label()
        Me.CustomerIDCB = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LstSkuFixed = New System.Windows.Forms.ListBox()
        Me.TxtSkuFixed = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.LblSelectedProductID)
        Me.GroupBox1.Controls.Add(Me.LoadFlagLbl)
        Me.GroupBox1.Controls.Add(Me.CustomerWarehouseIDCB)
        Me.GroupBox1.Controls.Add(Me.CustomerWarehouseLabel)
        Me.GroupBox1.Controls.Add(Me.CustomerIDCB)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.LstSkuFixed)
        Me.GroupBox1.Controls.Add(Me.TxtSkuFixed)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(800, 76)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblSelectedProductID
        '
        Me.LblSelectedProductID.AutoSize = True
        Me.LblSelectedProductID.Location = New System.Drawing.Point(229, 39)
        Me.LblSelectedProductID.Name = "LblSelectedProductID"
        Me.LblSelectedProductID.Size = New System.Drawing.Size(13, 13)
        Me.LblSelectedProductID.TabIndex = 63
        Me.LblSelectedProductID.Text = "0"
        '
        'LoadFlagLbl
        '
        Me.LoadFlagLbl.AutoSize = True
        Me.LoadFlagLbl.Location = New System.Drawing.Point(18, 62)
        Me.LoadFlagLbl.Name = "LoadFlagLbl"
        Me.LoadFlagLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadFlagLbl.TabIndex = 62
        Me.LoadFlagLbl.Text = "0"
        '
        'CustomerWarehouseIDCB
        '
        Me.CustomerWarehouseIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CustomerWarehouseIDCB.FormattingEnabled = True
        Me.CustomerWarehouseIDCB.Location = New System.Drawing.Point(72, 39)
        Me.CustomerWarehouseIDCB.Name = "CustomerWarehouseIDCB"
        Me.CustomerWarehouseIDCB.Size = New System.Drawing.Size(136, 21)
        Me.CustomerWarehouseIDCB.TabIndex = 59
        Me.CustomerWarehouseIDCB.Visible = False
        '
        'CustomerWarehouseLabel
        '
        Me.CustomerWarehouseLabel.AutoSize = True
        Me.CustomerWarehouseLabel.Location = New System.Drawing.Point(15, 42)
        Me.CustomerWarehouseLabel.Name = "CustomerWarehouseLabel"
        Me.CustomerWarehouseLabel.Size = New System.Drawing.Size(51, 13)
        Me.CustomerWarehouseLabel.TabIndex = 61
        Me.CustomerWarehouseLabel.Text = "Almacen:"
        Me.CustomerWarehouseLabel.Visible = False
        '
        'CustomerIDCB
        '
        Me.CustomerIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CustomerIDCB.FormattingEnabled = True
        Me.CustomerIDCB.Location = New System.Drawing.Point(72, 14)
        Me.CustomerIDCB.Name = "CustomerIDCB"
        Me.CustomerIDCB.Size = New System.Drawing.Size(136, 21)
        Me.CustomerIDCB.TabIndex = 58
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "Customer:"
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.add
        Me.Button3.Location = New System.Drawing.Point(444, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 30
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(219, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "SellerSku:"
        '
        'LstSkuFixed
        '
        Me.LstSkuFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSkuFixed.FormattingEnabled = True
        Me.LstSkuFixed.ItemHeight = 16
        Me.LstSkuFixed.Location = New System.Drawing.Point(280, 38)
        Me.LstSkuFixed.Name = "LstSkuFixed"
        Me.LstSkuFixed.Size = New System.Drawing.Size(146, 52)
        Me.LstSkuFixed.TabIndex = 28
        Me.LstSkuFixed.Visible = False
        '
        'TxtSkuFixed
        '
        Me.TxtSkuFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSkuFixed.Location = New System.Drawing.Point(280, 12)
        Me.TxtSkuFixed.Name = "TxtSkuFixed"
        Me.TxtSkuFixed.Size = New System.Drawing.Size(146, 23)
        Me.TxtSkuFixed.TabIndex = 27
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 76)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(800, 374)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Items"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(794, 355)
        Me.DataGridView1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.disk
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(699, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "Guardar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MOSalesOrderCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MOSalesOrderCreate"
        Me.Text = "Orden de Venta Manufactura"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button3 As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents LstSkuFixed As ListBox
    Friend WithEvents TxtSkuFixed As TextBox
    Friend WithEvents CustomerWarehouseIDCB As ComboBox
    Friend WithEvents CustomerWarehouseLabel As Label
    Friend WithEvents CustomerIDCB As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents LoadFlagLbl As Label
    Friend WithEvents LblSelectedProductID As Label
    Friend WithEvents Button1 As Button
End Class
