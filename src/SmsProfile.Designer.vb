<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsProfile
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chktodos = New System.Windows.Forms.CheckBox()
        Me.lblcuenta = New System.Windows.Forms.Label()
        Me.dbclientes = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcaracteres = New System.Windows.Forms.Label()
        Me.txtmensaje = New System.Windows.Forms.TextBox()
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txturl = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtremitente = New System.Windows.Forms.TextBox()
        Me.BtnGuardarPerfil = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        CType(Me.dbclientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Size = New System.Drawing.Size(684, 446)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Envío"
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Perfil"
        '
        'chktodos
        '
        Me.chktodos.Name = "chktodos"
        Me.chktodos.Location = New System.Drawing.Point(8, 8)
        Me.chktodos.Size = New System.Drawing.Size(200, 20)
        Me.chktodos.Text = "Marcar todos"
        '
        'lblcuenta
        '
        Me.lblcuenta.Name = "lblcuenta"
        Me.lblcuenta.Location = New System.Drawing.Point(220, 10)
        Me.lblcuenta.Size = New System.Drawing.Size(440, 18)
        '
        'dbclientes
        '
        Me.dbclientes.Name = "dbclientes"
        Me.dbclientes.Location = New System.Drawing.Point(8, 32)
        Me.dbclientes.Size = New System.Drawing.Size(660, 240)
        Me.dbclientes.AllowUserToAddRows = False
        Me.dbclientes.AllowUserToDeleteRows = False
        Me.dbclientes.RowHeadersVisible = False
        Me.dbclientes.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.HeaderText = "Enviar", .Width = 50})
        Me.dbclientes.Columns.Add("dbclientes1", "Código")
        Me.dbclientes.Columns.Add("dbclientes2", "Cliente")
        Me.dbclientes.Columns.Add("dbclientes3", "Teléfono")
        Me.dbclientes.Columns.Add("dbclientes4", "Resultado")
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Mensaje"
        Me.Label1.Location = New System.Drawing.Point(8, 280)
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        '
        'lblcaracteres
        '
        Me.lblcaracteres.Name = "lblcaracteres"
        Me.lblcaracteres.Text = "0 / 160"
        Me.lblcaracteres.Location = New System.Drawing.Point(560, 280)
        Me.lblcaracteres.Size = New System.Drawing.Size(108, 18)
        Me.lblcaracteres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmensaje
        '
        Me.txtmensaje.Name = "txtmensaje"
        Me.txtmensaje.Location = New System.Drawing.Point(8, 300)
        Me.txtmensaje.Size = New System.Drawing.Size(660, 70)
        Me.txtmensaje.Multiline = True
        Me.txtmensaje.MaxLength = 160
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Location = New System.Drawing.Point(566, 378)
        Me.BtnEnviar.Size = New System.Drawing.Size(102, 30)
        Me.BtnEnviar.Text = "Enviar"
        Me.BtnEnviar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Dirección del servicio"
        Me.Label2.Location = New System.Drawing.Point(8, 15)
        Me.Label2.Size = New System.Drawing.Size(140, 18)
        '
        'txturl
        '
        Me.txturl.Name = "txturl"
        Me.txturl.Location = New System.Drawing.Point(150, 12)
        Me.txturl.Size = New System.Drawing.Size(500, 20)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Usuario"
        Me.Label3.Location = New System.Drawing.Point(8, 43)
        Me.Label3.Size = New System.Drawing.Size(140, 18)
        '
        'txtusuario
        '
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Location = New System.Drawing.Point(150, 40)
        Me.txtusuario.Size = New System.Drawing.Size(250, 20)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Clave"
        Me.Label4.Location = New System.Drawing.Point(8, 71)
        Me.Label4.Size = New System.Drawing.Size(140, 18)
        '
        'txtclave
        '
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Location = New System.Drawing.Point(150, 68)
        Me.txtclave.Size = New System.Drawing.Size(250, 20)
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Remitente"
        Me.Label5.Location = New System.Drawing.Point(8, 99)
        Me.Label5.Size = New System.Drawing.Size(140, 18)
        '
        'txtremitente
        '
        Me.txtremitente.Name = "txtremitente"
        Me.txtremitente.Location = New System.Drawing.Point(150, 96)
        Me.txtremitente.Size = New System.Drawing.Size(250, 20)
        '
        'BtnGuardarPerfil
        '
        Me.BtnGuardarPerfil.Name = "BtnGuardarPerfil"
        Me.BtnGuardarPerfil.Location = New System.Drawing.Point(150, 130)
        Me.BtnGuardarPerfil.Size = New System.Drawing.Size(120, 30)
        Me.BtnGuardarPerfil.Text = "Guardar perfil"
        Me.BtnGuardarPerfil.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Location = New System.Drawing.Point(590, 462)
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'SmsProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.TabControl1)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabPage1.Controls.Add(Me.chktodos)
        Me.TabPage1.Controls.Add(Me.lblcuenta)
        Me.TabPage1.Controls.Add(Me.dbclientes)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblcaracteres)
        Me.TabPage1.Controls.Add(Me.txtmensaje)
        Me.TabPage1.Controls.Add(Me.BtnEnviar)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txturl)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtusuario)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtclave)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtremitente)
        Me.TabPage2.Controls.Add(Me.BtnGuardarPerfil)
        Me.Name = "SmsProfile"
        Me.Text = "Envío Masivo de SMS"
        CType(Me.dbclientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chktodos As System.Windows.Forms.CheckBox
    Friend WithEvents lblcuenta As System.Windows.Forms.Label
    Friend WithEvents dbclientes As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcaracteres As System.Windows.Forms.Label
    Friend WithEvents txtmensaje As System.Windows.Forms.TextBox
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txturl As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtremitente As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardarPerfil As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
