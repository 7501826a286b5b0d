<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listaClientes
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.chkopcion = New System.Windows.Forms.CheckBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lblcuantos = New System.Windows.Forms.Label()
        Me.BtnSeleccionar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = "Buscar (RIF/CI o nombre):"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(175, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(380, 22)
        '
        'chkopcion
        '
        Me.chkopcion.Location = New System.Drawing.Point(570, 10)
        Me.chkopcion.Name = "chkopcion"
        Me.chkopcion.Size = New System.Drawing.Size(200, 20)
        Me.chkopcion.Text = "Listado de clientes"
        Me.chkopcion.Visible = False
        '
        'db1
        '
        Me.db1.Location = New System.Drawing.Point(12, 40)
        Me.db1.Name = "db1"
        Me.db1.Size = New System.Drawing.Size(760, 380)
        Me.db1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.db1.ReadOnly = True
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.MultiSelect = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'lblcuantos
        '
        Me.lblcuantos.Location = New System.Drawing.Point(12, 430)
        Me.lblcuantos.Name = "lblcuantos"
        Me.lblcuantos.Size = New System.Drawing.Size(400, 20)
        Me.lblcuantos.Text = ""
        Me.lblcuantos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'BtnSeleccionar
        '
        Me.BtnSeleccionar.Location = New System.Drawing.Point(592, 426)
        Me.BtnSeleccionar.Name = "BtnSeleccionar"
        Me.BtnSeleccionar.Size = New System.Drawing.Size(85, 28)
        Me.BtnSeleccionar.Text = "Seleccionar"
        Me.BtnSeleccionar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(687, 426)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'listaClientes
        '
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnSeleccionar)
        Me.Controls.Add(Me.lblcuantos)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.chkopcion)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.BtnCerrar
        Me.Name = "listaClientes"
        Me.Text = "Listado de Clientes"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chkopcion As System.Windows.Forms.CheckBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblcuantos As System.Windows.Forms.Label
    Friend WithEvents BtnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
