<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Libros
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.cmbmodo = New System.Windows.Forms.ComboBox()
        Me.BtnMostrar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.lblperiodo = New System.Windows.Forms.Label()
        Me.tabs = New System.Windows.Forms.TabControl()
        Me.tpventas = New System.Windows.Forms.TabPage()
        Me.tpcompras = New System.Windows.Forms.TabPage()
        Me.tpresumen = New System.Windows.Forms.TabPage()
        Me.dbventas = New System.Windows.Forms.DataGridView()
        Me.dbcompras = New System.Windows.Forms.DataGridView()
        Me.dbresumen = New System.Windows.Forms.DataGridView()
        CType(Me.dbventas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbcompras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbresumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabs.SuspendLayout()
        Me.tpventas.SuspendLayout()
        Me.tpcompras.SuspendLayout()
        Me.tpresumen.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.Text = "Período:"
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(70, 9)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(80, 22)
        Me.cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoving.Items.AddRange(New Object() {"Mes", "Rango"})
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(160, 9)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 22)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(280, 9)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 22)
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'cmbmodo
        '
        Me.cmbmodo.Location = New System.Drawing.Point(400, 9)
        Me.cmbmodo.Name = "cmbmodo"
        Me.cmbmodo.Size = New System.Drawing.Size(110, 22)
        Me.cmbmodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodo.Items.AddRange(New Object() {"Completo", "Ventas", "Compras"})
        '
        'BtnMostrar
        '
        Me.BtnMostrar.Location = New System.Drawing.Point(520, 7)
        Me.BtnMostrar.Name = "BtnMostrar"
        Me.BtnMostrar.Size = New System.Drawing.Size(85, 26)
        Me.BtnMostrar.Text = "Mostrar"
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(610, 7)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 26)
        Me.BtnImprimir.Text = "Imprimir"
        '
        'lblperiodo
        '
        Me.lblperiodo.Location = New System.Drawing.Point(705, 12)
        Me.lblperiodo.Name = "lblperiodo"
        Me.lblperiodo.Size = New System.Drawing.Size(260, 20)
        Me.lblperiodo.Text = ""
        '
        'tabs
        '
        Me.tabs.Controls.Add(Me.tpventas)
        Me.tabs.Controls.Add(Me.tpcompras)
        Me.tabs.Controls.Add(Me.tpresumen)
        Me.tabs.Location = New System.Drawing.Point(12, 40)
        Me.tabs.Name = "tabs"
        Me.tabs.Size = New System.Drawing.Size(960, 470)
        Me.tabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'tpventas
        '
        Me.tpventas.Controls.Add(Me.dbventas)
        Me.tpventas.Name = "tpventas"
        Me.tpventas.Text = "Libro de Ventas"
        '
        'tpcompras
        '
        Me.tpcompras.Controls.Add(Me.dbcompras)
        Me.tpcompras.Name = "tpcompras"
        Me.tpcompras.Text = "Libro de Compras"
        '
        'tpresumen
        '
        Me.tpresumen.Controls.Add(Me.dbresumen)
        Me.tpresumen.Name = "tpresumen"
        Me.tpresumen.Text = "Resumen"
        '
        'dbventas
        '
        Me.dbventas.Name = "dbventas"
        Me.dbventas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbventas.ReadOnly = True
        Me.dbventas.AllowUserToAddRows = False
        Me.dbventas.AllowUserToDeleteRows = False
        '
        'dbcompras
        '
        Me.dbcompras.Name = "dbcompras"
        Me.dbcompras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcompras.ReadOnly = True
        Me.dbcompras.AllowUserToAddRows = False
        Me.dbcompras.AllowUserToDeleteRows = False
        '
        'dbresumen
        '
        Me.dbresumen.Name = "dbresumen"
        Me.dbresumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbresumen.ReadOnly = True
        Me.dbresumen.AllowUserToAddRows = False
        Me.dbresumen.AllowUserToDeleteRows = False
        '
        'Libros
        '
        Me.ClientSize = New System.Drawing.Size(984, 522)
        Me.Controls.Add(Me.tabs)
        Me.Controls.Add(Me.lblperiodo)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnMostrar)
        Me.Controls.Add(Me.cmbmodo)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.cmbmoving)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Libros"
        Me.Text = "Libros de Ventas, Compras y Resumen"
        CType(Me.dbventas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbcompras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbresumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabs.ResumeLayout(False)
        Me.tpventas.ResumeLayout(False)
        Me.tpventas.PerformLayout()
        Me.tpcompras.ResumeLayout(False)
        Me.tpcompras.PerformLayout()
        Me.tpresumen.ResumeLayout(False)
        Me.tpresumen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbmodo As System.Windows.Forms.ComboBox
    Friend WithEvents BtnMostrar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents lblperiodo As System.Windows.Forms.Label
    Friend WithEvents tabs As System.Windows.Forms.TabControl
    Friend WithEvents tpventas As System.Windows.Forms.TabPage
    Friend WithEvents tpcompras As System.Windows.Forms.TabPage
    Friend WithEvents tpresumen As System.Windows.Forms.TabPage
    Friend WithEvents dbventas As System.Windows.Forms.DataGridView
    Friend WithEvents dbcompras As System.Windows.Forms.DataGridView
    Friend WithEvents dbresumen As System.Windows.Forms.DataGridView
End Class
