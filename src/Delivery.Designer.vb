<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Delivery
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
        Me.Label113 = New System.Windows.Forms.Label()
        Me.lblcc = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.txtcliente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdespachador = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblestatus = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnprint = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblIdCl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(0, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(459, 29)
        Me.Label113.TabIndex = 116
        Me.Label113.Text = "Delivery"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcc
        '
        Me.lblcc.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcc.ForeColor = System.Drawing.Color.Gray
        Me.lblcc.Location = New System.Drawing.Point(12, 41)
        Me.lblcc.Name = "lblcc"
        Me.lblcc.Size = New System.Drawing.Size(98, 20)
        Me.lblcc.TabIndex = 117
        Me.lblcc.Text = "CC"
        Me.lblcc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrif.Location = New System.Drawing.Point(116, 38)
        Me.txtrif.MaxLength = 20
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(143, 27)
        Me.txtrif.TabIndex = 118
        '
        'txtcliente
        '
        Me.txtcliente.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcliente.Location = New System.Drawing.Point(116, 66)
        Me.txtcliente.MaxLength = 50
        Me.txtcliente.Name = "txtcliente"
        Me.txtcliente.Size = New System.Drawing.Size(332, 27)
        Me.txtcliente.TabIndex = 120
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(12, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 20)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "Cliente"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdir
        '
        Me.txtdir.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdir.Location = New System.Drawing.Point(116, 94)
        Me.txtdir.MaxLength = 255
        Me.txtdir.Multiline = True
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(332, 128)
        Me.txtdir.TabIndex = 122
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(5, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 41)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Despachar en"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdespachador
        '
        Me.txtdespachador.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdespachador.Location = New System.Drawing.Point(116, 251)
        Me.txtdespachador.MaxLength = 50
        Me.txtdespachador.Name = "txtdespachador"
        Me.txtdespachador.Size = New System.Drawing.Size(332, 27)
        Me.txtdespachador.TabIndex = 124
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(5, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 20)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "Despachador"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(5, 281)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 20)
        Me.Label4.TabIndex = 126
        Me.Label4.Text = "Status"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblestatus
        '
        Me.lblestatus.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestatus.ForeColor = System.Drawing.Color.DarkRed
        Me.lblestatus.Location = New System.Drawing.Point(116, 281)
        Me.lblestatus.Name = "lblestatus"
        Me.lblestatus.Size = New System.Drawing.Size(242, 20)
        Me.lblestatus.TabIndex = 127
        Me.lblestatus.Text = "Nuevo"
        Me.lblestatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Image = My.Resources.Resources.accept
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOk.Location = New System.Drawing.Point(292, 304)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(156, 47)
        Me.btnOk.TabIndex = 128
        Me.btnOk.Text = "Aceptar"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnprint
        '
        Me.btnprint.Enabled = False
        Me.btnprint.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprint.Image = My.Resources.Resources.printer_empty
        Me.btnprint.Location = New System.Drawing.Point(9, 304)
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(48, 47)
        Me.btnprint.TabIndex = 129
        Me.btnprint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprint.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(265, 38)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(39, 27)
        Me.Button3.TabIndex = 130
        Me.Button3.Text = "..."
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancel.Image = My.Resources.Resources.door_out
        Me.btncancel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncancel.Location = New System.Drawing.Point(167, 305)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(119, 47)
        Me.btncancel.TabIndex = 131
        Me.btncancel.Text = "&Cancelar"
        Me.btncancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'lblfecha
        '
        Me.lblfecha.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecha.ForeColor = System.Drawing.Color.Gray
        Me.lblfecha.Location = New System.Drawing.Point(364, 281)
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Size = New System.Drawing.Size(82, 20)
        Me.lblfecha.TabIndex = 132
        Me.lblfecha.Text = "Status"
        Me.lblfecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttel
        '
        Me.txttel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttel.Location = New System.Drawing.Point(116, 223)
        Me.txttel.MaxLength = 50
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(332, 27)
        Me.txttel.TabIndex = 134
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(5, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 20)
        Me.Label5.TabIndex = 133
        Me.Label5.Text = "Teléfono"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIdCl
        '
        Me.LblIdCl.BackColor = System.Drawing.Color.Gray
        Me.LblIdCl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIdCl.ForeColor = System.Drawing.Color.Lime
        Me.LblIdCl.Location = New System.Drawing.Point(117, 317)
        Me.LblIdCl.Name = "LblIdCl"
        Me.LblIdCl.Size = New System.Drawing.Size(15, 25)
        Me.LblIdCl.TabIndex = 172
        Me.LblIdCl.Text = "0"
        Me.LblIdCl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblIdCl.Visible = False
        '
        'Delivery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblIdCl)
        Me.Controls.Add(Me.txttel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblfecha)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnprint)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblestatus)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdespachador)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdir)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtrif)
        Me.Controls.Add(Me.lblcc)
        Me.Controls.Add(Me.Label113)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Delivery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Despacho de Pedidos en Domicilio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents lblcc As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents txtcliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdespachador As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblestatus As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents lblfecha As System.Windows.Forms.Label
    Friend WithEvents txttel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblIdCl As System.Windows.Forms.Label
End Class
