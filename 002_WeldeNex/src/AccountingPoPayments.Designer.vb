<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountingPoPayments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountingPoPayments))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Ap_IdTxt = New System.Windows.Forms.Label()
        Me.InvoiceNbrTXT = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPayments = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.payment_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.invoice_nbr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment_form_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.creation_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPayNotes = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.PayNoteiDLBL = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPayments.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPayNotes.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PayNoteiDLBL)
        Me.GroupBox1.Controls.Add(Me.Ap_IdTxt)
        Me.GroupBox1.Controls.Add(Me.InvoiceNbrTXT)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Ap_IdTxt
        '
        Me.Ap_IdTxt.AutoSize = True
        Me.Ap_IdTxt.Location = New System.Drawing.Point(194, 19)
        Me.Ap_IdTxt.Name = "Ap_IdTxt"
        Me.Ap_IdTxt.Size = New System.Drawing.Size(13, 13)
        Me.Ap_IdTxt.TabIndex = 2
        Me.Ap_IdTxt.Text = "0"
        Me.Ap_IdTxt.Visible = False
        '
        'InvoiceNbrTXT
        '
        Me.InvoiceNbrTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoiceNbrTXT.Location = New System.Drawing.Point(7, 12)
        Me.InvoiceNbrTXT.Name = "InvoiceNbrTXT"
        Me.InvoiceNbrTXT.ReadOnly = True
        Me.InvoiceNbrTXT.Size = New System.Drawing.Size(181, 26)
        Me.InvoiceNbrTXT.TabIndex = 0
        Me.InvoiceNbrTXT.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(561, 269)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPayments)
        Me.TabControl1.Controls.Add(Me.TabPayNotes)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(555, 250)
        Me.TabControl1.TabIndex = 0
        '
        'TabPayments
        '
        Me.TabPayments.Controls.Add(Me.GroupBox5)
        Me.TabPayments.Controls.Add(Me.GroupBox4)
        Me.TabPayments.Location = New System.Drawing.Point(4, 22)
        Me.TabPayments.Name = "TabPayments"
        Me.TabPayments.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPayments.Size = New System.Drawing.Size(547, 224)
        Me.TabPayments.TabIndex = 0
        Me.TabPayments.Text = "Pagos"
        Me.TabPayments.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DataGridView1)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 43)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(541, 178)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.payment_id, Me.invoice_nbr, Me.payment_amount, Me.reference, Me.payment_form_name, Me.creation_date, Me.comments, Me.user_id})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(535, 159)
        Me.DataGridView1.TabIndex = 0
        '
        'payment_id
        '
        Me.payment_id.HeaderText = "IDPago"
        Me.payment_id.Name = "payment_id"
        Me.payment_id.ReadOnly = True
        '
        'invoice_nbr
        '
        Me.invoice_nbr.HeaderText = "NoFactura"
        Me.invoice_nbr.Name = "invoice_nbr"
        Me.invoice_nbr.ReadOnly = True
        '
        'payment_amount
        '
        Me.payment_amount.HeaderText = "Monto"
        Me.payment_amount.Name = "payment_amount"
        Me.payment_amount.ReadOnly = True
        '
        'reference
        '
        Me.reference.HeaderText = "Referencia"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        '
        'payment_form_name
        '
        Me.payment_form_name.HeaderText = "FormaPago"
        Me.payment_form_name.Name = "payment_form_name"
        Me.payment_form_name.ReadOnly = True
        '
        'creation_date
        '
        Me.creation_date.HeaderText = "FechaPago"
        Me.creation_date.Name = "creation_date"
        Me.creation_date.ReadOnly = True
        '
        'comments
        '
        Me.comments.HeaderText = "Cometarios"
        Me.comments.Name = "comments"
        Me.comments.ReadOnly = True
        '
        'user_id
        '
        Me.user_id.HeaderText = "Usuario"
        Me.user_id.Name = "user_id"
        Me.user_id.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(541, 40)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Nuevo Pago"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPayNotes
        '
        Me.TabPayNotes.Controls.Add(Me.DataGridView2)
        Me.TabPayNotes.Location = New System.Drawing.Point(4, 22)
        Me.TabPayNotes.Name = "TabPayNotes"
        Me.TabPayNotes.Size = New System.Drawing.Size(547, 224)
        Me.TabPayNotes.TabIndex = 2
        Me.TabPayNotes.Text = "Notas de Pago"
        Me.TabPayNotes.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(547, 224)
        Me.DataGridView2.TabIndex = 0
        '
        'PayNoteiDLBL
        '
        Me.PayNoteiDLBL.AutoSize = True
        Me.PayNoteiDLBL.Location = New System.Drawing.Point(213, 19)
        Me.PayNoteiDLBL.Name = "PayNoteiDLBL"
        Me.PayNoteiDLBL.Size = New System.Drawing.Size(13, 13)
        Me.PayNoteiDLBL.TabIndex = 3
        Me.PayNoteiDLBL.Text = "0"
        Me.PayNoteiDLBL.Visible = False
        '
        'AccountingPoPayments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 317)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AccountingPoPayments"
        Me.Text = "Pagos a Facturas"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPayments.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPayNotes.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPayments As TabPage
    Friend WithEvents TabPayNotes As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents InvoiceNbrTXT As TextBox
    Friend WithEvents payment_id As DataGridViewTextBoxColumn
    Friend WithEvents invoice_nbr As DataGridViewTextBoxColumn
    Friend WithEvents payment_amount As DataGridViewTextBoxColumn
    Friend WithEvents reference As DataGridViewTextBoxColumn
    Friend WithEvents payment_form_name As DataGridViewTextBoxColumn
    Friend WithEvents creation_date As DataGridViewTextBoxColumn
    Friend WithEvents comments As DataGridViewTextBoxColumn
    Friend WithEvents user_id As DataGridViewTextBoxColumn
    Friend WithEvents Ap_IdTxt As Label
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents PayNoteiDLBL As Label
End Class
