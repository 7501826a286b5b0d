<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepCempresas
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlgenerar = New System.Windows.Forms.ToolStripButton()
        Me.tlimprimir = New System.Windows.Forms.ToolStripButton()
        Me.tlvista = New System.Windows.Forms.ToolStripButton()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlgenerar, Me.tlimprimir, Me.tlvista, Me.tlexportar, Me.tlsalir})
        '
        'tlgenerar
        '
        Me.tlgenerar.Name = "tlgenerar"
        Me.tlgenerar.Text = "Generar"
        '
        'tlimprimir
        '
        Me.tlimprimir.Name = "tlimprimir"
        Me.tlimprimir.Text = "Imprimir"
        '
        'tlvista
        '
        Me.tlvista.Name = "tlvista"
        Me.tlvista.Text = "Vista previa"
        '
        'tlexportar
        '
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Text = "Exportar"
        '
        'tlsalir
        '
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(800, 36)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Desde"
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        '
        'date1
        '
        Me.date1.Name = "date1"
        Me.date1.Location = New System.Drawing.Point(60, 7)
        Me.date1.Size = New System.Drawing.Size(110, 20)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Hasta"
        Me.Label2.Location = New System.Drawing.Point(190, 10)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        '
        'date2
        '
        Me.date2.Name = "date2"
        Me.date2.Location = New System.Drawing.Point(240, 7)
        Me.date2.Size = New System.Drawing.Size(110, 20)
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lbltotal
        '
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltotal.Size = New System.Drawing.Size(800, 26)
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.Columns.Add("db10", "Empresa")
        Me.db1.Columns.Add("db11", "Base de Datos")
        Me.db1.Columns.Add("db12", "Facturas")
        Me.db1.Columns.Add("db13", "Total Facturado")
        Me.db1.Columns.Add("db14", "Notas de Crédito")
        Me.db1.Columns.Add("db15", "Total Neto")
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'RepCempresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.date2)
        Me.Name = "RepCempresas"
        Me.Text = "Reporte de Ventas Consolidado por Empresas"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlgenerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlvista As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
