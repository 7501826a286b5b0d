Imports MySql.Data.MySqlClient
Imports System.IO
Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    'Ordenes de Compra!
    Private Sub PrepararColumnas()
        ' Rebuilding the columns also discards every row, so this must run before items are
        ' loaded; AbrirRecepciones adds rows with sixteen values in exactly this column order, and
        ' Yesadd writes to columns 14 and 15 by index, so reordering here breaks both.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Cantidad")
        db1.Columns.Add(1, "Código")
        db1.Columns.Add(2, "Descripción")
        ' The tax and cost headers are built from IVApais and from LblMonedaOrden at call time, so
        ' the currency label should be set before this runs or the headers show the old currency.
        db1.Columns.Add(3, IVApais.ToString)
        db1.Columns.Add(4, "Presentación")
        db1.Columns.Add(5, "Costo " + LblMonedaOrden.Text)
        db1.Columns.Add(6, "Sub Total " + LblMonedaOrden.Text)
        db1.Columns.Add(7, "Tipo")
        db1.Columns.Add(8, "CCE")
        db1.Columns.Add(9, "Qty")
        db1.Columns.Add(10, "VTax")
        db1.Columns.Add(11, "Empty")
        db1.Columns.Add(12, "PR")
        db1.Columns.Add(13, "check")
        db1.Columns.Add(14, "Diferencia")
        db1.Columns.Add(15, "Ubicación")
        'Formato ---Cantidades---
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(8).Width = 80
        db1.Columns(2).Width = 200
        db1.Columns(2).Width = 200
        'Datos ocultos
        db1.Columns(8).Visible = False
        db1.Columns(9).Visible = False
        db1.Columns(10).Visible = False
        db1.Columns(11).Visible = False
        db1.Columns(12).Visible = False
        ' SumaRecepción runs on the now-empty grid, so the totals it shows reflect no items.
        db1.Rows.Clear()
        SumaRecepción()
    End Sub
    ''' <summary>
    ''' Confirms a received quantity for the product that Majoni last located. Each early Exit
    ''' Function returns the Boolean default False and leaves the input fields as they are so the
    ''' user can correct them.
    ''' </summary>
    Private Function Yesadd() As Boolean
        If lblproductos.Text = "" Then Exit Function
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Focus()
            Exit Function
        End If
        ' A zero quantity gets a warning naming the unit from cmbuni; non-numeric text was already
        ' sent back to txtcant silently above.
        If CDbl(txtcant.Text) = 0 Then
            MsgBox("¿Olvidaste definir la cantidad en " + cmbuni.Text + "?", MsgBoxStyle.Exclamation, "Cantidad Inválida")
            txtcant.Focus()
            Exit Function
        End If
        Dim I As Integer
        Dim nfound As Boolean = False

        ' Only the row whose code matches and whose index equals Slselect is updated. If the same
        ' code appears twice, only the row EncontrarEnOC found first, which it stored in Slselect,
        ' receives the count and location.
        For I = 0 To db1.RowCount - 1
            If (Trim(txtsearch.Text.ToUpper) = CStr(db1.Item(1, I).Value).ToUpper) And (Slselect = I) Then
                db1.Item(14, I).Value = CDbl(txtcant.Text) 'me alacena la cantidad del segundo para sacar la diferencia.
                db1.Item(15, I).Value = Cmborigena.Text 'UBICACION
            End If
        Next
        ' The product fields and search box are cleared and focus returns to search, ready for the
        ' next scan; totals are then recomputed from the grid.
        Clear1()
        txtsearch.Clear()
        txtsearch.Focus()
        SumaRecepción()
        Return nfound
    End Function

    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Enter (character 13) starts the lookup. Single quotes are removed first, and an empty
        ' result does nothing.
        If e.KeyChar = Chr(13) Then
            txtsearch.Text = Replace(txtsearch.Text, "'", "")
            If txtsearch.Text = "" Then Exit Sub
            Majoni()
        End If
    End Sub
    ''' <summary>
    ''' Two lookups add different weights so one number shows which succeeded: 1 for a match in the
    ''' order grid and 10 for a match in the products table. For example, a code in both gives 1 +
    ''' 10 = 11 and unlocks quantity entry; 1 or 10 alone shows which side is missing; 0 resets the
    ''' product fields and Slselect.
    ''' </summary>
    Sub Majoni()
        '1 found in Orden de compra
        '10 found in directory!
        Dim nFOundInst As Short = 0
        ' The quantity, weight menu and location inputs are locked before the save check, so if
        ' saving is disabled the method leaves them locked.
        txtcant.Enabled = False
        mnuincluirpeso.Enabled = False
        Cmborigena.Enabled = False

        If Not tlsave.Enabled Then Exit Sub
        If EncontrarEnOC(txtsearch.Text) = True Then nFOundInst += 1
        If BuscarPorProductosOC(txtsearch.Text) = True Then nFOundInst += 10
        If nFOundInst = 11 Then
            txtcant.Enabled = True
            mnuincluirpeso.Enabled = True
            Cmborigena.Enabled = True
            txtcant.Focus()
        ElseIf nFOundInst = 1 Then
            MsgBox("¡Código encontrado en la Orden de compra mas no en el Inventario!", MsgBoxStyle.Exclamation, "Debe existir el producto en el Inventario")
        ElseIf nFOundInst = 10 Then
            MsgBox("¡Código encontrado en el Inventario mas no en la Orden de compra!", MsgBoxStyle.Exclamation, "Debe existir el producto en la Orden de compra")
        Else
            LimpiarCamposProd()
            Slselect = 0
            txtsearch.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Linear, case-insensitive scan of db1 column 1 (Código). The search text is trimmed but the
    ''' cell value is not. On the first match its row index goes into Slselect, which Yesadd relies
    ''' on later.
    ''' </summary>
    Function EncontrarEnOC(ncode As String) As Boolean
        Dim fou1 As Integer
        Dim nFound As Boolean = False
        For fou1 = 0 To db1.RowCount - 1
            If Trim(ncode.ToUpper) = CStr(db1.Item(1, fou1).Value).ToUpper Then
                nFound = True
                Slselect = fou1
                Exit For
            End If
        Next
        Return nFound
    End Function
    ''' <summary>
    ''' Loads one product by exact code with a parameterized query. The labels are cleared first and
    ''' then filled from the first returned row. If the connection cannot be opened, Exit Function
    ''' returns False.
    ''' </summary>
    Friend Function BuscarPorProductosOC(bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable 'Allocated in Memory!
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pcostoreal, pempaque, pmedida, pmedempaque, piva, pden,pmoneydif FROM productos where pcode=@pcode;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            LimpiarCamposProd()
            Dim nvalid As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblsearch.Text = MyData.Rows(0).Item("pcode").ToString.ToUpper
                lblproductos.Text = MyData.Rows(0).Item("pdescribe").ToString.ToUpper
                cmbuni.Text = MyData.Rows(0).Item("pmedida").ToString
                lblqtyempaque.Text = Reemplazardecimales(MyData.Rows(0).Item("pempaque").ToString)
                nvalid = True
                ' A pden value of 1 marks a product the message calls composite. Such products are
                ' refused, and the labels just filled are cleared again.
                If Val(MyData.Rows(0).Item("pden").ToString) = 1 Then
                    MsgBox("¡No puede incluir un producto Compuesto a una Recepción de Mercancía!", MsgBoxStyle.Exclamation, "Producto Inválido")
                    nvalid = False
                    LimpiarCamposProd()
                End If
            End If
            ' The connection is closed on the success path and in the Catch block; any exception
            ' returns False.
            CN_Close(CoN)
            Return nvalid
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Sub LimpiarCamposProd()
        lblsearch.Text = ""
        lblproductos.Text = ""
        ' Assigning the number 0 to a Text property stores the string "0".
        lblqtyempaque.Text = 0
        cmbuni.Text = ""
        lbltipoproducto.Text = ""
    End Sub
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        ' Setting the reception and order numbers to 0 makes the next save treat the form as a new
        ' reception, because GuardaRecepcCompraAqui allocates a number whenever this label is 0.
        lblrecepnro.Text = 0
        lblordencompra.Text = 0
        lockpanel(True)
        LockFunciones(True)
        locksearch(True)
        LimpiarTodo()
        tlfind.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tlnew.Enabled = True
        ' Tledit_Click exits when EsMuyNuevo is 1, so resetting it to 0 lets a reception opened
        ' later be edited.
        EsMuyNuevo = 0

        Nbuscar()
        SumaRecepción()
    End Sub
    ''' <summary>
    ''' There is no declared return type, so the result is an Object and callers convert it with
    ''' CBool. The date label is refreshed from Main before anything is written, so it is used for
    ''' both the database header and the stored date.
    ''' </summary>
    Function GuardaRecepcCompraAqui(nstatush As Short)

        lbldate.Text = Main.lblfecaja.Text
        Dim foldera As String = RutaMain.ToString + EmpFolder + "RecpMer\"
        If My.Computer.FileSystem.DirectoryExists(foldera) = False Then My.Computer.FileSystem.CreateDirectory(foldera)
        ' With number 0, a new number comes from AumentarNumbers and a header is created through
        ' CrearOrdenesOCandMore with type 1. Otherwise the existing ordencyr row with otipo=1 and
        ' that oidlist is updated in place.
        If Val(lblrecepnro.Text) = 0 Then
            lblrecepnro.Text = AumentarNumbers("s"c)
            'can see its time to save the head of the order!
            CrearOrdenesOCandMore(1, Val(lblrecepnro.Text), lbldate.Text, Val(txtidprov.Text), txtrifprov.Text, txtprov.Text, 0, nstatush, TipoDocCompraGastosINT(cmbtipodoc.Text))
        Else
            'modifing order:
            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then
                Try
                    MyCommand.Connection = CoN
                    MyCommand.CommandText = "update ordencyr Set odate=@odate,oidprov=@oidprov,orifprov=@orifprov,onombreprov=@onombreprov,omoneda=@omoneda,ostatus=@ostatus,oidea=@oidea where otipo=1 and oidlist=@oidlist;"
                    MyCommand.Parameters.Clear()
                    MyCommand.Parameters.AddWithValue("@odate", FechaFormatedYMD(lbldate.Text))
                    MyCommand.Parameters.AddWithValue("@oidprov", Val(txtidprov.Text))
                    MyCommand.Parameters.AddWithValue("@orifprov", Replace(txtrifprov.Text, "'", ""))
                    ' The supplier name has single quotes removed and is then cut to its first 70
                    ' characters before it is stored.
                    MyCommand.Parameters.AddWithValue("@onombreprov", Microsoft.VisualBasic.Left(Replace(txtprov.Text, "'", ""), 70))
                    MyCommand.Parameters.AddWithValue("@omoneda", DevMonedaID(LblMonedaOrden.Text))
                    MyCommand.Parameters.AddWithValue("@ostatus", nstatush)
                    MyCommand.Parameters.AddWithValue("@oidea", TipoDocCompraGastosINT(cmbtipodoc.Text))
                    MyCommand.Parameters.AddWithValue("@oidlist", Val(lblrecepnro.Text))
                    MyCommand.ExecuteNonQuery()
                    MyCommand.Parameters.Clear()
                    CN_Close(CoN)
                Catch ex As Exception
                    MyCommand.Parameters.Clear()
                    ' An update error is caught here, and the receipt file below is not written.
                    CN_Close(CoN)
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Return False
                End Try
            Else
                ' If the connection cannot be opened, the method returns False before the header
                ' string is built.
                Return False
            End If
        End If
        ' Fifteen fields are joined with ^ in a fixed order. AbrirRecepciones reads them back by
        ' position 0 to 14, so both methods must keep the same order. The reception number is
        ' passed through Val, so a label like "12" is written as 12.
        Dim headera As String = CStr(Val(lblrecepnro.Text)) + "^" + CStr(txtdaterecibe.Value) + "^" + txtidprov.Text + "^" + txtrifprov.Text + "^" + txtprov.Text + "^" + txtobservadoc.Text + "^" + cmbtipodoc.Text + "^" + txtnumfac.Text + "^" + CStr(txtemite.Value) + "^" + txthora.Text + "^" + txttransporte.Text + "^" + txtobservaciones.Text + "^" + txtcontrolnro.Text + "^" + nstatush.ToString + "^" + CStr(Val(lblordencompra.Text))
        ' Produces ^0^^^^: a zero in the second slot and empty slots after it.
        Dim headerb As String = "^" + 0.ToString + "^" + "^" + "^" + "^" 'Pienso mandar datos extras en las demas posiciones!
        Dim nStatusDoC As Short = 0
        ' Items are redefined with status 4 only when the document status is 4; every other status
        ' passes 0.
        If nstatush = 4 Then nStatusDoC = 4
        RedefinirItems(nStatusDoC)
        Return GuardaOrdenCompraoRecepction(1, db1, Val(lblrecepnro.Text), headera, headerb, lblfeetanother.Text, lblanotherheads.Text)
    End Function

    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        ' The checks run in order: supplier first, then items, then whether an order-based
        ' reception has its order number. Only the first failing check is reported, and focus
        ' moves to a field for that case.
        If txtprov.Text = "" Then
            MsgBox("No puede almacenar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus() : Exit Sub
        ElseIf db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Recepción sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            lbltipoproducto.Focus() : Exit Sub
        ElseIf lbltiporecep.Text = "Rcepeción con OC #" And Val(lblordencompra.Text) = 0 Then
            MsgBox("No puede almacenar una Recepción con Orden de Compra sin definir la misma!", MsgBoxStyle.Exclamation, "Falta orden de Compra")
            txtprov.Focus() : Exit Sub
        Else
            ' The save uses status 0. On success the reception is reloaded from its saved file
            ' using the number, so the form shows what was stored before the panels are locked
            ' again.
            If CBool(GuardaRecepcCompraAqui(0)) Then
                lbldate.Text = Main.lblfecaja.Text
                AbrirRecepciones(CStr(Val(lblrecepnro.Text)), LblMonedaOrden.Text)
                lockpanel(True)
                LockFunciones(True)
                locksearch(True)
                tlfind.Enabled = False
                tlsave.Enabled = False
                tlcancel.Enabled = False
                tlnew.Enabled = True
                EsMuyNuevo = 0
                Nbuscar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a saved reception from RecpMer\&lt;number&gt;.Ddo under RutaMain and EmpFolder. It
    ''' returns False when the file does not exist. When the file is present, the form and grid are
    ''' cleared before reading.
    ''' </summary>
    Friend Function AbrirRecepciones(enfile As String, Nmomenda As String) As Boolean
        Dim foldera As String = RutaMain.ToString + EmpFolder + "RecpMer\"
        If My.Computer.FileSystem.DirectoryExists(foldera) = False Then My.Computer.FileSystem.CreateDirectory(foldera)
        If My.Computer.FileSystem.FileExists(foldera + enfile + ".Ddo") = False Then Return False
        Try
            LimpiarTodo() : db1.Rows.Clear()
            Dim nGestiones As String = ""
            Dim recivedLine As New Text.StringBuilder
            ' File unit 1 is fixed here. It is closed both after the loop and in the Catch block,
            ' so an error while reading still releases it.
            FileOpen(1, foldera + enfile + ".Ddo", OpenMode.Input)
            Do Until EOF(1) = True
                Dim vecdatos(20) As String
                recivedLine.Length = 0
                recivedLine.Append(LineInput(1))
                ' Lines are sorted by their first character: * holds the header, ~ lines are
                ' skipped, and { holds one item row. Any other line is ignored.
                If Microsoft.VisualBasic.Left(recivedLine.ToString, 1) = "*" Then
                    ' The leading * is dropped and ^^ is appended, adding two empty trailing
                    ' fields to what Split returns. Split replaces the 21-element array, so
                    ' indexes up to 14 exist only if the line has enough fields.
                    vecdatos = Split(Mid(recivedLine.ToString + "^^", 2), "^")
                    lblrecepnro.Text = Val(vecdatos(0))
                    txtdaterecibe.Value = vecdatos(1)
                    txtidprov.Text = vecdatos(2)
                    txtrifprov.Text = vecdatos(3)
                    txtprov.Text = vecdatos(4)
                    txtobservadoc.Text = vecdatos(5)
                    cmbtipodoc.Text = vecdatos(6)
                    txtnumfac.Text = vecdatos(7)
                    txtemite.Value = vecdatos(8)
                    txthora.Text = vecdatos(9)
                    txttransporte.Text = vecdatos(10)
                    txtobservaciones.Text = vecdatos(11)
                    txtcontrolnro.Text = vecdatos(12)
                    lblstatusret.Text = LoStatusOrdenCompraSTR(Val(vecdatos(13)))
                    lblordencompra.Text = Val(vecdatos(14))
                    ' The currency label takes the value passed in by the caller, not a value from
                    ' the file, and only when a header line is read.
                    LblMonedaOrden.Text = Nmomenda
                ElseIf Microsoft.VisualBasic.Left(recivedLine.ToString, 1) = "~" Then
                Else
                    If Microsoft.VisualBasic.Left(recivedLine.ToString, 1) = "{" Then
                        ' Eight tabs are appended so short item lines still split into enough
                        ' fields; for example, a line ending after the location field gains only
                        ' empty trailing entries.
                        vecdatos = Split(Mid(recivedLine.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, 2), vbTab)
                        ' When the Diferencia field is not numeric, the ordered quantity in field
                        ' 0 is copied into it, so the difference starts equal to what was ordered.
                        If Not IsNumeric(vecdatos(14)) Then vecdatos(14) = vecdatos(0) '*****dejar los productos aprobados! en caso q falle el proveedor!****
                        ' The quantity and Diferencia are formatted with the unit format for the
                        ' Tipo field (7). Cost and subtotal use decTot. Fields 9 and 10 become
                        ' Doubles and field 12 goes through Val; CDbl throws on non-numeric text,
                        ' which lands in the Catch block and returns False.
                        db1.Rows.Add(My_Formati(CDbl(vecdatos(0)), DevFormatoUnidadINT(vecdatos(7)), 1), vecdatos(1), vecdatos(2), vecdatos(3), vecdatos(4), My_Formati(CDbl(vecdatos(5)), decTot, 1), My_Formati(CDbl(vecdatos(6)), decTot, 1), vecdatos(7), vecdatos(8), CDbl(vecdatos(9)), CDbl(vecdatos(10)), vecdatos(11), Val(vecdatos(12)), vecdatos(13), My_Formati(CDbl(vecdatos(14)), DevFormatoUnidadINT(vecdatos(7)), 1), vecdatos(15))
                    End If
                End If
            Loop
            FileClose(1)
            ' nGestiones is always empty here, so the title shows only the reception number.
            Text = "Recepción de Merccancía Número # " + lblrecepnro.Text + nGestiones
            SumaRecepción()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Sub lockpanel(fc As Boolean)
        ToolStrip2.Enabled = fc
    End Sub

    Sub locksearch(fc As Boolean)
        txtsearch.ReadOnly = fc
    End Sub

    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        ' Editing is refused for a form marked as new and for one with no saved number.
        If EsMuyNuevo = 1 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then Exit Sub
        ' For status 2 the edit button is disabled, but the method still continues to the prompt
        ' below.
        If lblstatusret.Text = LoStatusOrdenCompraSTR(2) Then tledit.Enabled = False
        ' Any status other than status 0 needs confirmation: MsgBox returns 7 for No, which
        ' cancels. After that, Seguro and the HRespA flag must both allow it. Status 0 goes
        ' straight to editing.
        If lblstatusret.Text <> LoStatusOrdenCompraSTR(0) Then
            Dim qans As Short = MsgBox("¿Desea Modificar la información de esta Recepción de Compra?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar Recepción de Compra")
            If qans = 7 Then Exit Sub
            Seguro(117, "Editando Recepción de Compra #" + lblrecepnro.Text) 'Siempre avisarle!!!****
            If HRespA = False Then Exit Sub
        End If 'solo tengo q definirle a mi usuario un acceso para esto
        Text = "Editando Recepción de Compra #" + lblrecepnro.Text
        ' Unlocking turns on save and cancel and turns off edit and new, so the user must finish
        ' with save or cancel before starting another reception.
        LockFunciones(False) : lockpanel(False) : tlsave.Enabled = True : tlcancel.Enabled = True : tledit.Enabled = False : tlnew.Enabled = False
        SumaRecepción() : txtrifprov.Focus()
    End Sub


    Sub Exportarlo(ilo As Integer)
        ' Exporting needs at least one row and a saved reception number. The dialog only suggests
        ' the .xls filter, and nothing is written if it is cancelled.
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then
            MsgBox("¡Debe guardar la Recepción de Mercancía antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Recepción no almacenada")
            Exit Sub
        End If
        Dim sfd As New SaveFileDialog
        sfd.Title = "Exportar Recepción"
        sfd.Filter = "Archivo de Excell(*.xls) |*.xls"

        Try
            Dim yep As Boolean = False
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The total label is padded with six tabs so it lines up under the exported
                ' columns. The success message appears only when ExportarReporteS returns True.
                If ExportarReporteS(db1, "Recepción de Compra " + lblrecepnro.Text, sfd.FileName, lbltotalarticulos.Text + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, vbTab, False) = True Then yep = True
            End If
            If yep = True Then
                MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub Txtcant_MouseHover(sender As Object, e As EventArgs) Handles txtcant.MouseHover
        Dim nota As String = "Indique la cantidad y presione Enter para agregar"
        tpl1.SetToolTip(txtcant, nota) : tpl1.ToolTipTitle = "Cantidad de Items" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub Txtsearch_MouseHover(sender As Object, e As EventArgs) Handles txtsearch.MouseHover
        Dim nota As String = "Escriba el Código y presione Enter para Buscar"
        tpl1.SetToolTip(txtsearch, nota) : tpl1.ToolTipTitle = "Busqueda de productos" : tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' nkey selects the otipo value and is joined into the SQL as a number. opcbuscas must match
    ''' one of the listed captions exactly to add a filter and ordering; any other text lists every
    ''' row of that type with no ORDER BY.
    ''' </summary>
    Function ListadodeRecepciones(bfind As String, opcbuscas As String, nkey As Short) As Boolean
        ' Rows are added in the order date, number, name, RIF, supplier ID, status, currency and
        ' document type.
        dbhistoric.Rows.Clear() : dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha Recepción")
        dbhistoric.Columns.Add(1, "Número Recepción")
        dbhistoric.Columns.Add(2, "Proveedor")
        dbhistoric.Columns.Add(3, IDpais.ToString)
        dbhistoric.Columns.Add(4, "ID Prov")
        dbhistoric.Columns.Add(5, "Status")
        dbhistoric.Columns.Add(6, "Moneda")
        dbhistoric.Columns.Add(7, "TipoDoc")
        ' Column 0 is given a dd/MM/yyyy display format and the currency column 6 is hidden,
        ' though its value is kept in each row.
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy" : dbhistoric.Columns(0).Width = 100 : dbhistoric.Columns(2).Width = 300
        dbhistoric.Columns(6).Visible = False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim opcBuscasUseby As String = ""
        Dim bfindParam As String = ""
        If opcbuscas = "Por " + IDpais.ToString + " proveedor" Then
            ' Dots and dashes are removed from both the input and the stored RIF, so the two
            ' compare in the same form. For example, J-12.345 becomes J12345%, which also matches
            ' a stored J-12345678.
            bfind = Replace(Trim(bfind), ".", "") : bfind = Replace(bfind, "-", "")
            opcBuscasUseby = " and replace(replace(orifprov,'-',''),'.','') like @bfind ORDER BY orifprov asc"
            bfindParam = bfind + "%"
        ElseIf (opcbuscas = "Por fecha") Then
            opcBuscasUseby = " and odate=@bfind ORDER BY odate asc"
            bfindParam = FechaFormatedYMD(bfind) + "%"
        ElseIf (opcbuscas = "Por ID proveedor") Then
            opcBuscasUseby = " and oidprov like @bfind ORDER BY onombreprov asc"
            bfindParam = bfind + "%"
        ElseIf (opcbuscas = "Por proveedor") Then
            opcBuscasUseby = " and onombreprov like @bfind ORDER BY onombreprov asc"
            bfindParam = bfind + "%"
        ElseIf (opcbuscas = "Totalmente aplicada") Then
            ' The status filters take no search text; @bfind is still added with an empty value
            ' but the SQL does not use it.
            opcBuscasUseby = " and ostatus=2 order by onombreprov asc"
        ElseIf (opcbuscas = "Parcialmente aplicada") Then
            opcBuscasUseby = " and ostatus=3 order by onombreprov asc"
        ElseIf (opcbuscas = "Por aplicar") Then
            opcBuscasUseby = " and ostatus=0 order by onombreprov asc"
        End If
        MyCommand.CommandText = "select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo=" + nkey.ToString + opcBuscasUseby + ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfindParam)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim estaren As Boolean = False
            If MyData.Rows.Count > 0 Then
                dbhistoric.Rows.Clear()
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    Dim nStatusOC As Short = Val(MyData.Rows(I).Item("ostatus").ToString)
                    ' The RIF is shown with dashes removed, and the row values are added in the
                    ' same order as the eight columns built above.
                    dbhistoric.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(I).Item("odate").ToString), MyData.Rows(I).Item("oidlist").ToString.ToUpper, MyData.Rows(I).Item("onombreprov").ToString.ToUpper, Replace(MyData.Rows(I).Item("orifprov").ToString, "-", ""), MyData.Rows(I).Item("oidprov").ToString, nStatusOC, MyData.Rows(I).Item("omoneda").ToString, MyData.Rows(I).Item("oidea").ToString)
                    ' Row color follows status: 2 is light green, 3 light yellow, and 4 light
                    ' blue. Other statuses keep the default color.
                    If nStatusOC = 2 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightGreen)
                    ElseIf nStatusOC = 3 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightYellow)
                    ElseIf nStatusOC = 4 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightBlue)
                    End If
                Next
                estaren = True
            End If
            CN_Close(CoN)
            ' The result is True only when the query returned at least one row. An empty result or
            ' an exception returns False, and the grid keeps its new columns with no rows.
            Return estaren
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub ConOrdenDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConOrdenDeCompraToolStripMenuItem.Click
        ' The three menu entries start a reception by passing 1, 2 or 3 to NuewRecepción.
        NuewRecepción(1)
    End Sub

    Private Sub ConArchivoDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConArchivoDeProductosToolStripMenuItem.Click
        NuewRecepción(2)
    End Sub

    Private Sub SinOrdenDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinOrdenDeCompraToolStripMenuItem.Click
        NuewRecepción(3)
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        ' This button triggers the exit menu item's Click handler, so both share the same close
        ' path.
        SalirToolStripMenuItem.PerformClick()
    End Sub
End Class
