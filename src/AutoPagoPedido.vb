Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the child controls of a Windows Forms window as fields, along with a few private
    ''' values: five prices, an edit flag and two counters. Every control field is Friend and
    ''' WithEvents. Friend lets any code in the same assembly reach the control, and WithEvents lets
    ''' methods of this class attach to the control's events through Handles clauses. Because the
    ''' class is Partial, these fields belong to the same class as its other declarations and can be
    ''' used from them. Nothing here assigns a field, so each control field is Nothing and each
    ''' value field is zero or False until other code sets it.
    ''' </summary>
    Friend WithEvents BtnFacturar As System.Windows.Forms.Button
    Friend WithEvents TblCustomers As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblComantario As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The number-pad panel and the digit buttons below it are declared separately. A
    ''' TableLayoutPanel holds a button only once the button is added to its Controls collection,
    ''' and these declarations alone do not do that.
    ''' </summary>
    Friend WithEvents TlNUmPad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnBUscar As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Five single-letter buttons are declared together here: BtnJ, BtnP, BtnG, BtnE and BtnV. Each
    ''' is an independent WithEvents field, so each needs its own Handles clause or a clause that
    ''' lists several of them.
    ''' </summary>
    Friend WithEvents BtnJ As System.Windows.Forms.Button
    Friend WithEvents BtnP As System.Windows.Forms.Button
    Friend WithEvents BtnG As System.Windows.Forms.Button
    Friend WithEvents BtnE As System.Windows.Forms.Button
    Friend WithEvents BtnV As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The digit buttons are btn0 to btn6, btn8, btn9 and one named nbtn7. Code that refers to that
    ''' key, including a Handles clause, must use nbtn7, since no btn7 field exists.
    ''' </summary>
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents nbtn7 As System.Windows.Forms.Button
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents Pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbsublime As System.Windows.Forms.PictureBox
    Friend WithEvents lblruta As System.Windows.Forms.Label
    Friend WithEvents lblOopciones As System.Windows.Forms.Label
    Friend WithEvents lblDesign As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCodeSelect As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPayfinalDiv As System.Windows.Forms.Label
    Friend WithEvents lblPayFinal As System.Windows.Forms.Label
    Friend WithEvents lblManda As System.Windows.Forms.Label
    ''' <summary>
    ''' db1 and Column6 are declared side by side. A DataGridViewTextBoxColumn shows in a grid only
    ''' after it is added to that grid's Columns collection.
    ''' </summary>
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltipe1 As System.Windows.Forms.Label
    Friend WithEvents lblDefineQty As System.Windows.Forms.Label
    Friend WithEvents lblGarantia As System.Windows.Forms.Label
    Friend WithEvents lbldepartament As System.Windows.Forms.Label
    Friend WithEvents lblsubdep As System.Windows.Forms.Label
    Friend WithEvents lblextrax As System.Windows.Forms.Label
    Friend WithEvents lblubica As System.Windows.Forms.Label
    Friend WithEvents lblexiste As System.Windows.Forms.Label
    Friend WithEvents lblseriales As System.Windows.Forms.Label
    Friend WithEvents lblden As System.Windows.Forms.Label
    Friend WithEvents lblfind8 As System.Windows.Forms.Label
    Friend WithEvents lblfind9 As System.Windows.Forms.Label
    Friend WithEvents lblotracambia As System.Windows.Forms.Label
    Friend WithEvents lblcostos As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its prefix, txtprecio is a Label, so a user cannot type into it, and any value it
    ''' shows is set by code through its Text property.
    ''' </summary>
    Friend WithEvents txtprecio As System.Windows.Forms.Label
    Friend WithEvents lblqtyempaque As System.Windows.Forms.Label
    Friend WithEvents lblutcode As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbEmpaque is also a Label rather than a combo box, so it has no Items list or SelectedIndex
    ''' and can show only a single string.
    ''' </summary>
    Friend WithEvents cmbEmpaque As System.Windows.Forms.Label
    Friend WithEvents lblcom_prod As System.Windows.Forms.Label
    Friend WithEvents lblcolores As System.Windows.Forms.Label
    Friend WithEvents lblelcolor As System.Windows.Forms.Label
    Friend WithEvents lbllatalla As System.Windows.Forms.Label
    Friend WithEvents lblfechalote As System.Windows.Forms.Label
    Friend WithEvents lblnlote As System.Windows.Forms.Label
    Friend WithEvents lbltallas As System.Windows.Forms.Label
    Friend WithEvents lbllote As System.Windows.Forms.Label
    Friend WithEvents lblLimitarPrecio As System.Windows.Forms.Label
    Friend WithEvents lblPedido As System.Windows.Forms.Label
    Friend WithEvents lblTotalVenta As System.Windows.Forms.Label
    Friend WithEvents lblIgtf As System.Windows.Forms.Label
    Friend WithEvents lblb4 As System.Windows.Forms.Label
    Friend WithEvents lbli3 As System.Windows.Forms.Label
    Friend WithEvents lbli1 As System.Windows.Forms.Label
    Friend WithEvents lbli2 As System.Windows.Forms.Label
    Friend WithEvents lblex As System.Windows.Forms.Label
    Friend WithEvents lblb3 As System.Windows.Forms.Label
    Friend WithEvents lblb2 As System.Windows.Forms.Label
    Friend WithEvents lblb1 As System.Windows.Forms.Label
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents TlMenos As System.Windows.Forms.Button
    Friend WithEvents tlMas As System.Windows.Forms.Button
    Friend WithEvents TlAdd As System.Windows.Forms.Button
    Friend WithEvents TableAllP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblDescartar As System.Windows.Forms.Label
    Friend WithEvents lblPagar As System.Windows.Forms.Label
    Friend WithEvents lblBusqueda As System.Windows.Forms.Label
    Friend WithEvents lblCountIn As System.Windows.Forms.Label
    Friend WithEvents TblPagos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblPagadoE As System.Windows.Forms.Label
    Friend WithEvents LblFaltaE As System.Windows.Forms.Label
    Friend WithEvents LblPagadoEDIV As System.Windows.Forms.Label
    Friend WithEvents LblFaltaEDIV As System.Windows.Forms.Label
    Friend WithEvents BtnAddMedios As System.Windows.Forms.Button
    ''' <summary>
    ''' DbPagos is a second DataGridView, separate from db1, and each grid keeps its own rows and
    ''' columns.
    ''' </summary>
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
    Friend WithEvents LblPagadoDev As System.Windows.Forms.Label
    Friend WithEvents LblFalta As System.Windows.Forms.Label
    Friend WithEvents lblpgo As System.Windows.Forms.Label
    ''' <summary>
    ''' Plock is a plain Panel. When a container is hidden or disabled, the controls placed inside
    ''' it are hidden or disabled along with it.
    ''' </summary>
    Friend WithEvents Plock As System.Windows.Forms.Panel
    Friend WithEvents lbllinka As System.Windows.Forms.Label
    Friend WithEvents LblContribuyente As System.Windows.Forms.Label
    Friend WithEvents LblIdentifica As System.Windows.Forms.Label
    Friend WithEvents LblJuridico As System.Windows.Forms.Label
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCrearNUevo As System.Windows.Forms.Button
    Friend WithEvents lblResoluc As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' From here the type is written unqualified. It still has to resolve to the Windows Forms
    ''' Label, which the Imports line at the top of this file does not provide.
    ''' </summary>
    Friend WithEvents lblTasaCool As Label
    ''' <summary>
    ''' These labels follow the same Friend WithEvents pattern as the fully qualified declarations
    ''' above, and only the spelling of the type differs.
    ''' </summary>
    Friend WithEvents lblporser As Label
    Friend WithEvents Lblprd As Label
    Friend WithEvents lblTipoPlace As Label
    Friend WithEvents lblNroPlace As Label
    Friend WithEvents LblMesname As Label
    Friend WithEvents LblDesc1 As Label
    Friend WithEvents lblserv1 As Label
    Friend WithEvents lblmidesc As Label
    Friend WithEvents lblmiserv As Label
    Friend WithEvents lblCuentaNumero As Label
    Friend WithEvents lblidDisc As Label

    ''' <summary>
    ''' Double is binary floating point, so amounts such as 0.1 are not held exactly. For example
    ''' 0.1 + 0.2 = 0.3 evaluates False, so money totals compared with = can miss by a tiny
    ''' fraction.
    ''' </summary>
    Dim IPrecio1 As Double
    ''' <summary>
    ''' Dim at class level makes a field Private. IPrecio1 through IPrecio5 can therefore be read
    ''' and set only inside this class, including its other partial parts, unlike the Friend control
    ''' fields.
    ''' </summary>
    Dim IPrecio2 As Double
    Dim IPrecio3 As Double
    Dim IPrecio4 As Double
    Dim IPrecio5 As Double
    ''' <summary>
    ''' isEdit holds False until some code assigns it, so a check on it before then sees False.
    ''' </summary>
    Dim isEdit As Boolean
    ''' <summary>
    ''' Both start at 0 until assigned.
    ''' </summary>
    Dim ficha1 As Integer
    ''' <summary>
    ''' fichaMaxItems is a 32-bit Integer. Under Visual Basic's default integer overflow checking,
    ''' arithmetic that goes past 2,147,483,647 throws an OverflowException rather than wrapping
    ''' around.
    ''' </summary>
    Dim fichaMaxItems As Integer

End Class
