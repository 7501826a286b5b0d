Imports System.Data.SqlClient 'libreria para sql
Imports System.IO 'libreria para control de archivos
Imports System.Net.Mail
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Drawing.Image

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the controls of the Pagos form as Friend WithEvents fields, so code anywhere in the
    ''' assembly can reach them and methods can bind to their events with Handles clauses. Because
    ''' the class carries the DesignerGenerated attribute, the Windows Forms designer maintains
    ''' these declarations.
    ''' </summary>
    Friend WithEvents pnlinternacional As System.Windows.Forms.Panel
    Friend WithEvents btninternacional As System.Windows.Forms.Button
    Friend WithEvents lblinternacional As System.Windows.Forms.Label
    ''' <summary>
    ''' Under WithEvents, assigning a new control to a field such as this one moves every Handles
    ''' binding to the new object, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents pnlerrorpagos As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents mnumedio11 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are seven separate labels rather than an array, so each must be referenced by its own
    ''' name, and renaming one here means renaming every use of it.
    ''' </summary>
    Friend WithEvents lbldet_otrnacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_internacional As System.Windows.Forms.Label
    Friend WithEvents lbldet_pmovil As System.Windows.Forms.Label
    Friend WithEvents lbldet_tdebit As System.Windows.Forms.Label
    Friend WithEvents lbldet_cheques As System.Windows.Forms.Label
    Friend WithEvents lbldet_especial As System.Windows.Forms.Label
    Friend WithEvents lbldet_tcredit As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckedChanged handler bound with Handles to this check box runs on every toggle,
    ''' including toggles made from code.
    ''' </summary>
    Friend WithEvents chkcalcularigt As System.Windows.Forms.CheckBox
    Friend WithEvents LblHuespedName As System.Windows.Forms.Label
    Friend WithEvents LblHUespedci As System.Windows.Forms.Label
    Friend WithEvents OpcionesDeBusquedaDeClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorRIFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorMembresíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A TextChanged handler bound to this text box runs on every keystroke, so any lookup tied to
    ''' it runs once per character typed.
    ''' </summary>
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox
    Friend WithEvents LblPordonde As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LblIdMembresia As System.Windows.Forms.Label
    Friend WithEvents LblAplicableIgtf As System.Windows.Forms.Label
    Friend WithEvents LblPedidoNro As System.Windows.Forms.Label
    Friend WithEvents LblUltimoPago As System.Windows.Forms.Label
    Friend WithEvents LblPropinaB As System.Windows.Forms.Label
    Friend WithEvents LblPropinaA As System.Windows.Forms.Label
    ''' <summary>
    ''' Like every field here, this panel is Nothing until a control is assigned to it, and Friend
    ''' access lets other forms in the assembly reach it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' This field is Private and starts at 0. As a Byte it cannot hold negative values or values
    ''' above 255.
    ''' </summary>
    Dim SienlaceVpos As Byte

End Class
