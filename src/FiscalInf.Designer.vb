<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiscalInf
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
        Me.lblimpresora = New System.Windows.Forms.Label()
        Me.txtdatos = New System.Windows.Forms.TextBox()
        Me.BtnLeer = New System.Windows.Forms.Button()
        Me.BtnFecha = New System.Windows.Forms.Button()
        Me.BtnReporteX = New System.Windows.Forms.Button()
        Me.BtnCierreZ = New System.Windows.Forms.Button()
        Me.GrpMemoria = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.dthasta = New System.Windows.Forms.DateTimePicker()
        Me.BtnMemFechas = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtz1 = New System.Windows.Forms.TextBox()
        Me.txtz2 = New System.Windows.Forms.TextBox()
        Me.BtnMemZetas = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.GrpMemoria.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblimpresora
        '
        Me.lblimpresora.Location = New System.Drawing.Point(12, 9)
        Me.lblimpresora.Name = "lblimpresora"
        Me.lblimpresora.Size = New System.Drawing.Size(460, 22)
        Me.lblimpresora.Text = ""
        Me.lblimpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'txtdatos
        '
        Me.txtdatos.Location = New System.Drawing.Point(12, 36)
        Me.txtdatos.Name = "txtdatos"
        Me.txtdatos.Size = New System.Drawing.Size(300, 150)
        Me.txtdatos.Multiline = True
        Me.txtdatos.ReadOnly = True
        Me.txtdatos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'BtnLeer
        '
        Me.BtnLeer.Location = New System.Drawing.Point(322, 36)
        Me.BtnLeer.Name = "BtnLeer"
        Me.BtnLeer.Size = New System.Drawing.Size(150, 28)
        Me.BtnLeer.Text = "Leer datos"
        '
        'BtnFecha
        '
        Me.BtnFecha.Location = New System.Drawing.Point(322, 68)
        Me.BtnFecha.Name = "BtnFecha"
        Me.BtnFecha.Size = New System.Drawing.Size(150, 28)
        Me.BtnFecha.Text = "Verificar fecha"
        '
        'BtnReporteX
        '
        Me.BtnReporteX.Location = New System.Drawing.Point(322, 100)
        Me.BtnReporteX.Name = "BtnReporteX"
        Me.BtnReporteX.Size = New System.Drawing.Size(150, 28)
        Me.BtnReporteX.Text = "Reporte X"
        '
        'BtnCierreZ
        '
        Me.BtnCierreZ.Location = New System.Drawing.Point(322, 132)
        Me.BtnCierreZ.Name = "BtnCierreZ"
        Me.BtnCierreZ.Size = New System.Drawing.Size(150, 28)
        Me.BtnCierreZ.Text = "Cierre Z"
        '
        'GrpMemoria
        '
        Me.GrpMemoria.Controls.Add(Me.Label1)
        Me.GrpMemoria.Controls.Add(Me.dtdesde)
        Me.GrpMemoria.Controls.Add(Me.dthasta)
        Me.GrpMemoria.Controls.Add(Me.BtnMemFechas)
        Me.GrpMemoria.Controls.Add(Me.Label2)
        Me.GrpMemoria.Controls.Add(Me.txtz1)
        Me.GrpMemoria.Controls.Add(Me.txtz2)
        Me.GrpMemoria.Controls.Add(Me.BtnMemZetas)
        Me.GrpMemoria.Location = New System.Drawing.Point(12, 195)
        Me.GrpMemoria.Name = "GrpMemoria"
        Me.GrpMemoria.Size = New System.Drawing.Size(460, 95)
        Me.GrpMemoria.Text = "Memoria fiscal"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Fechas:"
        '
        'dtdesde
        '
        Me.dtdesde.Location = New System.Drawing.Point(75, 22)
        Me.dtdesde.Name = "dtdesde"
        Me.dtdesde.Size = New System.Drawing.Size(100, 22)
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dthasta
        '
        Me.dthasta.Location = New System.Drawing.Point(185, 22)
        Me.dthasta.Name = "dthasta"
        Me.dthasta.Size = New System.Drawing.Size(100, 22)
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'BtnMemFechas
        '
        Me.BtnMemFechas.Location = New System.Drawing.Point(300, 19)
        Me.BtnMemFechas.Name = "BtnMemFechas"
        Me.BtnMemFechas.Size = New System.Drawing.Size(150, 26)
        Me.BtnMemFechas.Text = "Reporte por fechas"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "Nro. Z:"
        '
        'txtz1
        '
        Me.txtz1.Location = New System.Drawing.Point(75, 57)
        Me.txtz1.Name = "txtz1"
        Me.txtz1.Size = New System.Drawing.Size(100, 22)
        '
        'txtz2
        '
        Me.txtz2.Location = New System.Drawing.Point(185, 57)
        Me.txtz2.Name = "txtz2"
        Me.txtz2.Size = New System.Drawing.Size(100, 22)
        '
        'BtnMemZetas
        '
        Me.BtnMemZetas.Location = New System.Drawing.Point(300, 54)
        Me.BtnMemZetas.Name = "BtnMemZetas"
        Me.BtnMemZetas.Size = New System.Drawing.Size(150, 26)
        Me.BtnMemZetas.Text = "Reporte por Z"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(387, 300)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FiscalInf
        '
        Me.ClientSize = New System.Drawing.Size(484, 340)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.GrpMemoria)
        Me.Controls.Add(Me.BtnCierreZ)
        Me.Controls.Add(Me.BtnReporteX)
        Me.Controls.Add(Me.BtnFecha)
        Me.Controls.Add(Me.BtnLeer)
        Me.Controls.Add(Me.txtdatos)
        Me.Controls.Add(Me.lblimpresora)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.BtnCerrar
        Me.Name = "FiscalInf"
        Me.Text = "Consola de Impresora Fiscal"
        Me.GrpMemoria.ResumeLayout(False)
        Me.GrpMemoria.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblimpresora As System.Windows.Forms.Label
    Friend WithEvents txtdatos As System.Windows.Forms.TextBox
    Friend WithEvents BtnLeer As System.Windows.Forms.Button
    Friend WithEvents BtnFecha As System.Windows.Forms.Button
    Friend WithEvents BtnReporteX As System.Windows.Forms.Button
    Friend WithEvents BtnCierreZ As System.Windows.Forms.Button
    Friend WithEvents GrpMemoria As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnMemFechas As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtz1 As System.Windows.Forms.TextBox
    Friend WithEvents txtz2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnMemZetas As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
