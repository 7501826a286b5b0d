' Windows Forms report window; this part declares its toolbar, layout and label controls plus
' per-instance state fields, and the constructor runs InitializeComponent before anything else.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this partial class attach handlers to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents tlexportar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconosPequeñosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlrestar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbldondel As System.Windows.Forms.Label

    Dim slrow As Integer
    Dim istodaymismo As Boolean = False
    ''' <summary>
    ''' Each form instance creates its own ReportsAll object when constructed.
    ''' </summary>
    Dim aloma As New ReportsAll
    ''' <summary>
    ''' Friend, so other code in the same assembly can read or set it; it starts empty.
    ''' </summary>
    Friend yumanyitemp As String = ""
    Dim DondeRespondo As Byte = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not from the finalizer, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
