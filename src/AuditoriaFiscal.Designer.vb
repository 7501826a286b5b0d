<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditoriaFiscal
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
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.BtnMostrar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbltotales = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnMemoria = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Desde:"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(65, 9)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 22)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(185, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Hasta:"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(238, 9)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 22)
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'BtnMostrar
        '
        Me.BtnMostrar.Location = New System.Drawing.Point(360, 7)
        Me.BtnMostrar.Name = "BtnMostrar"
        Me.BtnMostrar.Size = New System.Drawing.Size(85, 26)
        Me.BtnMostrar.Text = "Mostrar"
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 40)
        Me.db1.Name = "db1"
        Me.db1.Size = New System.Drawing.Size(860, 380)
        Me.db1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.db1.ReadOnly = True
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.MultiSelect = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lbltotales
        '
        Me.lbltotales.Location = New System.Drawing.Point(12, 430)
        Me.lbltotales.Name = "lbltotales"
        Me.lbltotales.Size = New System.Drawing.Size(480, 20)
        Me.lbltotales.Text = ""
        Me.lbltotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(747, 426)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(125, 28)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(617, 426)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(125, 28)
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnMemoria
        '
        Me.BtnMemoria.Location = New System.Drawing.Point(487, 426)
        Me.BtnMemoria.Name = "BtnMemoria"
        Me.BtnMemoria.Size = New System.Drawing.Size(125, 28)
        Me.BtnMemoria.Text = "Memoria fiscal"
        Me.BtnMemoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'AuditoriaFiscal
        '
        Me.ClientSize = New System.Drawing.Size(884, 462)
        Me.Controls.Add(Me.BtnMemoria)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.lbltotales)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.BtnMostrar)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AuditoriaFiscal"
        Me.Text = "Auditoría Fiscal"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnMostrar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotales As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnMemoria As System.Windows.Forms.Button
End Class
