<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountingPayNotesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountingPayNotesForm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabInfo = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.InvoiceXMLPathTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.InvoiceDateTxt = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.InvoicePDFPathTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.InvoiceNbrTxt = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PayNoteStatusCB = New System.Windows.Forms.ComboBox()
        Me.SupplierIdTxt = New System.Windows.Forms.Label()
        Me.SupplierNameTxt = New System.Windows.Forms.TextBox()
        Me.ExtendedCostTaxExcTXT = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusNameTXT = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CommentsTXT = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DateCreatedTXT = New System.Windows.Forms.TextBox()
        Me.PayNoteIdTxt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LoadLbl = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.NewOCTxt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.PayNoteStatusIdTxt = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInfo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 164)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox3.Size = New System.Drawing.Size(810, 278)
        Me.GroupBox3.TabIndex = 9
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
        Me.DataGridView1.Size = New System.Drawing.Size(808, 263)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(810, 164)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(1, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(808, 149)
        Me.TabControl1.TabIndex = 0
        '
        'TabInfo
        '
        Me.TabInfo.Controls.Add(Me.PayNoteStatusIdTxt)
        Me.TabInfo.Controls.Add(Me.Button4)
        Me.TabInfo.Controls.Add(Me.InvoiceXMLPathTxt)
        Me.TabInfo.Controls.Add(Me.Label6)
        Me.TabInfo.Controls.Add(Me.InvoiceDateTxt)
        Me.TabInfo.Controls.Add(Me.Label5)
        Me.TabInfo.Controls.Add(Me.InvoicePDFPathTxt)
        Me.TabInfo.Controls.Add(Me.Label4)
        Me.TabInfo.Controls.Add(Me.InvoiceNbrTxt)
        Me.TabInfo.Controls.Add(Me.Button3)
        Me.TabInfo.Controls.Add(Me.Label3)
        Me.TabInfo.Controls.Add(Me.Label2)
        Me.TabInfo.Controls.Add(Me.PayNoteStatusCB)
        Me.TabInfo.Controls.Add(Me.SupplierIdTxt)
        Me.TabInfo.Controls.Add(Me.SupplierNameTxt)
        Me.TabInfo.Controls.Add(Me.ExtendedCostTaxExcTXT)
        Me.TabInfo.Controls.Add(Me.Label14)
        Me.TabInfo.Controls.Add(Me.Label12)
        Me.TabInfo.Controls.Add(Me.StatusNameTXT)
        Me.TabInfo.Controls.Add(Me.Label20)
        Me.TabInfo.Controls.Add(Me.CommentsTXT)
        Me.TabInfo.Controls.Add(Me.Label21)
        Me.TabInfo.Controls.Add(Me.Label19)
        Me.TabInfo.Controls.Add(Me.DateCreatedTXT)
        Me.TabInfo.Controls.Add(Me.PayNoteIdTxt)
        Me.TabInfo.Controls.Add(Me.Label15)
        Me.TabInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabInfo.Margin = New System.Windows.Forms.Padding(1)
        Me.TabInfo.Name = "TabInfo"
        Me.TabInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInfo.Size = New System.Drawing.Size(800, 123)
        Me.TabInfo.TabIndex = 0
        Me.TabInfo.Text = "Info"
        Me.TabInfo.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(383, 88)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 20)
        Me.Button4.TabIndex = 41
        Me.Button4.Text = "XML"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'InvoiceXMLPathTxt
        '
        Me.InvoiceXMLPathTxt.Location = New System.Drawing.Point(304, 88)
        Me.InvoiceXMLPathTxt.Name = "InvoiceXMLPathTxt"
        Me.InvoiceXMLPathTxt.ReadOnly = True
        Me.InvoiceXMLPathTxt.Size = New System.Drawing.Size(73, 20)
        Me.InvoiceXMLPathTxt.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(230, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "FacturaXML:"
        '
        'InvoiceDateTxt
        '
        Me.InvoiceDateTxt.Enabled = False
        Me.InvoiceDateTxt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.InvoiceDateTxt.Location = New System.Drawing.Point(304, 36)
        Me.InvoiceDateTxt.Name = "InvoiceDateTxt"
        Me.InvoiceDateTxt.Size = New System.Drawing.Size(121, 20)
        Me.InvoiceDateTxt.TabIndex = 38
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(222, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "FechaFactura:"
        '
        'InvoicePDFPathTxt
        '
        Me.InvoicePDFPathTxt.Location = New System.Drawing.Point(304, 63)
        Me.InvoicePDFPathTxt.Name = "InvoicePDFPathTxt"
        Me.InvoicePDFPathTxt.ReadOnly = True
        Me.InvoicePDFPathTxt.Size = New System.Drawing.Size(73, 20)
        Me.InvoicePDFPathTxt.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(231, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "FacturaPDF:"
        '
        'InvoiceNbrTxt
        '
        Me.InvoiceNbrTxt.Location = New System.Drawing.Point(304, 10)
        Me.InvoiceNbrTxt.Name = "InvoiceNbrTxt"
        Me.InvoiceNbrTxt.ReadOnly = True
        Me.InvoiceNbrTxt.Size = New System.Drawing.Size(121, 20)
        Me.InvoiceNbrTxt.TabIndex = 34
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(383, 63)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 20)
        Me.Button3.TabIndex = 33
        Me.Button3.Text = "PDF"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(235, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "No.Factura:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Cambio Estatus:"
        '
        'PayNoteStatusCB
        '
        Me.PayNoteStatusCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayNoteStatusCB.FormattingEnabled = True
        Me.PayNoteStatusCB.Location = New System.Drawing.Point(95, 35)
        Me.PayNoteStatusCB.Name = "PayNoteStatusCB"
        Me.PayNoteStatusCB.Size = New System.Drawing.Size(121, 21)
        Me.PayNoteStatusCB.TabIndex = 30
        '
        'SupplierIdTxt
        '
        Me.SupplierIdTxt.AutoSize = True
        Me.SupplierIdTxt.Location = New System.Drawing.Point(13, 16)
        Me.SupplierIdTxt.Name = "SupplierIdTxt"
        Me.SupplierIdTxt.Size = New System.Drawing.Size(13, 13)
        Me.SupplierIdTxt.TabIndex = 29
        Me.SupplierIdTxt.Text = "0"
        Me.SupplierIdTxt.Visible = False
        '
        'SupplierNameTxt
        '
        Me.SupplierNameTxt.Location = New System.Drawing.Point(95, 10)
        Me.SupplierNameTxt.Name = "SupplierNameTxt"
        Me.SupplierNameTxt.ReadOnly = True
        Me.SupplierNameTxt.Size = New System.Drawing.Size(121, 20)
        Me.SupplierNameTxt.TabIndex = 25
        '
        'ExtendedCostTaxExcTXT
        '
        Me.ExtendedCostTaxExcTXT.Location = New System.Drawing.Point(638, 88)
        Me.ExtendedCostTaxExcTXT.Name = "ExtendedCostTaxExcTXT"
        Me.ExtendedCostTaxExcTXT.ReadOnly = True
        Me.ExtendedCostTaxExcTXT.Size = New System.Drawing.Size(121, 20)
        Me.ExtendedCostTaxExcTXT.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(564, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Total(s/IVA):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Proveedor:"
        '
        'StatusNameTXT
        '
        Me.StatusNameTXT.Location = New System.Drawing.Point(638, 62)
        Me.StatusNameTXT.Name = "StatusNameTXT"
        Me.StatusNameTXT.ReadOnly = True
        Me.StatusNameTXT.Size = New System.Drawing.Size(121, 20)
        Me.StatusNameTXT.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(587, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Estatus:"
        '
        'CommentsTXT
        '
        Me.CommentsTXT.Location = New System.Drawing.Point(95, 66)
        Me.CommentsTXT.Multiline = True
        Me.CommentsTXT.Name = "CommentsTXT"
        Me.CommentsTXT.Size = New System.Drawing.Size(121, 43)
        Me.CommentsTXT.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Comentarios:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(592, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "#Nota:"
        '
        'DateCreatedTXT
        '
        Me.DateCreatedTXT.Location = New System.Drawing.Point(638, 36)
        Me.DateCreatedTXT.Name = "DateCreatedTXT"
        Me.DateCreatedTXT.ReadOnly = True
        Me.DateCreatedTXT.Size = New System.Drawing.Size(121, 20)
        Me.DateCreatedTXT.TabIndex = 10
        '
        'PayNoteIdTxt
        '
        Me.PayNoteIdTxt.Location = New System.Drawing.Point(638, 10)
        Me.PayNoteIdTxt.Name = "PayNoteIdTxt"
        Me.PayNoteIdTxt.ReadOnly = True
        Me.PayNoteIdTxt.Size = New System.Drawing.Size(121, 20)
        Me.PayNoteIdTxt.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(547, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Fecha Creación:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LoadLbl)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.NewOCTxt)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 442)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(810, 46)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'LoadLbl
        '
        Me.LoadLbl.AutoSize = True
        Me.LoadLbl.Location = New System.Drawing.Point(595, 19)
        Me.LoadLbl.Name = "LoadLbl"
        Me.LoadLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadLbl.TabIndex = 29
        Me.LoadLbl.Text = "0"
        Me.LoadLbl.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(689, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(167, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 23)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'NewOCTxt
        '
        Me.NewOCTxt.Location = New System.Drawing.Point(89, 19)
        Me.NewOCTxt.Name = "NewOCTxt"
        Me.NewOCTxt.Size = New System.Drawing.Size(72, 20)
        Me.NewOCTxt.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Agregar OC:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'PayNoteStatusIdTxt
        '
        Me.PayNoteStatusIdTxt.AutoSize = True
        Me.PayNoteStatusIdTxt.Location = New System.Drawing.Point(542, 66)
        Me.PayNoteStatusIdTxt.Name = "PayNoteStatusIdTxt"
        Me.PayNoteStatusIdTxt.Size = New System.Drawing.Size(13, 13)
        Me.PayNoteStatusIdTxt.TabIndex = 42
        Me.PayNoteStatusIdTxt.Text = "0"
        Me.PayNoteStatusIdTxt.Visible = False
        '
        'AccountingPayNotesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 488)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AccountingPayNotesForm"
        Me.Text = "Notas de Pago Detalle"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInfo.ResumeLayout(False)
        Me.TabInfo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabInfo As System.Windows.Forms.TabPage
    Friend WithEvents ExtendedCostTaxExcTXT As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents StatusNameTXT As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CommentsTXT As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DateCreatedTXT As System.Windows.Forms.TextBox
    Friend WithEvents PayNoteIdTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SupplierNameTxt As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents NewOCTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SupplierIdTxt As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PayNoteStatusCB As System.Windows.Forms.ComboBox
    Friend WithEvents InvoiceNbrTxt As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents InvoicePDFPathTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LoadLbl As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents InvoiceDateTxt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents InvoiceXMLPathTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PayNoteStatusIdTxt As System.Windows.Forms.Label
End Class
