<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PurchaseSelectPaymentNote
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseSelectPaymentNote))
        Me.PaymentNoteListLBx = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SupplierNameTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.purchase_order_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount_payed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierIDLbl = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PaymentNoteListLBx
        '
        Me.PaymentNoteListLBx.FormattingEnabled = True
        Me.PaymentNoteListLBx.Location = New System.Drawing.Point(124, 32)
        Me.PaymentNoteListLBx.Name = "PaymentNoteListLBx"
        Me.PaymentNoteListLBx.Size = New System.Drawing.Size(234, 95)
        Me.PaymentNoteListLBx.TabIndex = 41
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Notas de Pago:"
        '
        'SupplierNameTxt
        '
        Me.SupplierNameTxt.Location = New System.Drawing.Point(124, 6)
        Me.SupplierNameTxt.Name = "SupplierNameTxt"
        Me.SupplierNameTxt.ReadOnly = True
        Me.SupplierNameTxt.Size = New System.Drawing.Size(234, 20)
        Me.SupplierNameTxt.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Proveedor:"
        '
        'Btn1
        '
        Me.Btn1.Location = New System.Drawing.Point(233, 19)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(125, 23)
        Me.Btn1.TabIndex = 1
        Me.Btn1.Text = "Aplicar"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'closeBtn
        '
        Me.closeBtn.Location = New System.Drawing.Point(6, 19)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.Size = New System.Drawing.Size(125, 23)
        Me.closeBtn.TabIndex = 0
        Me.closeBtn.Text = "Cancelar"
        Me.closeBtn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn1)
        Me.GroupBox1.Controls.Add(Me.closeBtn)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 286)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 53)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 132)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(369, 154)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.purchase_order_id, Me.amount_payed})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(363, 135)
        Me.DataGridView1.TabIndex = 0
        '
        'purchase_order_id
        '
        Me.purchase_order_id.HeaderText = "#OC"
        Me.purchase_order_id.Name = "purchase_order_id"
        Me.purchase_order_id.ReadOnly = True
        '
        'amount_payed
        '
        Me.amount_payed.HeaderText = "MontoPagar"
        Me.amount_payed.Name = "amount_payed"
        '
        'SupplierIDLbl
        '
        Me.SupplierIDLbl.AutoSize = True
        Me.SupplierIDLbl.Location = New System.Drawing.Point(26, 9)
        Me.SupplierIDLbl.Name = "SupplierIDLbl"
        Me.SupplierIDLbl.Size = New System.Drawing.Size(13, 13)
        Me.SupplierIDLbl.TabIndex = 43
        Me.SupplierIDLbl.Text = "0"
        Me.SupplierIDLbl.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.Location = New System.Drawing.Point(3, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 23)
        Me.Button1.TabIndex = 44
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PurchaseSelectPaymentNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 339)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SupplierIDLbl)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PaymentNoteListLBx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SupplierNameTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PurchaseSelectPaymentNote"
        Me.Text = "Notas de Pago"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PaymentNoteListLBx As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents SupplierNameTxt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Btn1 As Button
    Friend WithEvents closeBtn As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents purchase_order_id As DataGridViewTextBoxColumn
    Friend WithEvents amount_payed As DataGridViewTextBoxColumn
    Friend WithEvents SupplierIDLbl As Label
    Friend WithEvents Button1 As Button
End Class
