<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpresaS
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
        Me.dbempresas = New System.Windows.Forms.DataGridView()
        Me.ColActual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColServidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSede = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnseleccionar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        CType(Me.dbempresas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dbempresas
        '
        Me.dbempresas.AllowUserToAddRows = False
        Me.dbempresas.AllowUserToDeleteRows = False
        Me.dbempresas.ReadOnly = True
        Me.dbempresas.RowHeadersVisible = False
        Me.dbempresas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbempresas.MultiSelect = False
        Me.dbempresas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColActual, Me.ColEmpresa, Me.ColBase, Me.ColServidor, Me.ColSede})
        Me.dbempresas.Location = New System.Drawing.Point(12, 12)
        Me.dbempresas.Name = "dbempresas"
        Me.dbempresas.Size = New System.Drawing.Size(560, 220)
        Me.dbempresas.TabIndex = 0
        Me.ColActual.HeaderText = ""
        Me.ColActual.Name = "ColActual"
        Me.ColActual.Width = 24
        Me.ColEmpresa.HeaderText = "Empresa"
        Me.ColEmpresa.Name = "ColEmpresa"
        Me.ColEmpresa.Width = 200
        Me.ColBase.HeaderText = "Base de Datos"
        Me.ColBase.Name = "ColBase"
        Me.ColBase.Width = 130
        Me.ColServidor.HeaderText = "Servidor"
        Me.ColServidor.Name = "ColServidor"
        Me.ColServidor.Width = 120
        Me.ColSede.HeaderText = "Sede"
        Me.ColSede.Name = "ColSede"
        Me.ColSede.Width = 60
        '
        'btnseleccionar
        '
        Me.btnseleccionar.Location = New System.Drawing.Point(386, 242)
        Me.btnseleccionar.Name = "btnseleccionar"
        Me.btnseleccionar.Size = New System.Drawing.Size(90, 28)
        Me.btnseleccionar.TabIndex = 1
        Me.btnseleccionar.Text = "Seleccionar"
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(482, 242)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(90, 28)
        Me.btncerrar.TabIndex = 2
        Me.btncerrar.Text = "Cerrar"
        '
        'EmpresaS
        '
        Me.AcceptButton = Me.btnseleccionar
        Me.CancelButton = Me.btncerrar
        Me.ClientSize = New System.Drawing.Size(584, 282)
        Me.Controls.Add(Me.dbempresas)
        Me.Controls.Add(Me.btnseleccionar)
        Me.Controls.Add(Me.btncerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpresaS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selección de Empresa"
        CType(Me.dbempresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dbempresas As System.Windows.Forms.DataGridView
    Friend WithEvents ColActual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColServidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSede As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnseleccionar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class
