' Handles the goods-receiving form: it keeps a grid of received items, totals and colours them,
' and drives the toolbar state from those totals. A new receipt is started by NuewRecepción, which
' can offer to save the current one, clears the form, and then opens a product search, waits for
' manual supplier entry, or imports an encrypted branch file. SumaRecepción is the shared
' recalculation step; clearing, importing and new receipts all end by calling it, so the labels
' and the finish/edit buttons always reflect the grid. Supplier data can be filled from the
' proveedores table by RIF, either typed by the user or taken from an imported header.
Imports System.Math
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the supplier module as a modal dialog, setting its lblaccion to 10 first, unless
    ''' ModMain.FormIsOpenYet reports it already open, in which case only a warning is shown.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If ModMain.FormIsOpenYet("porveedor") = False Then
            proveedor.lblaccion.Text = 10
            proveedor.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de proveedores!", MsgBoxStyle.Exclamation, "Proveedores")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Resets every header and entry field to the default document type and the cash-register date
    ''' and time, then empties the grid.
    ''' </summary>
    Private Sub LimpiarTodo()
        lblstatusret.Text = LoStatusOrdenCompraSTR(0)
        txtrifprov.Text = ""
        txtprov.Text = ""
        txtidprov.Text = ""
        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        txtnumfac.Text = ""
        txtemite.Value = CDate(Main.lblfecaja.Text)
        txtdaterecibe.Text = Main.lblfecaja.Text
        txthora.Text = Main.LblHora.Text
        txttransporte.Text = ""
        lbltipoproducto.Text = ""
        txtsearch.Text = ""
        lblproductos.Text = ""
        txtcant.Text = ""
        txtobservaciones.Text = ""
        lblanotherheads.Text = ""
        lblfeetanother.Text = ""
        lblquanty1.Text = 0
        lblqtyOK.Text = 0
        lbltotalarfail.Text = 0
        ' Calling SumaRecepción on the now empty grid zeroes the totals and disables tlterminar;
        ' tledit stays enabled only if lblrecepnro still holds a number above zero.
        db1.Rows.Clear()
        SumaRecepción()
    End Sub

    ''' <summary>
    ''' Builds the form's fixed lists and columns before LimpiarTodo and Nbuscar run, so the cleared
    ''' fields can select the first document type.
    ''' </summary>
    Private Sub Recepción_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblstatusret.BackColor = ModMain.MyColorDordaBex
        Label4.BackColor = ModMain.MyColorDordaBex
        Label19.Text = ModMain.IDpais.ToString
        Label1.Text = "Sub Total"
        lbltotalarfail.Text = "Total " + IVApais.ToString
        lblqtyOK.Text = "Total"
        lblrecepnro.Text = 0
        lbldate.Text = Main.lblfecaja.Text
        LblMonedaOrden.Text = Mone.ToString
        ' Only the document types at indexes 0, 5, 2 and 3 are offered, in that order.
        cmbtipodoc.Items.Clear()
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(0))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(5))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(2))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(3))
        PrepararColumnas()
        Me.Location = New Point(4, 6)
        lbldate.Text = Main.lblfecaja.Text
        lblsearch.Text = ""
        LimpiarTodo()
        Nbuscar()
        ToolStrip1.Focus()
        ' Origin stock choices are the local stock plus ten numbered deposits, with local stock
        ' preselected.
        Cmborigena.Items.Clear()
        Cmborigena.Text = ""
        Cmborigena.Items.Add("Existencia Local")
        Cmborigena.Items.Add("Deposito 1")
        Cmborigena.Items.Add("Deposito 2")
        Cmborigena.Items.Add("Deposito 3")
        Cmborigena.Items.Add("Deposito 4")
        Cmborigena.Items.Add("Deposito 5")
        Cmborigena.Items.Add("Deposito 6")
        Cmborigena.Items.Add("Deposito 7")
        Cmborigena.Items.Add("Deposito 8")
        Cmborigena.Items.Add("Deposito 9")
        Cmborigena.Items.Add("Deposito 10")
        Cmborigena.Text = "Existencia Local"
        MnuFileFromFilial.Visible = False
        ' The branch-file import menu is shown only when FilialEYes is greater than zero.
        If FilialEYes > 0 Then MnuFileFromFilial.Visible = True
    End Sub
    ''' <summary>
    ''' Passing True makes the text boxes read-only and disables the buttons and pickers; passing
    ''' False does the reverse.
    ''' </summary>
    Public Sub LockFunciones(ByVal truep As Boolean)
        txtrifprov.ReadOnly = truep
        txtprov.ReadOnly = truep
        txtsearch.ReadOnly = truep
        txtnumfac.ReadOnly = truep
        txtcontrolnro.ReadOnly = truep
        txtobservadoc.ReadOnly = truep
        txthora.ReadOnly = truep
        txttransporte.ReadOnly = truep
        txtcant.ReadOnly = truep
        txtobservaciones.ReadOnly = truep
        ' The flag is inverted here because the controls below use Enabled, the opposite sense of
        ' ReadOnly.
        If truep = False Then truep = True Else truep = False
        Button10.Enabled = truep
        lbltipoproducto.Enabled = truep
        Button2.Enabled = truep
        cmbtipodoc.Enabled = truep
        txtemite.Enabled = truep
        txtdaterecibe.Enabled = truep
    End Sub
    ''' <summary>
    ''' Stores the current grid row index in Slrow; Subhacer later reads that stored index rather
    ''' than the current row.
    ''' </summary>
    Private Sub Hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Copies the code in column 1 of the row stored in Slrow into the search box, then calls
    ''' Majoni.
    ''' </summary>
    Private Sub Subhacer()
        If db1.Rows.Count = 0 Then Exit Sub
        txtsearch.Text = db1.Item(1, Slrow).Value
        Majoni()
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        Hacer()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        Hacer()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        Subhacer()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then Subhacer()
    End Sub
    ''' <summary>
    ''' Recalculates totals and row colours over every grid row. Column 0 is the expected quantity
    ''' and column 14 the received one; for example 10 expected and 7 received colours the row pink
    ''' and adds 3 to the shortfall, while 10 and 10 colours it green and adds 10 to the received
    ''' total.
    ''' </summary>
    Friend Sub SumaRecepción()
        tlterminar.Enabled = False
        Dim zz As Integer
        Dim IsRe As Integer = 0
        Dim itemOk As Integer = 0
        Dim itemfail As Integer = 0
        Dim canrecib As Double = 0
        Dim canfail As Double = 0
        Dim canfol As Double = 0
        ' A non-numeric received value is written back as 0, so later CDbl calls on column 14 do
        ' not fail.
        For zz = 0 To db1.Rows.Count - 1
            If IsNumeric(db1(14, zz).Value) = False Then db1(14, zz).Value = 0
            If CDbl(db1(14, zz).Value) >= CDbl(db1(0, zz).Value) Then
                ColorearUnaLinea(db1, zz, Color.LightGreen)
                itemOk += 1
                canrecib = canrecib + CDbl(db1(14, zz).Value)
            Else
                ColorearUnaLinea(db1, zz, Color.LightPink)
                itemfail = itemfail + 1
                canfail = canfail + _
                (CDbl(db1(0, zz).Value) - CDbl(db1(14, zz).Value))
            End If
            canfol = canfol + CDbl(db1(0, zz).Value)
            ' Rows whose column 12 equals 1 are recoloured yellow after the green/pink choice, so
            ' yellow wins, but they still count in the ok or failed totals.
            If Val(db1(12, zz).Value) = 1 Then
                ColorearUnaLinea(db1, zz, Color.LightYellow)
                IsRe = IsRe + 1
            End If
        Next zz
        lblquanty1.Text = canfol
        lblqtyOK.Text = itemOk
        lbltotalarfail.Text = itemfail
        lblqtyfail.Text = canfail
        lblqtyOK.Text = canrecib
        ' Finishing is allowed only when at least one row is fully received and the status is the
        ' first order status; the checks below can disable tledit, and status index 4 also
        ' disables finishing.
        If itemOk > 0 And lblstatusret.Text = LoStatusOrdenCompraSTR(0) Then tlterminar.Enabled = True
        tledit.Enabled = False
        If Val(lblrecepnro.Text) > 0 Then tledit.Enabled = True
        If lblstatusret.Text = LoStatusOrdenCompraSTR(2) Then tledit.Enabled = False
        If lblstatusret.Text = LoStatusOrdenCompraSTR(4) Then tledit.Enabled = False : tlterminar.Enabled = False
        lbltotalarticulos.Text = db1.RowCount
    End Sub

    ''' <summary>
    ''' Returns False when a row already holds this code in column 1 with the same type in column 8;
    ''' an empty code, or a code with no such match, returns True.
    ''' </summary>
    Public Function comprobarCodigO(ByVal ecod As String, ByVal etipol As Short) As Boolean
        Dim x1 As Integer
        Dim ht As Boolean = False
        If ecod = "" Then Return True
        For x1 = 0 To db1.Rows.Count - 1
            If db1(1, x1).Value = ecod And Val(db1(8, x1).Value) = etipol Then ht = True
        Next
        If ht = True Then Return False Else Return True
    End Function
    ''' <summary>
    ''' Writes the same status into column 12 of every row, which SumaRecepción reads to decide the
    ''' yellow colouring.
    ''' </summary>
    Friend Sub RedefinirItems(ByVal nstatus As Short)
        Dim xd As Short
        For xd = 0 To db1.Rows.Count - 1
            db1(12, xd).Value = nstatus
        Next
    End Sub

    ''' <summary>
    ''' Opens the product search as an MDI child of Main, tagged "28" and marked as called from
    ''' Recepcion, only when Button2 is enabled and the product type reads "Producto Existente".
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarToolStripMenuItem.Click
        Dim nmtipo As String
        If Button2.Enabled = False Then Exit Sub
        nmtipo = lbltipoproducto.Text
        If nmtipo = "Producto Existente" Then
            Busqueda.Tag = "28"
            Busqueda.lblllamada.Text = "Recepcion"
            Busqueda.Tladd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        End If
    End Sub
    ''' <summary>
    ''' When the unit is the first unit kind, only digits, backspace and Enter get through. Any
    ''' other unit also allows comma and period, after a typed separator is converted through
    ''' Cambiadecimales.
    ''' </summary>
    Private Sub Txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            Dim keyascvv As Integer = Asc(e.KeyChar)
            If (keyascvv >= 48 And keyascvv <= 57) Or keyascvv = 8 Or keyascvv = Keys.Enter Then
            Else
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Dim kk As Integer = Asc(e.KeyChar)
            If (kk >= 48 And kk <= 57) Or kk = 8 Or kk = Keys.Enter Or kk = Keys.Back _
            Or kk = 44 Or kk = 46 Then
            Else
                e.KeyChar = ChrW(0)
            End If
        End If
        ' Enter, once it has passed the filter, adds the item through Yesadd.
        If e.KeyChar = Chr(Keys.Enter) Then Yesadd()
    End Sub
    Private Sub Clear1()
        lblproductos.Text = ""
        txtcant.Text = ""
        cmbuni.Text = DevUniMedidaStr(0)
        txtcant.Focus()
    End Sub
    ''' <summary>
    ''' auno picks how the new receipt starts: 1 opens the product search with the supplier fields
    ''' locked, 2 waits for a typed supplier RIF, and 3 imports a branch file.
    ''' </summary>
    Private Sub NuewRecepción(ByVal auno As Short)
        Dim simp As Short
        ' The save prompt appears only for a receipt not yet numbered that has grid rows;
        ' answering Yes without a supplier name, or a failed save, leaves the current receipt
        ' untouched.
        If EsMuyNuevo = 1 And db1.RowCount > 0 And Val(lblrecepnro.Text) = 0 Then
            simp = MsgBox("¿Desea guardar los cambios en la Recepción de Mercancía Actual?", _
                  MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Recepción en proceso")
            If simp = MsgBoxResult.Yes Then
                If txtprov.Text = "" Then
                    MsgBox("No puede almacenar una Recepción sin datos del proveedor", _
                    MsgBoxStyle.Exclamation, "Datos incompletos")
                    txtrifprov.Focus()
                    Exit Sub
                End If
                If GuardaRecepcCompraAqui(0) Then
                    MsgBox("¡Recepción Guardada Satisfactoriamente!", MsgBoxStyle.Information, "Recepción en Proceso almacenada")
                Else
                    Exit Sub
                End If
            End If
        End If
        lbltiporecep.Text = "Rcepeción #"
        EsMuyNuevo = 1
        lblrecepnro.Text = 0
        lblordencompra.Text = 0
        lbldate.Text = Main.lblfecaja.Text
        lblstatusret.Text = LoStatusOrdenCompraSTR(0)
        LockFunciones(False)
        lockpanel(False)
        locksearch(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlnew.Enabled = False
        LimpiarTodo()
        SumaRecepción()
        If auno = 1 Then
            tlfind.Enabled = True
            txtrifprov.ReadOnly = True
            txtprov.ReadOnly = True
            Button10.Enabled = False
            tlfind.PerformClick()
        ElseIf auno = 2 Then
            tlfind.Enabled = False
            txtrifprov.Focus()
        ElseIf auno = 3 Then
            tlfind.Enabled = False
            txtrifprov.Focus()
            If ProcesarFilefromFilial() = False Then
                MsgBox("¡No se pudo encontrar la información del archivo de filiales!", MsgBoxStyle.Exclamation, _
                       "Recepción fallida mediante archivo")
                LimpiarTodo()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads a file chosen by the user line by line, decrypting each line with
    ''' Correo.DesEncriptarCadena. Lines starting with "*" fill the header and lines starting with
    ''' "{" each add one grid row; any other line is skipped. Cancelling the dialog or a missing
    ''' file returns False.
    ''' </summary>
    Public Function ProcesarFilefromFilial() As Boolean
        Dim abrir As New OpenFileDialog()
        abrir.Title = "Abrir Archivo de datos a Importar"
        abrir.Filter = "Imp (Archivo Imp) |*.imp|Archivos de filiales .IMP |*.imp"
        If abrir.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return False
        Else
            Dim extfil As String
            Dim dfil As String
            extfil = abrir.FileName()
            Try
                If My.Computer.FileSystem.FileExists(extfil) = False Then
                    Return False
                Else
                    Call LimpiarTodo()
                    db1.Rows.Clear()
                    Dim cade As New System.Text.StringBuilder()
                    ' File number 1 is fixed, so the Catch block can close it by number when any
                    ' line fails to parse.
                    FileOpen(1, extfil, OpenMode.Input)
                    Dim RAD As Correo = New Correo()
                    Do While Not EOF(1)
                        dfil = RAD.DesEncriptarCadena(LineInput(1))
                        cade.Clear()
                        cade.Append(dfil)
                        If Microsoft.VisualBasic.Left(cade.ToString, 1) = "*" Then
                            ' Drops the leading "*" and appends two empty trailing fields before
                            ' splitting on "^". The code reads field 0 as the date, 2 and 3 as
                            ' supplier RIF and name, 6 as the order number, 7 as the currency
                            ' code, and 8 to 10 as document type, invoice and control numbers.
                            Dim afaq() As String = Split(Mid(cade.ToString + "^^", 2), "^")
                            lbldate.Text = afaq(0)
                            txtidprov.Text = 0
                            txtrifprov.Text = afaq(2)
                            txtprov.Text = afaq(3)
                            ' If the RIF is found locally, the lookup overwrites the supplier id,
                            ' name and RIF taken from the file.
                            Call LocalProveedores(afaq(2))
                            ' "FCT" selects document type 0 and "NTE" type 5; any other code falls
                            ' back to type 3.
                            If afaq(8) = "FCT" Then
                                cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
                            ElseIf afaq(8) = "NTE" Then
                                cmbtipodoc.Text = TipoDocCompraGastosSTR(5)
                            Else
                                cmbtipodoc.Text = TipoDocCompraGastosSTR(3)
                            End If
                            txtnumfac.Text = afaq(9)
                            txtcontrolnro.Text = afaq(10)
                            txtemite.Text = afaq(0)
                            txtobservadoc.Text = "Importado desde filial pedido Nro. " + afaq(6)
                            LblMonedaOrden.Text = DevMonedaSTR(Val(afaq(7)))
                            ' The grid columns are rebuilt only when the file's currency differs
                            ' from the local one.
                            If LblMonedaOrden.Text <> Mone.ToString Then
                                PrepararColumnas()
                            End If
                            lblfeetanother.Text = Mid(cade.ToString + "^^", 2)
                        ElseIf Microsoft.VisualBasic.Left(cade.ToString, 1) = "{" Then
                            '...* 0     1      2       3     4    5
                            '...* cant cod   descrip cost pvp  codbar
                            Dim puaf() As String = Split(Mid(cade.ToString, 2), "|!|")
                            Dim ikey = True
                            If ikey = True Then
                                ' Item fields split on "|!|". Field 6 is the unit, used both to
                                ' format the quantity and as column 7. Fields 22, 13, 23 and 25
                                ' fill further columns, columns 12 and 13 start as "0", and the
                                ' received quantity in column 14 starts empty, so SumaRecepción
                                ' sets it to 0. A line with fewer than 26 fields throws and fails
                                ' the whole import.
                                db1.Rows.Add(My_Formati(CDbl(puaf(0)), DevFormatoUnidadINT(puaf(6)), 1), _
                            puaf(1), puaf(2), puaf(5), puaf(22), _
                            My_Formati(CDbl(puaf(3)), decTot, 1), _
                            My_Formati(CDbl(puaf(4)), decTot, 1), _
                            puaf(6), puaf(13), CDbl(puaf(23)), CDbl(puaf(25)), "", "0", "0", "", "")

                            End If
                        End If
                    Loop
                    ' After a full read, editing is enabled and totals are recalculated before
                    ' returning True.
                    FileClose(1)
                    tledit.Enabled = True
                    SumaRecepción()
                    Return True
                End If
            Catch ex As Exception
                FileClose(1)
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Looks up a supplier whose stored RIF, with hyphens removed, equals bfind, so a stored
    ''' "J-1234" matches the input "J1234". On a match the id, name and RIF fields are filled from
    ''' the first row and True is returned.
    ''' </summary>
    Friend Function LocalProveedores(ByVal bfind As String) As Boolean
        ' An empty RIF falls through every branch without a Return, so the function yields False
        ' without touching the database.
        If bfind = "" Then
        ElseIf ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        Else
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select sproid, snombre, srif from proveedores " & _
                    "where replace(srif,'-','') = @rif;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@rif", bfind)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                Dim jaa As Boolean = False
                If MyData.Rows.Count > 0 Then
                    txtidprov.Text = Val(MyData.Rows(0).Item("sproid").ToString)
                    txtprov.Text = MyData.Rows(0).Item("snombre").ToString
                    txtrifprov.Text = MyData.Rows(0).Item("srif").ToString
                    jaa = True
                End If
                ' The connection is closed on both the success and the error path before
                ' returning.
                Call CN_Close(Module1.CoN)
                Return jaa
            Catch ex As Exception
                Call CN_Close(Module1.CoN)
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Enter with a non-empty RIF looks up the supplier; success moves focus to the document type,
    ''' and failure reports it and keeps focus on the RIF box.
    ''' </summary>
    Private Sub Txtrifprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtrifprov.Text = "" Then Exit Sub
            If LocalProveedores(txtrifprov.Text) Then
                cmbtipodoc.Focus()
            Else
                MsgBox("¡No existe el proveedor solicitado con el " + IDpais.ToString + " " + txtrifprov.Text, MsgBoxStyle.Exclamation, "Proveedor no encontrado")
                txtrifprov.Focus()
            End If
        End If
    End Sub
    Private Sub Txtprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbtipodoc.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Selects any existing quantity so that typing replaces it, and highlights the box while it
    ''' has focus; LostFocus restores the normal colour.
    ''' </summary>
    Private Sub Txtcant_GotFocus(sender As Object, e As EventArgs) Handles txtcant.GotFocus
        If txtcant.ReadOnly = True Then Exit Sub
        If txtcant.Text <> "" Then txtcant.SelectionStart = 0 : txtcant.SelectionLength = Len(txtcant.Text)
        txtcant.BackColor = Color.LightGreen
    End Sub
    Private Sub Txtcant_LostFocus(sender As Object, e As EventArgs) Handles txtcant.LostFocus
        txtcant.BackColor = SystemColors.Window
    End Sub

    Private Sub Recepción_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub
End Class
