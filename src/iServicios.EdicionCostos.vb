' Handles the services form's menu and toolbar actions and its cost-entry fields. The actions are
' deleting a service, entering edit mode, exporting the service list to a tab-separated text file,
' changing a service code across tables and image files, copying a previous entry's data into a
' new one, and switching between editing prices and editing profit percentages. cmdsalvar.Enabled
' acts as the shared edit-mode flag: delete, edit, code change, reload and the create hint exit
' while it is enabled, while the percentage toggle and duplication need it enabled. The esnuevo
' and toton flags travel with it between the edit and cancel handlers. Typing in any cost box
' normalises decimals and calls calcularElCosto, which fills the extra-cost labels, converts the
' total to the main currency and ends in CalculoPreciosVenta.
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when no edit is in progress and a code is loaded, and deletes nothing unless the
    ''' user confirms and HRespA is True once Seguro returns.
    ''' </summary>
    Private Sub EliminarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim Msg1 As String

        Msg1 = MsgBox("¿Desea Eliminar este Servicio?" & vbCrLf & "#" & txtcode.Text & ", " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar producto")

        If Msg1 = vbNo Then
            Exit Sub
        End If
        ' HRespA is cleared first, so only a True set during this Seguro call lets the delete go
        ' ahead.
        HRespA = False
        Seguro(45, "Servicio a eliminar, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        ' The empty branch means a refused authorisation ends the handler silently.
        If HRespA = False Then
        Else
            ' The code is escaped through SqlTexto before it goes into the quoted literal, and
            ' mi_carga(False) is called before the success message.
            If CrearVarios("DELETE FROM servicios where scode ='" & SqlTexto(txtcode.Text) & "'", 0) = True Then
                mi_carga(False)
                Dim Msg As String = MsgBox("¡Servicio Eliminado Satisfactoriamente!", vbInformation, "Servicio Eliminado")
            Else
                Dim Msg As String = MsgBox("¡Petición no realizada!", vbInformation, "Error al Eliminar")
            End If
        End If
    End Sub

    ''' <summary>
    ''' esnuevo = 0 marks the edit as one of an existing service, which tells
    ''' CancelarToolStripMenuItem_Click to reload it from the database. Enabling cmdsalvar then
    ''' blocks the other record actions until save or cancel.
    ''' </summary>
    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        toton = True
        esnuevo = 0
        cmdsalvar.Enabled = True
        Inv_bloqCotroles(False, 0)
        If PvpEnOtraMOneda = False Then cmbmonedappal.Enabled = False
        ' When a nonzero rate is shown and per-product rates are active, the label is refreshed
        ' with the main currency's current internal rate, formatted to decTot decimals.
        If lblbcambio.Text > 0 And SiTasaCambioxprod = True Then lblbcambio.Text = My_Formati(DevMonedaValorcambioInternaDBL(cmbmonedappal.Text), decTot, 1)
        ' Keeps the main-currency cost as it was before editing.
        ultimocosto = lblcostofullMain.Text
        llamalistaSTR()
        txtdescribe.Focus()
    End Sub

    ''' <summary>
    ''' Writes every service, ordered by description, to nfile as tab-separated text: company name
    ''' and tax ID, a title, a header row, then one numbered row per service.
    ''' </summary>
    Private Sub ExportarReporteSS(nfile As String)
        ' If the connection cannot be opened, the method returns with no message and no file.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, scosto, sventa1, sventa2, sventa3, sventa4, smedida, siva, ssalidasx, stotalsalidas FROM servicios Order By sdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' With no rows, the connection is closed and no file is created; the Finally block
            ' still runs its own close calls.
            If MyData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Exportar")
                CN_Close(CoN)
                Exit Sub
            End If
            ' File number 1 is fixed, and the Finally block closes it whether the loop finished or
            ' threw.
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            PrintLine(1, vbCrLf)
            PrintLine(1, "Listado de Servicios, Exportado desde Sistemas DordaBex Gisin3")
            PrintLine(1, vbCrLf)
            ' Header and rows both have 16 columns. EXTRAS always receives the text SERVICIOS,
            ' SALIDA gets ssalidasx, SALIDA EN gets stotalsalidas, and COSTO DE SALIDA is always
            ' written as 0.
            PrintLine(1, "#" & vbTab & "CODIGO" & vbTab & "DESCRIPCION" & vbTab & "DEPARTAMENTO" & vbTab & "GARANTIA" & vbTab _
                      & "EXTRAS" & vbTab & "P. COSTO" & vbTab & "PRECIO 1" & vbTab & "PRECIO 2" & vbTab & "PRECIO 3" & vbTab _
                      & "PRECIO 4" & vbTab & "MEDIDA" & vbTab & "IVA" & vbTab & "SALIDA" & vbTab & "SALIDA EN " & Mone.ToString & vbTab _
                      & "COSTO DE SALIDA " & Mone.ToString)
            For i = 0 To MyData.Rows.Count - 1
                ' Numeric columns go through Reemplazardecimales, and siva is turned into a number
                ' with Val before DevTaxNameSTR maps it to a tax name.
                PrintLine(1, i + 1 & vbTab & MyData.Rows(i).Item("Scode").ToString & vbTab & MyData.Rows(i).Item("sdescribe").ToString & vbTab & MyData.Rows(i).Item("sdepartamento").ToString & vbTab & MyData.Rows(i).Item("sgarantia").ToString & vbTab _
                 & "SERVICIOS" & vbTab & Reemplazardecimales(MyData.Rows(i).Item("scosto").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa1").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa2").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa3").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("sventa4").ToString) & vbTab & MyData.Rows(i).Item("smedida").ToString & vbTab _
                 & DevTaxNameSTR(Val(MyData.Rows(i).Item("siva").ToString)) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("ssalidasx").ToString) & vbTab & Reemplazardecimales(MyData.Rows(i).Item("stotalsalidas").ToString) & vbTab & 0 _
                 )
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Exportar informe de servicios")
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Changes a service's code in servicios and in its movement rows, then renames its image files
    ''' and reloads the service under the new code, guarded like the delete by confirmation and a
    ''' Seguro check.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim Msg1 As String

        Msg1 = MsgBox("¿Desea Cambiar el codigo a este Servicio?" & vbCrLf & "(" & txtcode.Text & ") , " & Microsoft.VisualBasic.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Modificar Código")

        If Msg1 = vbNo Then
            Exit Sub
        End If
        ' Reset for the same reason as in the delete handler: a stale True must not authorise this
        ' change.
        HRespA = False
        Seguro(43, "Servicio, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HRespA = False Then
        Else
            'Cambiar Código del servicio
            Dim codigoNuevo As String = InputBox("¡Introduzca un nuevo código!", "Cambio de código de Servicio")
            ' A cancelled InputBox returns an empty string, and VB compares Nothing equal to "",
            ' so both cancel and a blank entry end here.
            If codigoNuevo = Nothing Then
                Dim Msg As String = MsgBox("¡Codigo invalido!", vbInformation, "Codigo incorrecto")
                Exit Sub
            End If

            ' Any character counted by FindInvalidCharacters rejects the code before anything is
            ' changed.
            If FindInvalidCharacters(codigoNuevo) > 0 Then
                Dim Msg As String = MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", vbExclamation, "Código Incorrecto")
                Exit Sub
            End If
            ' The code is uppercased, apostrophes, slashes and backslashes are removed, dots
            ' become commas, it is cut to 15 characters, and only then trimmed. For example "
            ' ab.c/1 " becomes "AB,C1". Because Left comes before Trim, leading spaces count
            ' toward the 15.
            codigoNuevo = Trim(Microsoft.VisualBasic.Left(Replace(Replace(Replace(Replace(codigoNuevo.ToUpper(), "'", ""), "/", ""), "\", ""), ".", ","), 15))
            ' The old code is parked in txtcode.Tag and used by every WHERE clause below.
            ' txtcode.Text still holds the old code until FindServicio runs, which is why the file
            ' renames read it.
            txtcode.Tag = txtcode.Text
            If CrearVarios("update servicios set scode ='" & SqlTexto(Trim(Microsoft.VisualBasic.Left(codigoNuevo, 15))) & "' where scode ='" & SqlTexto(txtcode.Tag.ToString) & "'", 0) = True Then
                ' Only movement rows with mprser=1 are re-pointed, and the result of this update
                ' is not checked.
                CrearVarios("update moveproducts set mcode='" & SqlTexto(Trim(Microsoft.VisualBasic.Left(codigoNuevo, 15))) & "' where mcode='" & SqlTexto(txtcode.Tag.ToString) & "' and mprser=1;", 0)
                Try
                    ' Renames the plain image file and then the yearly ones. If the cash date's
                    ' year is Y, AnoWMain starts at Y−10 and is incremented before each of the 11
                    ' checks, so years Y−9 through Y+1 are tried.
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\s\" & txtcode.Text & ".d3x") = True Then
                        My.Computer.FileSystem.RenameFile(RutaMain.ToString & EmpFolder & "Data\inh\s\" & txtcode.Text & ".d3x", codigoNuevo & ".d3x")
                    End If
                    Dim AnoWMain As Integer = (CDate(Main.lblfecaja.Text).Year) - 10
                    Dim ind As Integer = 0
                    For ind = 0 To 10
                        AnoWMain = AnoWMain + 1
                        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\s\" & txtcode.Text & AnoWMain & ".d3x") = True Then
                            My.Computer.FileSystem.RenameFile(RutaMain.ToString & EmpFolder & "Data\inh\s\" & txtcode.Text & AnoWMain & ".d3x", codigoNuevo & AnoWMain & ".d3x")
                        End If
                    Next
                Catch ex As Exception
                End Try

                FindServicio(codigoNuevo)
                Dim Msg As String = MsgBox("¡Código Cambiado!", vbInformation, "Servicio Modificado")
                txtsearch.Clear()

                ' When SucurYes = 1, only the servicios update is handed to
                ' EntornoSucursalPrepara, not the moveproducts one.
                If SucurYes = 1 Then
                    EntornoSucursalPrepara(2, txtcode.Text, "update servicios set scode='" & SqlTexto(Trim(Microsoft.VisualBasic.Left(codigoNuevo, 15))) & "' where scode ='" & SqlTexto(txtcode.Tag.ToString) & "'", 0, False)
                End If
                txtcode.Tag = ""
            Else
                Dim Msg As String = MsgBox("¡No se pudo cambiar el código!", vbExclamation, "Imposible realizar")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside single-quoted SQL literals;
    ''' every code written into SQL in this class goes through it.
    ''' </summary>
    Private Shared Function SqlTexto(valor As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(valor)
    End Function

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Only tells the user to type the new code in the search box; nothing is created here.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim Msg As String = MsgBox("¡Escriba el Código del Producto a Crear en el Campo de Busqueda y Pulse Enter!", vbInformation, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' For an existing service (esnuevo not 1) the record is reloaded with FindServicio, which
    ''' drops unsaved edits; a new entry is not reloaded.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Inv_bloqCotroles(True, 0)
        Dim Msg As String = MsgBox("¡Se ha cancelado el Proceso!", vbExclamation, "Proceso Cancelado")
        toton = False
        If esnuevo <> 1 Then
            If txtcode.Text <> "" Then FindServicio(txtcode.Text)
        End If
        esnuevo = 0
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the current service, discarding nothing because edit mode must be off.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        FindServicio(txtcode.Text)
    End Sub

    Private Sub btninicia_Click(sender As Object, e As EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Works only while a new service is being created (cmdsalvar enabled and esnuevo = 1), and
    ''' copies the pipe-separated values held in imagenfiles into the form.
    ''' </summary>
    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True And esnuevo = 1 Then
            If imagenfiles.Length = 0 Then
                Dim Msg12 As String = MsgBox("¡No hay Data anterior para Duplicar!", vbExclamation, "Sin Data Anterior")
            Else
                ' An existing description is never overwritten; the user must clear it first.
                If txtdescribe.Text <> "" Then
                    Dim Msg12 As String = MsgBox("¡Ya Existen datos de descripción!" & vbCrLf & "Borre la descripción para poder Traer los datos Previos", vbExclamation, "Duplicar Datos (producto Anterior)")

                Else
                    Dim Msg12 As String = MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", vbInformation, "Duplicar Datos")
                    Dim Strvar As String = imagenfiles.ToString
                    ' Split must yield at least nine fields for indexes 0 to 8. They map in order
                    ' to description, other-currency cost, price 1, percentage 1, price 2,
                    ' percentage 2, tax, print option and scope.
                    Dim Words() As String = Split(Strvar, "|")
                    txtdescribe.Text = Words(0)
                    lblCostoOtrMoney.Text = Words(1)
                    txtprecio1.Text = Words(2)
                    txtpr1.Text = Words(3)
                    txtprecio2.Text = Words(4)
                    txtpr2.Text = Words(5)
                    cmbiva.Text = Words(6)
                    cmbimpresion.Text = Words(7)
                    cmbambito.Text = Words(8)
                    txtdescribe.Focus()
                End If
            End If
        Else
            Dim Msg883 As String = MsgBox("¡Función Solo para duplicar Los Datos de Un Producto Previo, En Uno Nuevo!", vbExclamation, "Solo Disponibe al Crear")
        End If
    End Sub

    ''' <summary>
    ''' The menu item's own caption holds the toggle state: each click makes either the two
    ''' percentage boxes or the two price boxes editable, never both, and flips the caption and
    ''' hint.
    ''' </summary>
    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Precios de Venta"
            lnldicelo.Text = "(F2) Para Desbloquear Precios de Venta"
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia"
            lnldicelo.Text = "(F2) Para Desbloquear % Ganancia"
        End If
    End Sub

    ''' <summary>
    ''' Both results start at 0 and stay 0 when replyd is False or the inputs are not numeric.
    ''' TextBox42 is total exit cost divided by exits. txtprosalida divides txtcostorealvendido,
    ''' which is unit cost times exits, back by exits: cost 2.5 and 4 exits give 10, then 2.5.
    ''' </summary>
    Private Sub IEstadistica(replyd As Boolean)
        TextBox42.Text = 0
        txtprosalida.Text = 0
        If replyd = True Then
            Try
                If IsNumeric(txtcostosalidas.Text) = True And IsNumeric(txtsalidas.Text) = True Then
                    If txtcostosalidas.Text > 0 Then TextBox42.Text = My_Formati(txtcostosalidas.Text / txtsalidas.Text, decTot, 1)
                End If
                If IsNumeric(lblcostofullMain.Text) = True And IsNumeric(txtsalidas.Text) = True Then
                    If lblcostofullMain.Text > 0 And txtsalidas.Text > 0 Then txtcostorealvendido.Text = My_Formati(lblcostofullMain.Text * txtsalidas.Text, decTot, 1)
                End If
                If IsNumeric(txtcostorealvendido.Text) = True And IsNumeric(txtsalidas.Text) = True Then
                    If txtcostorealvendido.Text > 0 And txtsalidas.Text > 0 Then txtprosalida.Text = My_Formati(txtcostorealvendido.Text / txtsalidas.Text, decTot, 1)
                End If

            Catch ex As Exception
                TextBox42.Text = 0
                txtprosalida.Text = 0
            End Try
        End If
    End Sub

    Private Sub txtprcosto1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto1.KeyPress
        ' The decimal key is first swapped by Cambiadecimales. After that only digits, Delete,
        ' Backspace, Enter, comma (44) and period (46) pass; anything else becomes Chr(0) and is
        ' dropped.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case Asc(e.KeyChar)
            Case Keys.D0 To Keys.D9, Keys.Delete, Keys.Back, Keys.Enter, 44, 46
                '! 0 a 9, . (en teclado virtual), SUPR, BACKSPACE y enter SI

            Case Else
                e.KeyChar = Chr(0)
                'Eliminamos lo que han pulsado si no es un número
        End Select
        ' Enter moves along the entry chain: invoice cost, then percentage 1, then percentage 2.
        If e.KeyChar = Chr(Keys.Enter) Then
            txtprcosto2.Focus()
        End If

    End Sub

    Private Sub txtprcosto2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case Asc(e.KeyChar)
            Case Keys.D0 To Keys.D9, Keys.Delete, Keys.Back, Keys.Enter, 44, 46
                '! 0 a 9, . (en teclado virtual), SUPR, BACKSPACE y enter SI

            Case Else
                e.KeyChar = Chr(0)
                'Eliminamos lo que han pulsado si no es un número
        End Select

        ' Enter jumps to price 1 or percentage 1, whichever the F2 toggle left editable.
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If

    End Sub

    Private Sub txtprcosto1_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto1.TextChanged
        ' The Focused check means only user typing triggers a recalculation, so the text that
        ' calcularElCosto writes into these boxes does not re-enter it.
        If txtprcosto1.Focused = False Then Exit Sub
        txtprcosto1.Text = Reemplazardecimales(txtprcosto1.Text)
        calcularElCosto(True)

    End Sub

    Private Sub txtprcosto2_TextChanged(sender As Object, e As EventArgs) Handles txtprcosto2.TextChanged
        If txtprcosto2.Focused = False Then Exit Sub
        txtprcosto2.Text = Reemplazardecimales(txtprcosto2.Text)
        calcularElCosto(True)
    End Sub

    ''' <summary>
    ''' Same key filter as the percentage boxes; Enter starts the chain at percentage 1.
    ''' </summary>
    Private Sub txtcostfact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcostfact.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case Asc(e.KeyChar)
            Case Keys.D0 To Keys.D9, Keys.Delete, Keys.Back, Keys.Enter, 44, 46
                '! 0 a 9, . (en teclado virtual), SUPR, BACKSPACE y enter SI

            Case Else
                e.KeyChar = Chr(0)
                'Eliminamos lo que han pulsado si no es un número
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            txtprcosto1.Focus()
        End If
    End Sub

    Private Sub txtcostfact_MouseHover(sender As Object, e As EventArgs) Handles txtcostfact.MouseHover
        tpl1.SetToolTip(txtcostfact, "Representa el costo expresado en la factura de compra")
        tpl1.ToolTipTitle = "Costo de Factura"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub txtcostfact_TextChanged(sender As Object, e As EventArgs) Handles txtcostfact.TextChanged
        If txtcostfact.Focused = False Then Exit Sub
        txtcostfact.Text = Reemplazardecimales(txtcostfact.Text)
        calcularElCosto(True)
    End Sub
    ''' <summary>
    ''' Every call in this class passes True. Non-numeric boxes are reset to 0 first, and a
    ''' non-numeric invoice cost also zeroes both percentages and their amounts.
    ''' </summary>
    Private Sub calcularElCosto(ByVal evalor As Boolean)
        If IsNumeric(txtcostfact.Text) = False Then
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If
        If IsNumeric(txtprcosto1.Text) = False Then
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
        End If
        If IsNumeric(txtprcosto2.Text) = False Then
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If

        If IsNumeric(lblcostofullMain.Text) = False Then lblcostofullMain.Text = 0
        If IsNumeric(lblCostoOtrMoney.Text) = False Then lblCostoOtrMoney.Text = 0

        ' Each extra is invoice cost × percentage / 100, with the percentage rounded to two
        ' decimals by Format. Invoice 200 with 10% and 5% gives 20 and 10.
        lblprcosto1.Text = My_Formati(txtcostfact.Text * Format(CDbl(txtprcosto1.Text), "00.00") / 100, decTot, 0)
        lblprcosto2.Text = My_Formati(txtcostfact.Text * Format(CDbl(txtprcosto2.Text), "00.00") / 100, decTot, 0)
        Dim tootal1 As Double = 0
        If evalor = True Then
            ' With both invoice cost and other-currency cost at 0, the method returns before the
            ' currency conversion and price recalculation.
            If txtcostfact.Text = 0 And lblCostoOtrMoney.Text = 0 Then Exit Sub
            tootal1 = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text)
            ' When the extras sum to 0 but an other-currency cost exists, that cost is copied back
            ' into the invoice box. Otherwise the sum, 230 in the example, becomes the
            ' other-currency cost.
            If lblCostoOtrMoney.Text > 0 And tootal1 = 0 Then
                txtcostfact.Text = lblCostoOtrMoney.Text
            Else
                lblCostoOtrMoney.Text = My_Formati(tootal1, decTot, 1)
            End If
        Else
            tootal1 = CDbl(txtcostfact.Text) + CDbl(lblprcosto1.Text) + CDbl(lblprcosto2.Text)
            ' In the False branch the second extra is set to the other-currency cost minus the sum
            ' of invoice cost and both extras.
            lblprcosto2.Text = Format(lblCostoOtrMoney.Text - tootal1, "0.00")
        End If
        Dim Idm1 As Integer = DevMonedaID(cmbmonedappal.Text)

        ' Both results are converted at the internal rate of the currency chosen in cmbmonedappal,
        ' and CalculoPreciosVenta then works from the new main-currency cost.
        lblpcosto1.Text = My_Formati(PriceInDifMoneyUPS(txtcostfact.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Idm1))), decTot, 1)
        lblcostofullMain.Text = My_Formati(PriceInDifMoneyUPS(lblCostoOtrMoney.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Idm1))), decTot, 1)
        CalculoPreciosVenta()
    End Sub

End Class
