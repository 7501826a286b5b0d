<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cuenta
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
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.chkpendientes = New System.Windows.Forms.CheckBox()
        Me.BtnActualizar = New System.Windows.Forms.Button()
        Me.dbcuentas = New System.Windows.Forms.DataGridView()
        Me.lbltotales = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbbanco = New System.Windows.Forms.ComboBox()
        Me.BtnAbonar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.dbcuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Buscar:"
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(75, 9)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.Size = New System.Drawing.Size(300, 22)
        '
        'chkpendientes
        '
        Me.chkpendientes.Location = New System.Drawing.Point(390, 10)
        Me.chkpendientes.Name = "chkpendientes"
        Me.chkpendientes.Size = New System.Drawing.Size(180, 22)
        Me.chkpendientes.Text = "Solo con saldo pendiente"
        Me.chkpendientes.Checked = True
        '
        'BtnActualizar
        '
        Me.BtnActualizar.Location = New System.Drawing.Point(580, 7)
        Me.BtnActualizar.Name = "BtnActualizar"
        Me.BtnActualizar.Size = New System.Drawing.Size(90, 26)
        Me.BtnActualizar.Text = "Actualizar"
        '
        'dbcuentas
        '
        Me.dbcuentas.Location = New System.Drawing.Point(12, 40)
        Me.dbcuentas.Name = "dbcuentas"
        Me.dbcuentas.Size = New System.Drawing.Size(860, 380)
        Me.dbcuentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbcuentas.ReadOnly = True
        Me.dbcuentas.AllowUserToAddRows = False
        Me.dbcuentas.AllowUserToDeleteRows = False
        Me.dbcuentas.MultiSelect = False
        Me.dbcuentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lbltotales
        '
        Me.lbltotales.Location = New System.Drawing.Point(12, 428)
        Me.lbltotales.Name = "lbltotales"
        Me.lbltotales.Size = New System.Drawing.Size(560, 20)
        Me.lbltotales.Text = ""
        Me.lbltotales.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 458)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Banco:"
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'cmbbanco
        '
        Me.cmbbanco.Location = New System.Drawing.Point(65, 455)
        Me.cmbbanco.Name = "cmbbanco"
        Me.cmbbanco.Size = New System.Drawing.Size(260, 22)
        Me.cmbbanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbbanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BtnAbonar
        '
        Me.BtnAbonar.Location = New System.Drawing.Point(592, 452)
        Me.BtnAbonar.Name = "BtnAbonar"
        Me.BtnAbonar.Size = New System.Drawing.Size(100, 28)
        Me.BtnAbonar.Text = "Abonar / Pagar"
        Me.BtnAbonar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(697, 452)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(787, 452)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'Cuenta
        '
        Me.ClientSize = New System.Drawing.Size(884, 490)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnAbonar)
        Me.Controls.Add(Me.cmbbanco)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbltotales)
        Me.Controls.Add(Me.dbcuentas)
        Me.Controls.Add(Me.BtnActualizar)
        Me.Controls.Add(Me.chkpendientes)
        Me.Controls.Add(Me.txtbuscar)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Cuenta"
        Me.Text = "Cuentas por cobrar a clientes"
        CType(Me.dbcuentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents chkpendientes As System.Windows.Forms.CheckBox
    Friend WithEvents BtnActualizar As System.Windows.Forms.Button
    Friend WithEvents dbcuentas As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotales As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbbanco As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAbonar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
