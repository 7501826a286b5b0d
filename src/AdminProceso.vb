' Holds the designer-managed half of a Windows Forms form: the controls, tool-strip items and a
' timer are kept as WithEvents fields, and private fields keep values that the form's methods
' share between event handlers. The DesignerGenerated attribute tells Visual Studio that the
' Windows Form Designer owns this part of the class, so the designer may rewrite it when the form
' is edited in the designer. Every field is an instance member, so each open form has its own
' copy.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings
Imports System.Threading
Imports System.Runtime.InteropServices
Imports ZXing
Imports ZXing.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents lets methods bind
    ''' to their events with Handles clauses, and assigning a new object to such a field moves those
    ''' handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents lblserv1 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lblretiroefec As System.Windows.Forms.Label
    Friend WithEvents lblpvpsub As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolStripLabel, ToolStripSeparator and ToolStripMenuItem are ToolStripItem components rather
    ''' than controls, so they are found in their tool strip's Items collection and not in the
    ''' form's Controls collection.
    ''' </summary>
    Friend WithEvents ToolStripLabel34 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalrest As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblmonerest As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel35 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltototrser As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblmoneotre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbli4 As System.Windows.Forms.Label
    Friend WithEvents lblb4 As System.Windows.Forms.Label
    Friend WithEvents lblb5 As System.Windows.Forms.Label
    Friend WithEvents lbli3 As System.Windows.Forms.Label
    Friend WithEvents lbli1 As System.Windows.Forms.Label
    Friend WithEvents lbli2 As System.Windows.Forms.Label
    Friend WithEvents lblexento As System.Windows.Forms.Label
    Friend WithEvents lblb3 As System.Windows.Forms.Label
    Friend WithEvents lblb2 As System.Windows.Forms.Label
    Friend WithEvents lblb1 As System.Windows.Forms.Label
    Friend WithEvents lb5o As System.Windows.Forms.Label
    Friend WithEvents lb5r As System.Windows.Forms.Label
    Friend WithEvents lblstandarcount As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents lbltbb5 As System.Windows.Forms.Label
    Friend WithEvents lbldondevoy As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlrenovar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlentregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnularToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcambiarhabita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbligtf As System.Windows.Forms.Label
    Friend WithEvents lblpvpserv1 As System.Windows.Forms.Label
    Friend WithEvents Lblpvpdesc1 As System.Windows.Forms.Label
    Friend WithEvents tlcronogramareserva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip7 As System.Windows.Forms.ToolStrip
    Friend WithEvents pictreserva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel17 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblidreserva As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnreserva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel20 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblfechareserva As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel13 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblstatusreserva As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TarjetaDeRegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lblaplicaparaigtf As System.Windows.Forms.Label
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, and only while it is enabled and
    ''' the message loop is running, so its handlers can update labels without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblinforma1 As System.Windows.Forms.Label
    Friend WithEvents LblPedido As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents mnuForzar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlFinProcesarTodo As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These fields start at 0 and are read and written only by members of this form.
    ''' </summary>
    Private Page1 As Integer
    Private Toacc As Integer
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private fields above.
    ''' </summary>
    Dim slrow1 As Integer
    Dim slrow2 As Integer
    Dim slrow3 As Integer
    Dim slrow4 As Integer
    ''' <summary>
    ''' Both objects are created by their field initializers when the form is constructed, so there
    ''' is one instance of each per form, and it lives as long as the form does.
    ''' </summary>
    Dim Esther As New Prod_listados
    Dim Amor As New Funcioncitas_Htl
    ''' <summary>
    ''' This starts at 0.0 until code assigns it.
    ''' </summary>
    Dim CostoContornos As Double
    ''' <summary>
    ''' This starts at False for each new form.
    ''' </summary>
    Dim Iscambiado As Boolean
    ''' <summary>
    ''' Declared as Short rather than Boolean, so it can hold more than two states; it starts at 0.
    ''' </summary>
    Dim isAnonimo As Short
End Class
