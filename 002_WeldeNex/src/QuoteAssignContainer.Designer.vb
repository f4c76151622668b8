<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class QuoteAssignContainer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuoteAssignContainer))
        Me.containerIdLBL = New System.Windows.Forms.ListBox()
        Me.btnAddContainer = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.saveAssingContainerBtn = New System.Windows.Forms.Button()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.totalCBMtxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'containerIdLBL
        '
        Me.containerIdLBL.FormattingEnabled = True
        Me.containerIdLBL.Location = New System.Drawing.Point(137, 33)
        Me.containerIdLBL.Name = "containerIdLBL"
        Me.containerIdLBL.Size = New System.Drawing.Size(201, 95)
        Me.containerIdLBL.TabIndex = 35
        '
        'btnAddContainer
        '
        Me.btnAddContainer.Image = CType(resources.GetObject("btnAddContainer.Image"), System.Drawing.Image)
        Me.btnAddContainer.Location = New System.Drawing.Point(313, 5)
        Me.btnAddContainer.Name = "btnAddContainer"
        Me.btnAddContainer.Size = New System.Drawing.Size(25, 22)
        Me.btnAddContainer.TabIndex = 34
        Me.btnAddContainer.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.saveAssingContainerBtn)
        Me.GroupBox1.Controls.Add(Me.closeBtn)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 53)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        '
        'saveAssingContainerBtn
        '
        Me.saveAssingContainerBtn.Location = New System.Drawing.Point(219, 19)
        Me.saveAssingContainerBtn.Name = "saveAssingContainerBtn"
        Me.saveAssingContainerBtn.Size = New System.Drawing.Size(125, 23)
        Me.saveAssingContainerBtn.TabIndex = 1
        Me.saveAssingContainerBtn.Text = "Guardar"
        Me.saveAssingContainerBtn.UseVisualStyleBackColor = True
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Asignar contenedor : "
        '
        'totalCBMtxt
        '
        Me.totalCBMtxt.Location = New System.Drawing.Point(137, 7)
        Me.totalCBMtxt.Name = "totalCBMtxt"
        Me.totalCBMtxt.ReadOnly = True
        Me.totalCBMtxt.Size = New System.Drawing.Size(170, 20)
        Me.totalCBMtxt.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Total CBM : "
        '
        'QuoteAssignContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 186)
        Me.Controls.Add(Me.containerIdLBL)
        Me.Controls.Add(Me.btnAddContainer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.totalCBMtxt)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "QuoteAssignContainer"
        Me.Text = "Asignar Contenedor"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents containerIdLBL As ListBox
    Friend WithEvents btnAddContainer As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents saveAssingContainerBtn As Button
    Friend WithEvents closeBtn As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents totalCBMtxt As TextBox
    Friend WithEvents Label2 As Label
End Class
