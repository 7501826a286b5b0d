<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Produce
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbFinal = New System.Windows.Forms.ComboBox()
        Me.BtnFormulas = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCantidad = New System.Windows.Forms.TextBox()
        Me.LblUnidad = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbOrigen = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbDestino = New System.Windows.Forms.ComboBox()
        Me.BtnCalcular = New System.Windows.Forms.Button()
        Me.DbComponentes = New System.Windows.Forms.DataGridView()
        Me.LblCosto = New System.Windows.Forms.Label()
        Me.BtnProducir = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbComponentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 18)
        Me.Label1.Text = "Producto final"
        '
        'CmbFinal
        '
        Me.CmbFinal.Location = New System.Drawing.Point(100, 9)
        Me.CmbFinal.Name = "CmbFinal"
        Me.CmbFinal.Size = New System.Drawing.Size(400, 21)
        Me.CmbFinal.TabIndex = 0
        Me.CmbFinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BtnFormulas
        '
        Me.BtnFormulas.Location = New System.Drawing.Point(510, 7)
        Me.BtnFormulas.Name = "BtnFormulas"
        Me.BtnFormulas.Size = New System.Drawing.Size(95, 24)
        Me.BtnFormulas.TabIndex = 1
        Me.BtnFormulas.Text = "&Fórmulas..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 18)
        Me.Label2.Text = "Cantidad"
        '
        'TxtCantidad
        '
        Me.TxtCantidad.Location = New System.Drawing.Point(100, 39)
        Me.TxtCantidad.Name = "TxtCantidad"
        Me.TxtCantidad.Size = New System.Drawing.Size(80, 20)
        Me.TxtCantidad.TabIndex = 2
        Me.TxtCantidad.Text = "1"
        Me.TxtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblUnidad
        '
        Me.LblUnidad.Location = New System.Drawing.Point(186, 42)
        Me.LblUnidad.Name = "LblUnidad"
        Me.LblUnidad.Size = New System.Drawing.Size(50, 18)
        Me.LblUnidad.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(250, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "Insumos de"
        '
        'CmbOrigen
        '
        Me.CmbOrigen.Location = New System.Drawing.Point(322, 39)
        Me.CmbOrigen.Name = "CmbOrigen"
        Me.CmbOrigen.Size = New System.Drawing.Size(130, 21)
        Me.CmbOrigen.TabIndex = 3
        Me.CmbOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(466, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 18)
        Me.Label4.Text = "Producto a"
        '
        'CmbDestino
        '
        Me.CmbDestino.Location = New System.Drawing.Point(534, 39)
        Me.CmbDestino.Name = "CmbDestino"
        Me.CmbDestino.Size = New System.Drawing.Size(130, 21)
        Me.CmbDestino.TabIndex = 4
        Me.CmbDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BtnCalcular
        '
        Me.BtnCalcular.Location = New System.Drawing.Point(676, 37)
        Me.BtnCalcular.Name = "BtnCalcular"
        Me.BtnCalcular.Size = New System.Drawing.Size(80, 24)
        Me.BtnCalcular.TabIndex = 5
        Me.BtnCalcular.Text = "C&alcular"
        '
        'DbComponentes
        '
        Me.DbComponentes.Location = New System.Drawing.Point(12, 70)
        Me.DbComponentes.Name = "DbComponentes"
        Me.DbComponentes.Size = New System.Drawing.Size(836, 360)
        Me.DbComponentes.TabIndex = 6
        Me.DbComponentes.AllowUserToAddRows = False
        Me.DbComponentes.AllowUserToDeleteRows = False
        Me.DbComponentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbComponentes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbComponentes.MultiSelect = False
        Me.DbComponentes.ReadOnly = True
        Me.DbComponentes.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblCosto
        '
        Me.LblCosto.Location = New System.Drawing.Point(400, 438)
        Me.LblCosto.Name = "LblCosto"
        Me.LblCosto.Size = New System.Drawing.Size(448, 18)
        Me.LblCosto.Text = ""
        Me.LblCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblCosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCosto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnProducir
        '
        Me.BtnProducir.Location = New System.Drawing.Point(12, 480)
        Me.BtnProducir.Name = "BtnProducir"
        Me.BtnProducir.Size = New System.Drawing.Size(85, 28)
        Me.BtnProducir.TabIndex = 7
        Me.BtnProducir.Text = "&Producir"
        Me.BtnProducir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(101, 480)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 8
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(190, 480)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 9
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Produce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 520)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbFinal)
        Me.Controls.Add(Me.BtnFormulas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCantidad)
        Me.Controls.Add(Me.LblUnidad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbOrigen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbDestino)
        Me.Controls.Add(Me.BtnCalcular)
        Me.Controls.Add(Me.DbComponentes)
        Me.Controls.Add(Me.LblCosto)
        Me.Controls.Add(Me.BtnProducir)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Produce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Procesos de Producción"
        CType(Me.DbComponentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbFinal As System.Windows.Forms.ComboBox
    Friend WithEvents BtnFormulas As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents LblUnidad As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbDestino As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCalcular As System.Windows.Forms.Button
    Friend WithEvents DbComponentes As System.Windows.Forms.DataGridView
    Friend WithEvents LblCosto As System.Windows.Forms.Label
    Friend WithEvents BtnProducir As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
