' Declares the controls of a Windows Forms window as Friend WithEvents fields, followed by a few
' private integer fields that hold form-level state. The controls include a menu strip, two tool
' strips, nested tab controls with text boxes and labels, a panel with a search box and a button,
' and a data grid. The class is Partial, so it compiles together with any other Partial iServicios
' declarations into one form class. The Imports are grouped in a region and must stay ahead of the
' class declaration.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Imports System.Text
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing
#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Each WithEvents field lets a method with a Handles clause bind to that control's events, and
    ''' assigning a new control to the field moves those bindings to it; Friend makes every control
    ''' reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarPorListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdiciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarYAgregarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarCódigoDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents button2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrevisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btninicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' TabControl1 and the TabControl2 declared further down are separate controls, so each keeps
    ''' its own set of tab pages and its own selected tab.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' These five fields are editable TextBox controls, unlike several fields further down whose
    ''' names start with txt but which are typed as Label.
    ''' </summary>
    Friend WithEvents txtpr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtprecio2 As System.Windows.Forms.TextBox
    Friend WithEvents txtprecio1 As System.Windows.Forms.TextBox
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblutimafecha As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox42 is typed as a Label, not a TextBox, so it only displays text and takes no typing;
    ''' the same holds for txtcostosalidas, txtprosalida, txtcostorealvendido and txtsalidas.
    ''' </summary>
    Friend WithEvents TextBox42 As System.Windows.Forms.Label
    Friend WithEvents txtcostosalidas As System.Windows.Forms.Label
    Friend WithEvents txtprosalida As System.Windows.Forms.Label
    Friend WithEvents txtcostorealvendido As System.Windows.Forms.Label
    Friend WithEvents txtsalidas As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents CancelarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' cmdnuevoaparta is a ToolStripDropDownButton, so clicking it can open a list of menu items
    ''' instead of acting only as a plain button.
    ''' </summary>
    Friend WithEvents cmdnuevoaparta As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Ultimos10MovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñoActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñoAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlprt1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlexport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblquebusca As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' dbhistoric is a DataGridView, which shows data as rows and columns of cells.
    ''' </summary>
    Friend WithEvents dbhistoric As System.Windows.Forms.DataGridView
    Friend WithEvents AvanzadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfectanATodoElInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnldicelo As System.Windows.Forms.Label
    Friend WithEvents lblpciva As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblvtasalocal As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes esnuevo private to the class; as an Int16 it starts at 0 and can
    ''' only hold values from -32768 to 32767.
    ''' </summary>
    Dim esnuevo As Int16
    ''' <summary>
    ''' A single As Integer clause covers all six names, so each is a private 32-bit Integer that
    ''' starts at 0 until code assigns it.
    ''' </summary>
    Dim cory, corx, itemsActuales, maxItems, ItemsImpresos, maximoTotal As Integer
    ''' <summary>
    ''' slrow is another private Integer that starts at 0.
    ''' </summary>
    Dim slrow As Integer

End Class
