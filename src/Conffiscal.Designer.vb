<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conffiscal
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrpEncabezado = New System.Windows.Forms.GroupBox()
        Me.GrpPie = New System.Windows.Forms.GroupBox()
        Me.txtenc1 = New System.Windows.Forms.TextBox()
        Me.txtpie1 = New System.Windows.Forms.TextBox()
        Me.txtenc2 = New System.Windows.Forms.TextBox()
        Me.txtpie2 = New System.Windows.Forms.TextBox()
        Me.txtenc3 = New System.Windows.Forms.TextBox()
        Me.txtpie3 = New System.Windows.Forms.TextBox()
        Me.txtenc4 = New System.Windows.Forms.TextBox()
        Me.txtpie4 = New System.Windows.Forms.TextBox()
        Me.txtenc5 = New System.Windows.Forms.TextBox()
        Me.txtpie5 = New System.Windows.Forms.TextBox()
        Me.txtenc6 = New System.Windows.Forms.TextBox()
        Me.txtpie6 = New System.Windows.Forms.TextBox()
        Me.txtenc7 = New System.Windows.Forms.TextBox()
        Me.txtpie7 = New System.Windows.Forms.TextBox()
        Me.txtenc8 = New System.Windows.Forms.TextBox()
        Me.txtpie8 = New System.Windows.Forms.TextBox()
        Me.BtnEncabezados = New System.Windows.Forms.Button()
        Me.BtnPies = New System.Windows.Forms.Button()
        Me.GrpOtros = New System.Windows.Forms.GroupBox()
        Me.dtfecha = New System.Windows.Forms.DateTimePicker()
        Me.dthora = New System.Windows.Forms.DateTimePicker()
        Me.BtnFechaHora = New System.Windows.Forms.Button()
        Me.numiva1 = New System.Windows.Forms.NumericUpDown()
        Me.numiva2 = New System.Windows.Forms.NumericUpDown()
        Me.numiva3 = New System.Windows.Forms.NumericUpDown()
        Me.BtnTasas = New System.Windows.Forms.Button()
        Me.BtnMedios = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.numiva1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numiva2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numiva3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpEncabezado.SuspendLayout()
        Me.GrpPie.SuspendLayout()
        Me.GrpOtros.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Impresora:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(85, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(480, 22)
        Me.Label2.Text = ""
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'GrpEncabezado
        '
        Me.GrpEncabezado.Controls.Add(Me.txtenc1)
        Me.GrpEncabezado.Controls.Add(Me.txtenc2)
        Me.GrpEncabezado.Controls.Add(Me.txtenc3)
        Me.GrpEncabezado.Controls.Add(Me.txtenc4)
        Me.GrpEncabezado.Controls.Add(Me.txtenc5)
        Me.GrpEncabezado.Controls.Add(Me.txtenc6)
        Me.GrpEncabezado.Controls.Add(Me.txtenc7)
        Me.GrpEncabezado.Controls.Add(Me.txtenc8)
        Me.GrpEncabezado.Controls.Add(Me.BtnEncabezados)
        Me.GrpEncabezado.Location = New System.Drawing.Point(12, 38)
        Me.GrpEncabezado.Name = "GrpEncabezado"
        Me.GrpEncabezado.Size = New System.Drawing.Size(280, 300)
        Me.GrpEncabezado.Text = "Encabezado"
        '
        'GrpPie
        '
        Me.GrpPie.Controls.Add(Me.txtpie1)
        Me.GrpPie.Controls.Add(Me.txtpie2)
        Me.GrpPie.Controls.Add(Me.txtpie3)
        Me.GrpPie.Controls.Add(Me.txtpie4)
        Me.GrpPie.Controls.Add(Me.txtpie5)
        Me.GrpPie.Controls.Add(Me.txtpie6)
        Me.GrpPie.Controls.Add(Me.txtpie7)
        Me.GrpPie.Controls.Add(Me.txtpie8)
        Me.GrpPie.Controls.Add(Me.BtnPies)
        Me.GrpPie.Location = New System.Drawing.Point(300, 38)
        Me.GrpPie.Name = "GrpPie"
        Me.GrpPie.Size = New System.Drawing.Size(280, 300)
        Me.GrpPie.Text = "Pie de página"
        '
        'txtenc1
        '
        Me.txtenc1.Location = New System.Drawing.Point(10, 20)
        Me.txtenc1.Name = "txtenc1"
        Me.txtenc1.Size = New System.Drawing.Size(260, 22)
        Me.txtenc1.MaxLength = 40
        '
        'txtpie1
        '
        Me.txtpie1.Location = New System.Drawing.Point(10, 20)
        Me.txtpie1.Name = "txtpie1"
        Me.txtpie1.Size = New System.Drawing.Size(260, 22)
        Me.txtpie1.MaxLength = 40
        '
        'txtenc2
        '
        Me.txtenc2.Location = New System.Drawing.Point(10, 50)
        Me.txtenc2.Name = "txtenc2"
        Me.txtenc2.Size = New System.Drawing.Size(260, 22)
        Me.txtenc2.MaxLength = 40
        '
        'txtpie2
        '
        Me.txtpie2.Location = New System.Drawing.Point(10, 50)
        Me.txtpie2.Name = "txtpie2"
        Me.txtpie2.Size = New System.Drawing.Size(260, 22)
        Me.txtpie2.MaxLength = 40
        '
        'txtenc3
        '
        Me.txtenc3.Location = New System.Drawing.Point(10, 80)
        Me.txtenc3.Name = "txtenc3"
        Me.txtenc3.Size = New System.Drawing.Size(260, 22)
        Me.txtenc3.MaxLength = 40
        '
        'txtpie3
        '
        Me.txtpie3.Location = New System.Drawing.Point(10, 80)
        Me.txtpie3.Name = "txtpie3"
        Me.txtpie3.Size = New System.Drawing.Size(260, 22)
        Me.txtpie3.MaxLength = 40
        '
        'txtenc4
        '
        Me.txtenc4.Location = New System.Drawing.Point(10, 110)
        Me.txtenc4.Name = "txtenc4"
        Me.txtenc4.Size = New System.Drawing.Size(260, 22)
        Me.txtenc4.MaxLength = 40
        '
        'txtpie4
        '
        Me.txtpie4.Location = New System.Drawing.Point(10, 110)
        Me.txtpie4.Name = "txtpie4"
        Me.txtpie4.Size = New System.Drawing.Size(260, 22)
        Me.txtpie4.MaxLength = 40
        '
        'txtenc5
        '
        Me.txtenc5.Location = New System.Drawing.Point(10, 140)
        Me.txtenc5.Name = "txtenc5"
        Me.txtenc5.Size = New System.Drawing.Size(260, 22)
        Me.txtenc5.MaxLength = 40
        '
        'txtpie5
        '
        Me.txtpie5.Location = New System.Drawing.Point(10, 140)
        Me.txtpie5.Name = "txtpie5"
        Me.txtpie5.Size = New System.Drawing.Size(260, 22)
        Me.txtpie5.MaxLength = 40
        '
        'txtenc6
        '
        Me.txtenc6.Location = New System.Drawing.Point(10, 170)
        Me.txtenc6.Name = "txtenc6"
        Me.txtenc6.Size = New System.Drawing.Size(260, 22)
        Me.txtenc6.MaxLength = 40
        '
        'txtpie6
        '
        Me.txtpie6.Location = New System.Drawing.Point(10, 170)
        Me.txtpie6.Name = "txtpie6"
        Me.txtpie6.Size = New System.Drawing.Size(260, 22)
        Me.txtpie6.MaxLength = 40
        '
        'txtenc7
        '
        Me.txtenc7.Location = New System.Drawing.Point(10, 200)
        Me.txtenc7.Name = "txtenc7"
        Me.txtenc7.Size = New System.Drawing.Size(260, 22)
        Me.txtenc7.MaxLength = 40
        '
        'txtpie7
        '
        Me.txtpie7.Location = New System.Drawing.Point(10, 200)
        Me.txtpie7.Name = "txtpie7"
        Me.txtpie7.Size = New System.Drawing.Size(260, 22)
        Me.txtpie7.MaxLength = 40
        '
        'txtenc8
        '
        Me.txtenc8.Location = New System.Drawing.Point(10, 230)
        Me.txtenc8.Name = "txtenc8"
        Me.txtenc8.Size = New System.Drawing.Size(260, 22)
        Me.txtenc8.MaxLength = 40
        '
        'txtpie8
        '
        Me.txtpie8.Location = New System.Drawing.Point(10, 230)
        Me.txtpie8.Name = "txtpie8"
        Me.txtpie8.Size = New System.Drawing.Size(260, 22)
        Me.txtpie8.MaxLength = 40
        '
        'BtnEncabezados
        '
        Me.BtnEncabezados.Location = New System.Drawing.Point(10, 262)
        Me.BtnEncabezados.Name = "BtnEncabezados"
        Me.BtnEncabezados.Size = New System.Drawing.Size(260, 28)
        Me.BtnEncabezados.Text = "Programar encabezado"
        '
        'BtnPies
        '
        Me.BtnPies.Location = New System.Drawing.Point(10, 262)
        Me.BtnPies.Name = "BtnPies"
        Me.BtnPies.Size = New System.Drawing.Size(260, 28)
        Me.BtnPies.Text = "Programar pie de página"
        '
        'GrpOtros
        '
        Me.GrpOtros.Controls.Add(Me.dtfecha)
        Me.GrpOtros.Controls.Add(Me.dthora)
        Me.GrpOtros.Controls.Add(Me.BtnFechaHora)
        Me.GrpOtros.Controls.Add(Me.numiva1)
        Me.GrpOtros.Controls.Add(Me.numiva2)
        Me.GrpOtros.Controls.Add(Me.numiva3)
        Me.GrpOtros.Controls.Add(Me.BtnTasas)
        Me.GrpOtros.Controls.Add(Me.BtnMedios)
        Me.GrpOtros.Location = New System.Drawing.Point(12, 345)
        Me.GrpOtros.Name = "GrpOtros"
        Me.GrpOtros.Size = New System.Drawing.Size(568, 95)
        Me.GrpOtros.Text = "Fecha, hora y tasas"
        '
        'dtfecha
        '
        Me.dtfecha.Location = New System.Drawing.Point(10, 24)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.Size = New System.Drawing.Size(110, 22)
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dthora
        '
        Me.dthora.Location = New System.Drawing.Point(130, 24)
        Me.dthora.Name = "dthora"
        Me.dthora.Size = New System.Drawing.Size(100, 22)
        Me.dthora.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dthora.ShowUpDown = True
        '
        'BtnFechaHora
        '
        Me.BtnFechaHora.Location = New System.Drawing.Point(240, 21)
        Me.BtnFechaHora.Name = "BtnFechaHora"
        Me.BtnFechaHora.Size = New System.Drawing.Size(180, 28)
        Me.BtnFechaHora.Text = "Programar fecha y hora"
        '
        'numiva1
        '
        Me.numiva1.Location = New System.Drawing.Point(10, 60)
        Me.numiva1.Name = "numiva1"
        Me.numiva1.Size = New System.Drawing.Size(70, 22)
        Me.numiva1.DecimalPlaces = 2
        Me.numiva1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'numiva2
        '
        Me.numiva2.Location = New System.Drawing.Point(90, 60)
        Me.numiva2.Name = "numiva2"
        Me.numiva2.Size = New System.Drawing.Size(70, 22)
        Me.numiva2.DecimalPlaces = 2
        Me.numiva2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'numiva3
        '
        Me.numiva3.Location = New System.Drawing.Point(170, 60)
        Me.numiva3.Name = "numiva3"
        Me.numiva3.Size = New System.Drawing.Size(70, 22)
        Me.numiva3.DecimalPlaces = 2
        Me.numiva3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'BtnTasas
        '
        Me.BtnTasas.Location = New System.Drawing.Point(250, 57)
        Me.BtnTasas.Name = "BtnTasas"
        Me.BtnTasas.Size = New System.Drawing.Size(130, 28)
        Me.BtnTasas.Text = "Programar tasas"
        '
        'BtnMedios
        '
        Me.BtnMedios.Location = New System.Drawing.Point(390, 57)
        Me.BtnMedios.Name = "BtnMedios"
        Me.BtnMedios.Size = New System.Drawing.Size(170, 28)
        Me.BtnMedios.Text = "Programar medios de pago"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(495, 448)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.Text = "Cerrar"
        '
        'Conffiscal
        '
        Me.ClientSize = New System.Drawing.Size(592, 486)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.GrpOtros)
        Me.Controls.Add(Me.GrpPie)
        Me.Controls.Add(Me.GrpEncabezado)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.BtnCerrar
        Me.Name = "Conffiscal"
        Me.Text = "Configuración de Impresora Fiscal"
        CType(Me.numiva1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numiva2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numiva3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpEncabezado.ResumeLayout(False)
        Me.GrpEncabezado.PerformLayout()
        Me.GrpPie.ResumeLayout(False)
        Me.GrpPie.PerformLayout()
        Me.GrpOtros.ResumeLayout(False)
        Me.GrpOtros.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GrpEncabezado As System.Windows.Forms.GroupBox
    Friend WithEvents GrpPie As System.Windows.Forms.GroupBox
    Friend WithEvents txtenc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie1 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie2 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie3 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie4 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc5 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie5 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc6 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie6 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc7 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie7 As System.Windows.Forms.TextBox
    Friend WithEvents txtenc8 As System.Windows.Forms.TextBox
    Friend WithEvents txtpie8 As System.Windows.Forms.TextBox
    Friend WithEvents BtnEncabezados As System.Windows.Forms.Button
    Friend WithEvents BtnPies As System.Windows.Forms.Button
    Friend WithEvents GrpOtros As System.Windows.Forms.GroupBox
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents dthora As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnFechaHora As System.Windows.Forms.Button
    Friend WithEvents numiva1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numiva2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numiva3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnTasas As System.Windows.Forms.Button
    Friend WithEvents BtnMedios As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
