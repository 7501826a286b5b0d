' Builds, stores, checks and applies a list of stock adjustments held in the dbajuste grid.
' ADDFilaAjuste appends rows by column position, and later code reads those positions back: 2/3
' are entry/exit quantity, 4/5 their values, 6 currency, 7 origin, 8 reason, 17 combo flag, 22
' comments and 24 status. Guardarhere and Abrirhere write and read the grid as a file named by a
' suffix. The empty suffix is a list saved to apply later, and the YoSoy suffix is progress
' written while applying. Applying runs ValidarAjuste and then AplicarAjusteGlobal, which marks
' each row "OK" or "NO" in column 24 so a retry skips rows already applied. The menu text
' "Ocupado" serves as the busy flag that cmdopen_Click checks and sets.
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' etipo 1 makes an entry and any other value an exit, so only one of the quantity/value pairs
    ''' is non-zero. Example: Extantes 10, cuantos 3, unit cost 2.5, etipo 1 gives nuevaex 13, val1
    ''' 7.5, totstock1 25, totstock2 32.5. With another etipo it gives nuevaex 7 and val2 7.5.
    ''' </summary>
    Friend Function ADDFilaAjuste(ByVal cuantos As Double, ByVal Extantes As Double, ByVal etipo As Short) As Boolean
        Dim nuevaex As Double = 0, cantid1 As Double = 0, cantid2 As Double = 0
        Dim val1 As Double = 0, val2 As Double = 0
        If etipo = 1 Then
            nuevaex = CDbl(My_Formati(Extantes + cuantos, 3, 0))
            cantid1 = cuantos
            val1 = CDbl(My_Formati(CDbl(lblpcosto.Text) * cantid1, decTot, 0))
        Else
            nuevaex = CDbl(My_Formati(Extantes - cuantos, 3, 0))
            cantid2 = cuantos
            val2 = CDbl(My_Formati(CDbl(lblpcosto.Text) * cantid2, decTot, 0))
        End If
        Dim totstock1 As Double = CDbl(My_Formati(CDbl(lblpcosto.Text) * Extantes, decTot, 0))
        Dim totstock2 As Double = CDbl(My_Formati(CDbl(lblpcosto.Text) * nuevaex, decTot, 0))
        ' An exchange rate of zero or below for the row's currency falls back to the rate of
        ' Monex1.
        Dim mx_local As Double = DevMonedaValorcambioInternaDBL(lblmonedal.Text)
        If mx_local <= 0 Then mx_local = DevMonedaValorcambioInternaDBL(Monex1.ToString)

        ' Column order is relied on by index elsewhere. The 24 values fill columns 0–23, so column
        ' 24 starts unset and later reads it as not "OK". The reason and comments have &, /, \ and
        ' ' stripped before storing.
        dbajuste.Rows.Add(lblcodigo1.Text, lblelproducto.Text, cantid1, cantid2, My_Formati(val1, decTot, 1), My_Formati(val2, decTot, 1), lblmonedal.Text, cmborigena.Text, cmbmotivo.Text.Replace("&", "").Replace("/", "").Replace("\", "").Replace("'", ""), lblfechaajuste.Text, lbltipoprod.Text, 0, "", "", "", "", "", Val(txttip.Text), Extantes, nuevaex, My_Formati(totstock1, decTot, 1), My_Formati(totstock2, decTot, 1), txtcomentarios.Text.Replace("&", "").Replace("/", "").Replace("\", "").Replace("'", ""), mx_local)
    End Function
    ''' <summary>
    ''' Returns False when the file is absent; otherwise it returns Abrirhere's result, which is
    ''' True only if the grid ends up with rows.
    ''' </summary>
    Private Function abrirAutoguardado(ByVal otp As String) As Boolean
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" & otp & ".dat") Then
            Return Abrirhere(otp)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deleting is skipped when the file does not exist, so calling it for an absent suffix is
    ''' harmless.
    ''' </summary>
    Private Sub Killguardado(ByVal otp As String)
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" & otp & ".dat") Then
            My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" & otp & ".dat")
        End If
    End Sub
    ''' <summary>
    ''' Writes one "Ø" header line (date, responsible, signature, row count, tab-separated) followed
    ''' by one "ƒ" line per grid row, each line encrypted with the same literal that Abrirhere uses
    ''' to decrypt. File number 1 is also used by Abrirhere, so the two must not overlap.
    ''' </summary>
    Private Function Guardarhere(ByVal otp As String) As Boolean
        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" & otp & ".dat", OpenMode.Output)
            PrintLine(1, "Ø" & EncryptStr(lblfechaajuste.Text & vbTab & txtresponsable.Text & vbTab & txtfirmaajuste.Text & vbTab & dbajuste.RowCount, "4789"))
            Dim NoCol, NoRow As Integer
            ' Despite the names, NoCol walks rows and NoRow walks columns.
            For NoCol = 0 To dbajuste.Rows.Count - 1
                Dim Variable1 As New System.Text.StringBuilder
                Variable1.Length = 0
                For NoRow = 0 To dbajuste.Columns.Count - 1
                    ' Every cell, including the last, is followed by a tab, and empty cells become
                    ' empty text.
                    Variable1.Append(dbajuste.Item(NoRow, NoCol).Value & vbTab)
                Next
                PrintLine(1, "ƒ" & EncryptStr(Variable1.ToString, "4789"))
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Productos para Ajustes")
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lines are told apart by their first character. Lines starting with anything else are
    ''' ignored, and the row count stored in the header is not used. Any exception closes the file
    ''' and returns False.
    ''' </summary>
    Private Function Abrirhere(ByVal otp As String) As Boolean
        Try
            Dim linea As String
            Dim desglosar As String
            Dim descontar As String = ""
            FileOpen(1, RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" & otp & ".dat", OpenMode.Input)
            While Not EOF(1)
                linea = LineInput(1)
                If Strings.Left(linea, 1) = "ƒ" Then
                    desglosar = UnEncryptStr(Mid(linea, 2), "4789")
                    Dim química() As String = Split(desglosar, vbTab)
                    ' Each "ƒ" line becomes one grid row, in file order, appended to whatever the
                    ' grid already holds.
                    dbajuste.Rows.Add(química)
                ElseIf Strings.Left(linea, 1) = "Ø" Then
                    ' llenarListaAjust runs before the header fields are filled, each time a "Ø"
                    ' line is met.
                    llenarListaAjust()
                    desglosar = UnEncryptStr(Mid(linea, 2), "4789")
                    Dim química() As String = Split(desglosar, vbTab)
                    lblfechaajuste.Text = química(0)
                    txtresponsable.Text = química(1)
                    txtfirmaajuste.Text = química(2)
                End If
            End While
            FileClose(1)
            If dbajuste.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Totals the entry quantity (column 2), or the exit quantity (column 3) when ntipotrnas is
    ''' "Salida", over rows whose code matches ecod with a positive quantity. Example: three rows of
    ''' the code with 2, 0 and 5 in "Entrada" mode give 7 and True. subji must be a DataGridView, or
    ''' the assignment fails.
    ''' </summary>
    Public Function ComprobarElCodigoinList(ByVal ecod As String, ByVal ntipotrnas As String, ByVal subji As Object) As Boolean
        Dim subt As DataGridView = subji
        Dim i As Integer
        Dim ecant As Boolean = False
        Dim ctot As Double = 0
        For i = 0 To subt.Rows.Count - 1
            Dim pary As Short = 2
            If ntipotrnas = "Salida" Then pary = 3
            Dim ctidad As Double = 0
            If IsNumeric(subt.Item(pary, i).Value) Then ctidad = CDbl(subt.Item(pary, i).Value)
            If subt.Item(0, i).Value = ecod And ctidad > 0 Then
                ecant = True
                ctot += ctidad
            End If
        Next
        lblyavantantos.Text = ctot
        Return ecant
    End Function
    Private Sub cmdopen_Click(sender As System.Object, e As System.EventArgs) Handles cmdopen.Click
        ' While a list is open, the menu text blocks opening another.
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        ' Only the empty-suffix file, written by cmdsaves, is looked for here.
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn.dat") Then
            MsgBox("¡No existe ningun Ajuste de Productos en Proceso almacenado!", MsgBoxStyle.Exclamation, "Ajuste de Productos en Proceso")
        Else
            Main.UpdateHeres()
            LimpiarDatosAutoconsumo()
            TabControl1.SelectTab(1)
            EstadoToolStripMenuItem.Text = "Ocupado"
            ' On success, the action buttons are enabled only if rows were loaded. On failure the
            ' form returns to the adjustment history and clears the busy flag.
            If abrirAutoguardado("") Then
                If dbajuste.Rows.Count = 0 Then
                    LockPanelA(False)
                Else
                    LockPanelA(True)
                    cmdproceder.Enabled = True
                    cmdcancel.Enabled = True
                    cmdsaves.Enabled = True
                    tlkill2.Enabled = True
                End If
                Suma_autoconsumo()
                LockProductos(False)
                txtcant.Clear()
                ' The date read from the file header is replaced with the current date from Main.
                lblfechaajuste.Text = Trim(Main.lblfecaja.Text)
                txtbuscarajuste.Focus()
            Else
                LimpiarDatosAutoconsumo()
                date1.Value = CDate(Main.lblfecaja.Text)
                CargarAjustes(date1.Value, date2.Value, False)
                Suma_autoconsumo()
                LockProductos(False)
                LockPanelA(False)
                EstadoToolStripMenuItem.Text = "Estado"
            End If
        End If
    End Sub
    Private Sub cmdcancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdcancel.Click
        Dim opt1 As Short = MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "¡Cancelar proceso!")
        ' MsgBox returns 7 when No is chosen.
        If opt1 = 7 Then Exit Sub
        LockPanelA(True)
        LockProductos(True)
        LimpiarDatosAutoconsumo()
        date1.Value = CDate(Main.lblfecaja.Text)
        CargarAjustes(date1.Value, date2.Value, False)
        Suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        TipTon = False
        LimpiarAjustes()
        ' Only the YoSoy progress file is deleted; a list saved under the empty suffix stays
        ' available to cmdopen.
        Killguardado(YoSoy)
        tlkill2.Enabled = False
        cmdcancel.Enabled = False
        cmdsaves.Enabled = False
        cmdnuevo.Enabled = True
    End Sub
    Private Sub cmdsaves_Click(sender As System.Object, e As System.EventArgs) Handles cmdsaves.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim opt1 As Short = MsgBox("¿Desea Guardar este Ajuste para Aplicarlo Luego?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Guardar Ajuste")
        If opt1 = 7 Then Exit Sub
        ' If the save fails the form is left untouched, so nothing typed is lost.
        If Not Guardarhere("") Then Exit Sub
        ' Saving under the empty suffix supersedes the YoSoy progress file, which is removed.
        Killguardado(YoSoy)
        MsgBox("¡Guardado como Autocumsumo Pendiente por Procesar!", MsgBoxStyle.Information, "Almacenado")
        LockPanelA(True)
        LockProductos(True)
        LimpiarDatosAutoconsumo()
        TabControl1.SelectTab(0)
        date1.Value = CDate(Main.lblfecaja.Text)
        CargarAjustes(date1.Value, date2.Value, False)
        Suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        TipTon = False
        tlkill2.Enabled = False
        cmdcancel.Enabled = False
        cmdsaves.Enabled = False
        cmdnuevo.Enabled = True
        LimpiarAjustes()
    End Sub
    Private Sub Cmdproceder_Click(sender As System.Object, e As System.EventArgs) Handles cmdproceder.Click
        If dbajuste.Rows.Count = 0 Then
            MsgBox("¡No hay productos para ajustar!", MsgBoxStyle.Exclamation, "Listado de ajuste vacio")
        ElseIf Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
            MsgBox("¡No se puede Aplicar este ajuste, Ya está Aplicado!", MsgBoxStyle.Exclamation, "Ajuste Aplicado previamente")
        Else
            Main.UpdateHeres()
            Dim opt1 As Short = MsgBox("¿Confirme la ejecución de Ajustes en los productos listados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aplicando Ajustes a " & lbltodositems.Text & " Items")
            If opt1 = 7 Then Exit Sub
            Suma_autoconsumo()
            If Not ValidarAjuste() Then
                MsgBox("¡Existen errores en los productos listados para Ajustar!", MsgBoxStyle.Exclamation, "No se pueden aplicar los cambios")
            Else
                ' On success both saved files are removed. The form is reset only when every row
                ' is applied, so a partly applied list stays on screen and a retry skips its "OK"
                ' rows.
                Dim octu As Boolean = AplicarAjusteGlobal(lblfechaajuste.Value, txtresponsable.Text, txtfirmaajuste.Text)
                If octu = True Then
                    Killguardado("")
                    Killguardado(YoSoy)
                    Suma_autoconsumo()
                    If Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
                        LockPanelA(True)
                        LockProductos(True)
                        cmdsaves.Enabled = False
                        cmdcancel.Enabled = False
                        LimpiarDatosAutoconsumo()
                        TabControl1.SelectTab(0)
                        date1.Value = CDate(Main.lblfecaja.Text)
                        EstadoToolStripMenuItem.Text = "Estado"
                        cmdnuevo.Enabled = True
                        cmdproceder.Enabled = False
                        tlkill2.Enabled = False
                        LimpiarAjustes()
                    End If
                    CargarAjustes(date1.Value, date2.Value, False)
                Else
                    MsgBox("¡No se pudo realizar el Ajuste!", MsgBoxStyle.Exclamation, "Error al aplicar el ajuste")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rows already "OK" are skipped. A row is marked salmon and counted as an error when
    ''' RellenarDatosProducto returns empty. An exit row is also marked when its Get_Existe routine
    ''' does not return 1. Entry rows (column 2 above zero) skip the stock check.
    ''' </summary>
    Private Function ValidarAjuste() As Boolean
        Dim i As Integer
        Dim Stockx As New Stock
        Dim contados As Integer
        For i = 0 To dbajuste.Rows.Count - 1
            If dbajuste.Item(24, i).Value <> "OK" Then
                If RellenarDatosProducto(dbajuste.Item(0, i).Value) <> "" Then
                    Dim sbodegb As String = "EX"
                    Dim BodegaId1 As Short = 0
                    ' The origin becomes a warehouse code. "Existencia Local" maps to "EX". Any
                    ' other text gives its first letter plus the number read from the ninth
                    ' character on, so text starting with B whose ninth character onward reads 4
                    ' gives "B4".
                    If dbajuste.Item(7, i).Value <> "Existencia Local" Then
                        BodegaId1 = Val(Mid(dbajuste.Item(7, i).Value, 9))
                        sbodegb = Strings.Left(dbajuste.Item(7, i).Value, 1) & BodegaId1
                    End If
                    Dim ProTipEs As Integer
                    Dim cantidads As Double = 0, cosival As Double = 0
                    If IsNumeric(dbajuste.Item(2, i).Value) Then cantidads = dbajuste.Item(2, i).Value
                    ' Despite its name, cosival holds the exit quantity from column 3.
                    If IsNumeric(dbajuste.Item(3, i).Value) Then cosival = dbajuste.Item(3, i).Value
                    If cantidads > 0 Then
                        ProTipEs = 1
                    Else
                        ' Column 17 equal to 1 selects the combo routine instead of the
                        ' single-product one.
                        If Val(dbajuste.Item(17, i).Value) = 1 Then
                            ProTipEs = Stockx.Get_ExisteCombos(dbajuste.Item(0, i).Value, cosival, sbodegb)
                        Else
                            ProTipEs = Stockx.Get_ExisteProducts(dbajuste.Item(0, i).Value, cosival, sbodegb)
                        End If
                    End If
                    If ProTipEs <> 1 Then contados += 1 : ColorearUnaLinea(dbajuste, i, Color.LightSalmon)
                Else
                    contados += 1 : ColorearUnaLinea(dbajuste, i, Color.LightSalmon)
                End If
            End If
        Next
        If contados > 0 Then
            MsgBox("¡Se marcaron los productos con error, verifique que el producto exista u otro problema con el mismo!", MsgBoxStyle.Exclamation, "Error al hacer la verificación de los productos")
            Return False
        Else
            Return True
        End If
    End Function
    Private Function AplicarAjusteGlobal(ByVal etras_fecha As String, ByVal trresponsable As String, ByVal trfirmaajuste As String) As Boolean
        ' The adjustment number is reserved only when lblnu1 holds 0 and is then kept in lblnu1,
        ' so a retry of a partly applied list reuses the same number.
        Dim elcbte As Integer = Val(lblnu1.Text)
        If elcbte = 0 Then
            elcbte = AumentarNumbers("m"c)
            lblnu1.Text = elcbte
        End If
        Dim j, i, errs, noagr, previos As Integer
        Dim xdx As String = ""
        Dim xdy As String = ""
        Dim Stockx As New Stock
        ' Each row whose status is not "OK" is applied: entries with their total value from column
        ' 4, exits with the column 3 quantity and the column 5 value. A result of 1 logs the
        ' movement, turns the row green and sets "OK". Any other result turns it yellow and sets
        ' "NO".
        For i = 0 To dbajuste.Rows.Count - 1
            Dim sbodegb As String = "EX"
            Dim BodegaId1 As Short = 0
            If dbajuste.Item(7, i).Value <> "Existencia Local" Then
                BodegaId1 = Val(Mid(dbajuste.Item(7, i).Value, 9))
                sbodegb = Strings.Left(dbajuste.Item(7, i).Value, 1) & BodegaId1
            End If
            Dim ResulTan As Integer = 0
            Dim cantidadx As Double = 0, cositosal As Double = 0
            If IsNumeric(dbajuste.Item(2, i).Value) Then cantidadx = dbajuste.Item(2, i).Value
            If IsNumeric(dbajuste.Item(3, i).Value) Then cositosal = dbajuste.Item(3, i).Value
            j = 24
            If dbajuste.Item(j, i).Value <> "OK" Then
                If cantidadx > 0 Then 'Ajuste positivo
                    Dim costotot As Double = dbajuste.Item(4, i).Value
                    ' Values in a currency other than Mone are converted using Mone's exchange
                    ' rate before reaching stock.
                    If dbajuste.Item(6, i).Value <> Mone.ToString Then costotot = PriceInDifMoneyUPS(costotot, DevMonedaValorcambioInternaDBL(Mone.ToString))
                    If Val(dbajuste.Item(17, i).Value) = 1 Then
                        ResulTan = Stockx.Set_IngresoExistenciasCombos(dbajuste.Item(0, i).Value, cantidadx, costotot, sbodegb, elcbte)
                    Else
                        ResulTan = Stockx.Set_IngresoExistenciasProducts(dbajuste.Item(0, i).Value, cantidadx, costotot, sbodegb, elcbte)
                    End If
                    If ResulTan <> 1 Then
                        noagr += 1
                        ColorearUnaLinea(dbajuste, i, Color.LightYellow)
                        dbajuste.Item(j, i).Value = "NO"
                    Else
                        ColorearUnaLinea(dbajuste, i, Color.LightGreen)
                        ' The logged unit cost is total value divided by quantity; quantity is
                        ' above zero on this path.
                        InformaAlModificarInventario(Main.lblfecaja.Text, 0, dbajuste.Item(0, i).Value, dbajuste.Item(1, i).Value, cantidadx, 0, My_Formati(costotot / cantidadx, decTot, 0), Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), "Entrada por Ajuste " & elcbte, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(dbajuste.Item(6, i).Value))
                        dbajuste.Item(j, i).Value = "OK"
                        errs += 1
                    End If
                Else
                    'cositosal -> cosal desde la lista con productos de Ajuste salida
                    Dim costosal As Double = dbajuste.Item(5, i).Value
                    If dbajuste.Item(6, i).Value <> Mone.ToString Then costosal = PriceInDifMoneyUPS(costosal, DevMonedaValorcambioInternaDBL(Mone.ToString))
                    If Val(dbajuste.Item(17, i).Value) = 1 Then
                        ResulTan = Stockx.Set_AutoconsumoCombos(dbajuste.Item(0, i).Value, cositosal, costosal, sbodegb, elcbte)
                    Else
                        ResulTan = Stockx.Set_AutoconsumoProducts(dbajuste.Item(0, i).Value, cositosal, costosal, sbodegb, elcbte)
                    End If
                    If ResulTan <> 1 Then
                        noagr += 1
                        ColorearUnaLinea(dbajuste, i, Color.LightYellow)
                        dbajuste.Item(j, i).Value = "NO"
                    Else
                        ' The logged unit cost here is the exit value divided by the exit
                        ' quantity.
                        InformaAlModificarInventario(Main.lblfecaja.Text, 2, dbajuste.Item(0, i).Value, dbajuste.Item(1, i).Value, cositosal, 0, My_Formati(costosal / cositosal, decTot, 0), Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), "Salida por Ajuste " & elcbte, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(dbajuste.Item(6, i).Value))
                        ColorearUnaLinea(dbajuste, i, Color.LightGreen)
                        dbajuste.Item(j, i).Value = "OK"
                        errs += 1
                    End If
                End If
                ' After every attempted row the YoSoy progress file is rewritten, so "OK"/"NO"
                ' marks survive an interruption partway through the list.
                Threading.Thread.Sleep(26)
                ' Reason and comments for the adjustment record come from the first row attempted
                ' in this run.
                If xdx = "" Then xdx = dbajuste.Item(8, i).Value
                If xdy = "" Then xdy = dbajuste.Item(22, i).Value
                Guardarhere(YoSoy)
            Else
                previos += 1
            End If
        Next
        ' The loop counter ends equal to the row count, so i > 0 means the list was not empty.
        ' Despite their names, errs counts applied rows and noagr counts failed ones. The voucher
        ' number is released only when nothing was applied, in this or an earlier run, and
        ' something failed.
        If errs = 0 And i > 0 And noagr > 0 And previos = 0 Then
            DisminuirNumbers("m"c)
            lblnu1.Text = "0"
            Return False
        Else
            ' strtyp records the outcome: "1" when nothing failed in this run, "2" when some rows
            ' failed.
            Dim strtyp As String = "1"
            If noagr > 0 Then
                ' i is the full row count, while errs counts only rows applied in this run.
                ' Example: 5 rows with 2 already "OK", 2 applied now and 1 failed reports 2 of 5.
                MsgBox("¡Ajuste aplicado parcialmente (Aplicados " & errs & " de " & i & " Productos)!", MsgBoxStyle.Information, "Ajuste incompleto de productos")
                strtyp = 2
            Else
                MsgBox("¡Ajuste aplicado total y satisfactoriamente " & errs & " de " & i & " Productos!", MsgBoxStyle.Information, "Ajuste total de productos")
            End If
            ' The grid is saved to an "Ar" file named by the adjustment number only if the record
            ' is created. Otherwise the function returns False even though stock has already
            ' changed for the applied rows.
            If Inst_CrearEditarAjusteAuto(elcbte, etras_fecha, LimpiarINjection(xdx), LimpiarINjection(xdy), trresponsable, "admin", strtyp, "Ajuste", "Dpto", lbltentradas.Text, lbltsalidas.Text, 0, 0, "", YoSoy, trfirmaajuste, "", 0) Then
                GuardarDatosGrid(dbajuste, RutaMain.ToString & EmpFolder & "Cuentas\Ar" & elcbte & ".dat")
                Return True
            End If
        End If
        Return False
    End Function
    Private Sub AdministrarDatosRecolectadosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdministrarDatosRecolectadosToolStripMenuItem.Click
        ' scanpalm opens as a child of Main only when HRespA is True after Seguro runs.
        Seguro(57, "Administrar Recolección de Datos")
        If HRespA = True Then
            scanpalm.MdiParent = Main
            scanpalm.Show()
        End If
    End Sub
    Private Sub TerminalDeRecolecciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TerminalDeRecolecciónToolStripMenuItem.Click
        ' Shown modally, so this form waits until the dialog closes.
        SelfdataColect.ShowDialog()
    End Sub
End Class
