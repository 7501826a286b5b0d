<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rfinanciero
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
        Me.tlimprimir = New System.Windows.Forms.ToolStripButton()
        Me.tlvista = New System.Windows.Forms.ToolStripButton()
        Me.tlexportar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Dbcaja = New System.Windows.Forms.DataGridView()
        Me.DbTotalMedios = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlimprimir, Me.tlvista, Me.tlexportar, Me.tlsalir})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tlimprimir.Name = "tlimprimir"
        Me.tlimprimir.Text = "Imprimir"
        Me.tlvista.Name = "tlvista"
        Me.tlvista.Text = "Vista previa"
        Me.tlexportar.Name = "tlexportar"
        Me.tlexportar.Text = "Exportar"
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        '
        'lbltitulo
        '
        Me.lbltitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.ForeColor = System.Drawing.Color.Navy
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(900, 28)
        '
        'lbltotal
        '
        Me.lbltotal.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(900, 24)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage1.Controls.Add(Me.Dbcaja)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Movimientos"
        Me.TabPage2.Controls.Add(Me.DbTotalMedios)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Totales por Medio"
        '
        'Dbcaja
        '
        Me.Dbcaja.AllowUserToAddRows = False
        Me.Dbcaja.AllowUserToDeleteRows = False
        Me.Dbcaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcaja.Name = "Dbcaja"
        Me.Dbcaja.ReadOnly = True
        Me.Dbcaja.RowHeadersVisible = False
        Me.Dbcaja.Columns.Add("Dbcaja0", "ID")
        Me.Dbcaja.Columns.Add("Dbcaja1", "Medio")
        Me.Dbcaja.Columns.Add("Dbcaja2", "Moneda")
        Me.Dbcaja.Columns.Add("Dbcaja3", "Monto")
        Me.Dbcaja.Columns.Add("Dbcaja4", "Tasa")
        Me.Dbcaja.Columns.Add("Dbcaja5", "Fecha")
        Me.Dbcaja.Columns.Add("Dbcaja6", "Hora")
        Me.Dbcaja.Columns.Add("Dbcaja7", "Tipo Doc.")
        Me.Dbcaja.Columns.Add("Dbcaja8", "Pedido")
        Me.Dbcaja.Columns.Add("Dbcaja9", "Monto " & Mone.ToString)
        Me.Dbcaja.Columns.Add("Dbcaja10", "Categoría")
        Me.Dbcaja.Columns.Add("Dbcaja11", "ID Medio")
        Me.Dbcaja.Columns.Add("Dbcaja12", "Banco")
        Me.Dbcaja.Columns.Add("Dbcaja13", "Banco Destino")
        Me.Dbcaja.Columns.Add("Dbcaja14", "Teléfono")
        Me.Dbcaja.Columns.Add("Dbcaja15", "IGTF")
        Me.Dbcaja.Columns.Add("Dbcaja16", "Usuario")
        Me.Dbcaja.Columns.Add("Dbcaja17", "Equipo")
        Me.Dbcaja.Columns.Add("Dbcaja18", "Movimiento")
        Me.Dbcaja.Columns.Add("Dbcaja19", "Detalle")
        Me.Dbcaja.Columns.Add("Dbcaja20", "Referencia")
        '
        'DbTotalMedios
        '
        Me.DbTotalMedios.AllowUserToAddRows = False
        Me.DbTotalMedios.AllowUserToDeleteRows = False
        Me.DbTotalMedios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbTotalMedios.Name = "DbTotalMedios"
        Me.DbTotalMedios.ReadOnly = True
        Me.DbTotalMedios.RowHeadersVisible = False
        Me.DbTotalMedios.Columns.Add("DbTotalMedios0", "ID Medio")
        Me.DbTotalMedios.Columns.Add("DbTotalMedios1", "Medio")
        Me.DbTotalMedios.Columns.Add("DbTotalMedios2", "Total Medio")
        Me.DbTotalMedios.Columns.Add("DbTotalMedios3", "Total " & Mone.ToString)
        '
        'Rfinanciero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.lbltitulo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Rfinanciero"
        Me.Text = "Reporte Financiero"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        CType(Me.Dbcaja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbTotalMedios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlvista As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Dbcaja As System.Windows.Forms.DataGridView
    Friend WithEvents DbTotalMedios As System.Windows.Forms.DataGridView
End Class
