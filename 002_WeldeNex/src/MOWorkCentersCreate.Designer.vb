<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MOWorkCentersCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MOWorkCentersCreate))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WarehouseIDListCB = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WorkCenterNameTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.WorkCenterCodeTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WorkCenterCapacityTxt = New System.Windows.Forms.TextBox()
        Me.IsActiveChk = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.WorkCenterDescTxt = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 52)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(271, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Almacen"
        '
        'WarehouseIDListCB
        '
        Me.WarehouseIDListCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WarehouseIDListCB.FormattingEnabled = True
        Me.WarehouseIDListCB.Location = New System.Drawing.Point(12, 25)
        Me.WarehouseIDListCB.Name = "WarehouseIDListCB"
        Me.WarehouseIDListCB.Size = New System.Drawing.Size(121, 21)
        Me.WarehouseIDListCB.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nombre"
        '
        'WorkCenterNameTxt
        '
        Me.WorkCenterNameTxt.Location = New System.Drawing.Point(12, 65)
        Me.WorkCenterNameTxt.Name = "WorkCenterNameTxt"
        Me.WorkCenterNameTxt.Size = New System.Drawing.Size(121, 20)
        Me.WorkCenterNameTxt.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Codigo"
        '
        'WorkCenterCodeTxt
        '
        Me.WorkCenterCodeTxt.Location = New System.Drawing.Point(12, 104)
        Me.WorkCenterCodeTxt.Name = "WorkCenterCodeTxt"
        Me.WorkCenterCodeTxt.ReadOnly = True
        Me.WorkCenterCodeTxt.Size = New System.Drawing.Size(121, 20)
        Me.WorkCenterCodeTxt.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Capacidad"
        '
        'WorkCenterCapacityTxt
        '
        Me.WorkCenterCapacityTxt.Location = New System.Drawing.Point(12, 143)
        Me.WorkCenterCapacityTxt.Name = "WorkCenterCapacityTxt"
        Me.WorkCenterCapacityTxt.Size = New System.Drawing.Size(121, 20)
        Me.WorkCenterCapacityTxt.TabIndex = 8
        Me.WorkCenterCapacityTxt.Text = "1"
        '
        'IsActiveChk
        '
        Me.IsActiveChk.AutoSize = True
        Me.IsActiveChk.Checked = True
        Me.IsActiveChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IsActiveChk.Location = New System.Drawing.Point(165, 143)
        Me.IsActiveChk.Name = "IsActiveChk"
        Me.IsActiveChk.Size = New System.Drawing.Size(56, 17)
        Me.IsActiveChk.TabIndex = 10
        Me.IsActiveChk.Text = "Activo"
        Me.IsActiveChk.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(158, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Descripcion"
        '
        'WorkCenterDescTxt
        '
        Me.WorkCenterDescTxt.Location = New System.Drawing.Point(161, 25)
        Me.WorkCenterDescTxt.Multiline = True
        Me.WorkCenterDescTxt.Name = "WorkCenterDescTxt"
        Me.WorkCenterDescTxt.Size = New System.Drawing.Size(185, 99)
        Me.WorkCenterDescTxt.TabIndex = 12
        '
        'MOWorkCentersCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 280)
        Me.Controls.Add(Me.WorkCenterDescTxt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IsActiveChk)
        Me.Controls.Add(Me.WorkCenterCapacityTxt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.WorkCenterCodeTxt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.WorkCenterNameTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WarehouseIDListCB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MOWorkCentersCreate"
        Me.Text = "Nuevo Centro de Trabajo"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents WarehouseIDListCB As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents WorkCenterNameTxt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents WorkCenterCodeTxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents WorkCenterCapacityTxt As TextBox
    Friend WithEvents IsActiveChk As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents WorkCenterDescTxt As TextBox
End Class
