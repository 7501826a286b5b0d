<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class web1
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
        Me.tlatras = New System.Windows.Forms.ToolStripButton()
        Me.tladelante = New System.Windows.Forms.ToolStripButton()
        Me.tlimprimir = New System.Windows.Forms.ToolStripButton()
        Me.tlnavegador = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        Me.lbldireccion = New System.Windows.Forms.ToolStripLabel()
        Me.wbro1 = New web1.NavegadorHtml()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlatras, Me.tladelante, Me.tlimprimir, Me.tlnavegador, Me.tlsalir, Me.lbldireccion})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.tlatras.Name = "tlatras"
        Me.tlatras.Text = "Atrás"
        Me.tladelante.Name = "tladelante"
        Me.tladelante.Text = "Adelante"
        Me.tlimprimir.Name = "tlimprimir"
        Me.tlimprimir.Text = "Imprimir"
        Me.tlnavegador.Name = "tlnavegador"
        Me.tlnavegador.Text = "Abrir en el navegador"
        Me.tlsalir.Name = "tlsalir"
        Me.tlsalir.Text = "Salir"
        Me.lbldireccion.Name = "lbldireccion"
        Me.lbldireccion.ForeColor = System.Drawing.Color.Gray
        '
        'wbro1
        '
        Me.wbro1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbro1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbro1.Name = "wbro1"
        '
        'web1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.wbro1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "web1"
        Me.Text = "Vista HTML"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlatras As System.Windows.Forms.ToolStripButton
    Friend WithEvents tladelante As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlnavegador As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbldireccion As System.Windows.Forms.ToolStripLabel
    Friend WithEvents wbro1 As web1.NavegadorHtml
End Class
