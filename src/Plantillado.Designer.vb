<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Plantillado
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lblmodel = New System.Windows.Forms.Label()
        Me.Chkserie = New System.Windows.Forms.CheckBox()
        Me.chkmedios = New System.Windows.Forms.CheckBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdato = New System.Windows.Forms.TextBox()
        Me.dbopciones = New System.Windows.Forms.DataGridView()
        Me.colopcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldescribe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colvalor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        CType(Me.dbopciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltipo
        '
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltipo.ForeColor = System.Drawing.Color.Navy
        Me.lbltipo.Location = New System.Drawing.Point(12, 9)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(260, 24)
        Me.lbltipo.Text = "Factura"
        '
        'lblmodel
        '
        Me.lblmodel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblmodel.Location = New System.Drawing.Point(278, 9)
        Me.lblmodel.Name = "lblmodel"
        Me.lblmodel.Size = New System.Drawing.Size(260, 24)
        '
        'Chkserie
        '
        Me.Chkserie.Location = New System.Drawing.Point(12, 40)
        Me.Chkserie.Name = "Chkserie"
        Me.Chkserie.Size = New System.Drawing.Size(260, 20)
        Me.Chkserie.Text = "Imprimir serie y número del documento"
        '
        'chkmedios
        '
        Me.chkmedios.Location = New System.Drawing.Point(12, 62)
        Me.chkmedios.Name = "chkmedios"
        Me.chkmedios.Size = New System.Drawing.Size(260, 20)
        Me.chkmedios.Text = "Imprimir forma de pago/cobro"
        '
        'chk1
        '
        Me.chk1.Location = New System.Drawing.Point(12, 84)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(260, 20)
        Me.chk1.Text = "Imprimir encabezado de la empresa"
        '
        'chk5
        '
        Me.chk5.Location = New System.Drawing.Point(278, 40)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(260, 20)
        Me.chk5.Text = "Imprimir vendedor (opción 5)"
        '
        'chk6
        '
        Me.chk6.Location = New System.Drawing.Point(278, 62)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(260, 20)
        Me.chk6.Text = "Imprimir vendedor (opción 6)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = "Texto antes del número"
        '
        'txtdato
        '
        Me.txtdato.Location = New System.Drawing.Point(178, 109)
        Me.txtdato.Name = "txtdato"
        Me.txtdato.Size = New System.Drawing.Size(360, 20)
        '
        'dbopciones
        '
        Me.dbopciones.AllowUserToAddRows = False
        Me.dbopciones.AllowUserToDeleteRows = False
        Me.dbopciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbopciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colopcion, Me.coldescribe, Me.colvalor})
        Me.dbopciones.Location = New System.Drawing.Point(12, 138)
        Me.dbopciones.Name = "dbopciones"
        Me.dbopciones.RowHeadersVisible = False
        Me.dbopciones.Size = New System.Drawing.Size(526, 330)
        '
        'colopcion
        '
        Me.colopcion.HeaderText = "Opción"
        Me.colopcion.Name = "colopcion"
        Me.colopcion.ReadOnly = True
        Me.colopcion.Width = 60
        '
        'coldescribe
        '
        Me.coldescribe.HeaderText = "Descripción"
        Me.coldescribe.Name = "coldescribe"
        Me.coldescribe.ReadOnly = True
        Me.coldescribe.Width = 340
        '
        'colvalor
        '
        Me.colvalor.HeaderText = "Valor"
        Me.colvalor.Name = "colvalor"
        Me.colvalor.Width = 100
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGuardar.Location = New System.Drawing.Point(328, 476)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(102, 30)
        Me.BtnGuardar.Text = "Guardar"
        Me.BtnGuardar.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnSalir.Location = New System.Drawing.Point(436, 476)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        '
        'Plantillado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnSalir
        Me.ClientSize = New System.Drawing.Size(550, 516)
        Me.Controls.Add(Me.lbltipo)
        Me.Controls.Add(Me.lblmodel)
        Me.Controls.Add(Me.Chkserie)
        Me.Controls.Add(Me.chkmedios)
        Me.Controls.Add(Me.chk1)
        Me.Controls.Add(Me.chk5)
        Me.Controls.Add(Me.chk6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtdato)
        Me.Controls.Add(Me.dbopciones)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnSalir)
        Me.MinimizeBox = False
        Me.Name = "Plantillado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plantilla de Impresión"
        CType(Me.dbopciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents lblmodel As System.Windows.Forms.Label
    Friend WithEvents Chkserie As System.Windows.Forms.CheckBox
    Friend WithEvents chkmedios As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdato As System.Windows.Forms.TextBox
    Friend WithEvents dbopciones As System.Windows.Forms.DataGridView
    Friend WithEvents colopcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldescribe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colvalor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
