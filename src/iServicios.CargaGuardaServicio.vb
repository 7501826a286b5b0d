' Looks up, creates and edits one service record in the MySQL "servicios" table from this form,
' keyed by the service code. FindServicio queries by code into the shared MyData table, then
' mi_carga copies row 0 into the controls, or clears them when the service is new. The shared
' esnuevo flag carries the found-or-new result forward: the save handler issues an INSERT when it
' is 1 and an UPDATE otherwise. After either statement succeeds, the handler relocks the controls
' and calls FindServicio again, which reloads the row and resets esnuevo to 0. The Dev*STR/Dev*Int
' pairs convert between stored integer codes and the combo box texts.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for a code lookup; an empty code returns before any state changes.
    ''' </summary>
    Friend Sub FindServicio(ByVal Bfind As String)
        If Bfind = "" Then Return
        ' Single quotes are stripped before the validity check, so a code typed as "AB'C" is
        ' searched and offered for creation as "ABC".
        Bfind = Replace(Bfind, "'", "")
        If HayErroresCaracteresCodigo(Bfind) = True Then Return
        ' esnuevo is reset only after the early input checks pass, so a rejected code leaves the
        ' previous new/existing state untouched.
        esnuevo = 0
        ' If ConectaLe reports failure, the method returns with the form unchanged apart from
        ' esnuevo.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM servicios where scode ='" & MySqlHelper.EscapeString(Bfind) & "' "
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' No matching row: the connection is closed before the modal question so it is not
            ' held open while the user decides.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Dim Regreso As String = MsgBox("¡El Código de Servicio (" & Bfind.ToUpper & ") solicitado no existe!" & vbNewLine &
                                                   "¿Desea crear este producto?", vbQuestion + vbYesNo, "Crear Producto")
                If Regreso = vbYes Then
                    ' The validation runs on the search box text, not on Bfind; a positive count
                    ' from FindInvalidCharacters cancels creation and returns focus to the search
                    ' box.
                    If FindInvalidCharacters(txtsearch.Text) > 0 Then
                        MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", vbExclamation, "Código Incorrecto")
                        txtsearch.Focus()
                        Return
                    Else
                        ' esnuevo = 1 is what routes the next save through the INSERT branch.
                        esnuevo = 1
                        toton = True
                        ' mi_carga(False) blanks txtcode, so the code must be written back after
                        ' this call, as the line further down does.
                        mi_carga(False)       'Deja vacias las cajas para el nuevo servicio
                        Button1.Enabled = False
                        txtsearch.Enabled = False
                        VerHistoricMovimientos(0, "", DevUniMedidaStr(0))
                        txtcode.Text = Bfind.ToUpper
                        llamalistaSTR()
                        cmbmonedappal.Text = DevMonedaSTR(0)
                        ' Unlocks the editable boxes and enables the combos and save/cancel
                        ' commands for entering the new service.
                        Inv_bloqCotroles(False, 1)
                        TabControl1.SelectTab(0)
                        txtdescribe.Focus()
                    End If
                Else
                    txtcode.Text = ""
                End If
            Else
                ' Clearing first resets every control, including those the loader does not fill,
                ' before row 0 is copied in.
                mi_carga(False)
                mi_carga(True)
                ' Uses txtcode.Text, which mi_carga(True) has just set from the database row.
                VerHistoricMovimientos(0, txtcode.Text, DevUniMedidaStr(0))
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
            mi_carga(False)
            Inv_bloqCotroles(True)
            Button1.Enabled = True
            txtsearch.Enabled = True
            MsgBox("¡No se pudo cargar el Servicio (" & Bfind.ToUpper & ")!" & vbNewLine & ex.Message, vbExclamation, "Error general - verificar datos")
        End Try
    End Sub
    ''' <summary>
    ''' With okfind True, requires that MyData already holds at least one row and reads only row 0;
    ''' with False, resets the controls to blank or zero defaults.
    ''' </summary>
    Private Sub mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            txtcode.Text = MyData.Rows(0).Item("scode").ToString
            txtdescribe.Text = MyData.Rows(0).Item("sdescribe").ToString
            txtdepartamento.Text = MyData.Rows(0).Item("sdepartamento").ToString
            ' The stored currency id is turned back into its display text; Val of an empty or
            ' non-numeric value gives 0.
            cmbmonedappal.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("smoneydif").ToString))
            lblCostoOtrMoney.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString), decTot, 1)
            lblcostohistoric.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("schistoric").ToString), decTot, 1)
            txtcostfact.Text = Reemplazardecimales(MyData.Rows(0).Item("scostoreal").ToString)
            txtprcosto1.Text = Reemplazardecimales(MyData.Rows(0).Item("sgastos").ToString)
            txtprcosto2.Text = Reemplazardecimales(MyData.Rows(0).Item("sdesc1").ToString)
            ' Called after the cost boxes are filled and before the prices are loaded.
            PreparaCostos()
            txtprecio1.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
            txtprecio2.Text = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
            txtpr1.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc1").ToString)
            txtpr2.Text = Reemplazardecimales(MyData.Rows(0).Item("sporc2").ToString)
            ' siva, scmd and sambito are stored as integers and shown through their name
            ' functions, so an unknown scmd such as 9 displays as "Sin Impresión".
            cmbiva.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
            cmbimpresion.Text = DevComandaSTR(Val(MyData.Rows(0).Item("scmd").ToString))
            cmbambito.Text = DevAmbitoSTR(Val(MyData.Rows(0).Item("sambito").ToString))
            lblcostohistoric.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("schistoric").ToString), decTot, 1)
            llenarceldasIva()
            txtsalidas.Text = Reemplazardecimales(MyData.Rows(0).Item("ssalidasx").ToString)
            txtcostosalidas.Text = Reemplazardecimales(MyData.Rows(0).Item("stotalsalidas").ToString)
            txthoysale.Text = Reemplazardecimales(MyData.Rows(0).Item("shoy").ToString)
            ' CDbl throws on text that is not a number; that exception is caught by FindServicio's
            ' handler.
            txthoytotal.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("stotalhoy").ToString)), "0.00")
            lblhoyentra.Text = Reemplazardecimales(MyData.Rows(0).Item("sehoy").ToString)
            lblhoyentratotal.Text = Format(CDbl(Reemplazardecimales(MyData.Rows(0).Item("setotalhoy").ToString)), "0.00")
            Dim salesLocal As Double = 0
            ' Unlike the totals above, stasac is guarded by IsNumeric, so an empty or non-numeric
            ' value shows as 0 instead of failing.
            If IsNumeric(MyData.Rows(0).Item("stasac").ToString) = True Then
                salesLocal = MyData.Rows(0).Item("stasac").ToString
            End If
            lblvtasalocal.Text = My_Formati(salesLocal, decTot, 1)
            lblutimafecha.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("sfechav").ToString)

            ' The modify menu item is enabled only while an existing service is loaded; the
            ' clearing branch disables it.
            ModificarYAgregarToolStripMenuItem.Enabled = True

            IEstadistica(True)
            CalcularVmonedas()
        Else
            txtcode.Text = ""
            txtdescribe.Text = ""
            txtdepartamento.Text = ""
            lblCostoOtrMoney.Text = 0
            lblcostohistoric.Text = 0
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0
            cmbmonedappal.Text = DevMonedaSTR(0)
            txtprecio1.Text = "0"
            txtprecio2.Text = "0"
            txtpr1.Text = "0"
            txtpr2.Text = "0"
            ' The tax combo is left empty so that llamalistaSTR can later choose the default tax
            ' for this kind of taxpayer.
            cmbiva.Text = ""
            cmbimpresion.Text = DevComandaSTR(0)
            cmbambito.Text = DevAmbitoSTR(0)
            lblcostohistoric.Text = "0"
            txtsalidas.Text = "0"
            txtcostosalidas.Text = "0"
            txtcostorealvendido.Text = "0"

            txthoysale.Text = "0"
            txthoytotal.Text = "0"
            Dim vtaslocal As Double = 0
            vtaslocal = lblbcambio.Tag
            lblbcambio.Text = My_Formati(vtaslocal, decTot, 1)
            ModificarYAgregarToolStripMenuItem.Enabled = False
            IEstadistica(False)
            CalcularVmonedas()
        End If
    End Sub
    ''' <summary>
    ''' Maps 1–5 to "Impresora A" through "Impresora E"; every other value, including 0 and
    ''' negatives, gives "Sin Impresión".
    ''' </summary>
    Public Function DevComandaSTR(ByVal cipo As Integer) As String
        Dim re As String
        If cipo = 1 Then
            re = "Impresora A"
        ElseIf cipo = 2 Then
            re = "Impresora B"
        ElseIf cipo = 3 Then
            re = "Impresora C"
        ElseIf cipo = 4 Then
            re = "Impresora D"
        ElseIf cipo = 5 Then
            re = "Impresora E"
        Else
            re = "Sin Impresión"
        End If
        Return re
    End Function
    ''' <summary>
    ''' Inverse of DevComandaSTR; any unrecognized text gives 0, so a stored 7 shows as "Sin
    ''' Impresión" and is saved back as 0.
    ''' </summary>
    Public Function DevComandaInt(ByVal cipo As String) As Integer
        Dim re As Integer
        If cipo = "Impresora A" Then
            re = 1
        ElseIf cipo = "Impresora B" Then
            re = 2
        ElseIf cipo = "Impresora C" Then
            re = 3
        ElseIf cipo = "Impresora D" Then
            re = 4
        ElseIf cipo = "Impresora E" Then
            re = 5
        Else
            re = 0
        End If
        Return re
    End Function
    ''' <summary>
    ''' 1 gives "Producción", 2 gives "Interno", and any other code gives "Comercial".
    ''' </summary>
    Public Function DevAmbitoSTR(ByVal cipo As Integer) As String
        Dim re As String
        If cipo = 1 Then
            re = "Producción"
        ElseIf cipo = 2 Then
            re = "Interno"
        Else
            re = "Comercial"
        End If
        Return re
    End Function
    ''' <summary>
    ''' "Comercial" and any unrecognized text both give 0, so a stored 5 becomes 0 after one load
    ''' and save.
    ''' </summary>
    Public Function DevAmbitoInt(ByVal cipo As String) As Integer
        Dim re As Integer
        If cipo = "Producción" Then
            re = 1
        ElseIf cipo = "Interno" Then
            re = 2
        Else
            re = 0
        End If
        Return re
    End Function
    ''' <summary>
    ''' Rebuilds the tax, print and scope lists; the print and scope texts match exactly the strings
    ''' the Dev*Int functions recognize.
    ''' </summary>
    Private Sub ListarTodas()
        cmbiva.Items.Clear()
        ' A non-contributor gets only tax 0. A contributor gets tax 1 preselected, taxes 2 and 3
        ' only when their rates are above zero, and tax 0 last.
        If IsContribuyente = False Then
            cmbiva.Items.Add(DevTaxNameSTR(0))
        Else
            cmbiva.Text = DevTaxNameSTR(1)
            cmbiva.Items.Add(DevTaxNameSTR(1))
            If Iva2 > 0 Then cmbiva.Items.Add(DevTaxNameSTR(2))
            If Iva3 > 0 Then cmbiva.Items.Add(DevTaxNameSTR(3))
            cmbiva.Items.Add(DevTaxNameSTR(0))
        End If
        ' Syncs the rate box with whatever tax text was preselected above.
        llenarceldasIva()
        cmbimpresion.Items.Clear()
        cmbimpresion.Items.Add("Impresora A")
        cmbimpresion.Items.Add("Impresora B")
        cmbimpresion.Items.Add("Impresora C")
        cmbimpresion.Items.Add("Impresora D")
        cmbimpresion.Items.Add("Impresora E")
        cmbimpresion.Items.Add("Sin Impresión")
        cmbambito.Items.Clear()
        cmbambito.Items.Add("Producción")
        cmbambito.Items.Add("Interno")
        cmbambito.Items.Add("Comercial")
        Dev_Moneda_ListAdd(cmbmonedappal)
    End Sub
    ''' <summary>
    ''' Fills each combo left empty with a default: tax 1 for contributors or tax 0 otherwise, "Sin
    ''' Impresión", "Comercial" and currency 0.
    ''' </summary>
    Private Sub llamalistaSTR()
        cmbiva.Text = cmbiva.Text
        If cmbiva.Text = "" Then
            If IsContribuyente = False Then
                cmbiva.Text = DevTaxNameSTR(0)
            Else
                cmbiva.Text = DevTaxNameSTR(1)
            End If
        End If
        cmbimpresion.Text = cmbimpresion.Text
        If cmbimpresion.Text = "" Then
            cmbimpresion.Text = "Sin Impresión"
        End If
        cmbambito.Text = cmbambito.Text
        If cmbambito.Text = "" Then
            cmbambito.Text = "Comercial"
        End If
        cmbmonedappal.Text = cmbmonedappal.Text
        If cmbmonedappal.Text = "" Then
            cmbmonedappal.Text = DevMonedaSTR(0)
        End If
    End Sub
    ''' <summary>
    ''' Matches the tax combo text against tax names 1–3; anything else, including the tax 0 name or
    ''' an empty box, gives a rate of 0. For example, when the text equals DevTaxNameSTR(2),
    ''' txteiva1 shows Iva2.
    ''' </summary>
    Public Sub llenarceldasIva()
        Dim valIva As Double = 0
        If cmbiva.Text = DevTaxNameSTR(1) Then
            valIva = Iva1
        ElseIf cmbiva.Text = DevTaxNameSTR(2) Then
            valIva = Iva2
        ElseIf cmbiva.Text = DevTaxNameSTR(3) Then
            valIva = Iva3
        Else
            valIva = 0
        End If
        txteiva1.Text = valIva
    End Sub


    ''' <summary>
    ''' Passing True locks the form: the text boxes, including txtpr1 and txtpr2, become read-only,
    ''' and the flag is inverted so the combos and save/cancel commands are disabled. Passing False
    ''' makes the main boxes writable and enables those commands, but leaves txtpr1 and txtpr2 as
    ''' they were.
    ''' </summary>
    Private Sub Inv_bloqCotroles(ByVal falsep As Boolean, Optional ByVal nuevosC As Integer = 0)
        txtdescribe.ReadOnly = falsep
        txtdepartamento.ReadOnly = falsep
        txtcostfact.ReadOnly = falsep
        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep
        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        If falsep = True Then
            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            falsep = False
        Else
            falsep = True
        End If
        cmbimpresion.Enabled = falsep
        cmbambito.Enabled = falsep
        cmbmonedappal.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep
        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep
        cmbiva.Enabled = falsep
        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep
        lnldicelo.Visible = falsep

    End Sub

    Private Sub iServicios_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' The button only forwards to the menu item, so saving logic lives in one handler.
    ''' </summary>
    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        GuardarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Validates the fields, then inserts or updates depending on esnuevo, optionally replicates
    ''' the statement to linked branches, and reloads the saved row.
    ''' </summary>
    Private Sub GuardarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripMenuItem.Click

        If txtcode.Text = "" Then
            MsgBox("¡Falta el codigo del Servicio a crear!", vbExclamation, "Error en campo")
            Return
        End If
        If txtdescribe.Text = "" Then
            MsgBox("¡Falta la Descripción del Servicio a crear!", vbExclamation, "Error en campo")
            txtdescribe.Focus()
            Return
        End If
        ' Cleaning happens after the emptiness checks, and the description is forced to upper case
        ' before it is stored.
        txtcode.Text = LimpiarCaracterStrangeSTR(txtcode.Text)
        txtdescribe.Text = LimpiarCaracterStrangeSTR(txtdescribe.Text.ToUpper)
        If cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Impuesto de este Servicio!", vbExclamation, "Error en campo")
            cmbiva.Focus()
            Return
        End If
        If (IsNumeric(txtprecio1.Text)) = False Then
            MsgBox("¡Debe especificar Precio de venta válido!", vbExclamation, "Error en campo")
            txtprecio1.Focus()
            Return
        End If
        ' Each listed box must be numeric; the first one that fails gets the focus and saving
        ' stops.
        For Each caja As Control In {txtprecio2, txtcostfact, txtprcosto1, txtprcosto2, txtpr1, txtpr2}
            If IsNumeric(caja.Text) = False Then
                MsgBox("¡Debe especificar un valor numérico válido!", vbExclamation, "Error en campo")
                caja.Focus()
                Return
            End If
        Next
        If txtdepartamento.Text = "" Then txtdepartamento.Text = "SERVICIO"
        If cmbimpresion.Text = "" Then cmbimpresion.Text = DevComandaSTR(0)
        ' These labels fall back to 0 so the CDbl calls in the SQL text below cannot fail on them.
        If (IsNumeric(lblCostoOtrMoney.Text)) = False Then
            lblCostoOtrMoney.Text = 0
        End If
        If (IsNumeric(lblcostohistoric.Text)) = False Then
            lblcostohistoric.Text = 0
        End If
        Dim SQ As String
        If esnuevo = 1 Then
            ' Numbers go through CDbl and have any comma replaced by a dot, so a comma-decimal
            ' value such as "12,5" is written as 12.5. The unit is fixed to 'UNI', and the seven
            ' movement and history counters start at 0.
            SQ = "INSERT INTO servicios(scode,sdescribe,sdepartamento,scosto,scostoreal,sgastos,sdesc1,sventa1,sporc1,sventa2,sporc2,smedida,siva,scmd,sambito,ssalidasx,stotalsalidas,shoy,stotalhoy,sehoy,setotalhoy,schistoric,smoneydif) VALUES(" & "'" & MySqlHelper.EscapeString(txtcode.Text) & "','" & MySqlHelper.EscapeString(Replace(txtdescribe.Text, "'", "")) & "','" & MySqlHelper.EscapeString(Replace(txtdepartamento.Text.ToUpper, "'", "")) & "'," & Replace(CDbl(lblCostoOtrMoney.Text), ",", ".") & "," & Replace(CDbl(txtcostfact.Text), ",", ".") & "," & Replace(CDbl(txtprcosto1.Text), ",", ".") & "," & Replace(CDbl(txtprcosto2.Text), ",", ".") & "," & Replace(CDbl(txtprecio1.Text), ",", ".") & "," & Replace(CDbl(txtpr1.Text), ",", ".") & "," & Replace(CDbl(txtprecio2.Text), ",", ".") & "," & Replace(CDbl(txtpr2.Text), ",", ".") & "," & "'UNI'," & DevTaxNameINT(cmbiva.Text) & "," & DevComandaInt(cmbimpresion.Text) & "," & DevAmbitoInt(cmbambito.Text) & "," & "0,0,0,0,0,0,0," & DevMonedaID(cmbmonedappal.Text) & ");"
            ' Only a True result from CrearVarios counts as success; otherwise an error is shown
            ' and the form stays editable.
            If CrearVarios(SQ, 0) = True Then
                Inv_bloqCotroles(True)
                toton = False
                ' With branches linked, the same SQL is offered for replication with operation 3
                ' (create), and the local success message is skipped.
                If SucurYes = 1 Then
                    Dim Regreso As Int16 = MsgBox("¿Desea crear este Servicio en las sucursales vinculadas?", vbQuestion + vbYesNo, "Crear Servicio en Sucursales")
                    If Regreso = vbYes Then
                        EntornoSucursalPrepara(3, txtcode.Text, SQ, 0, False)
                    End If
                Else
                    MsgBox("Nuevo Servicio (" & txtcode.Text & ") Creado Satisfactoriamente", vbInformation, "Servicio Nuevo")
                End If
                Inv_bloqCotroles(True)
                toton = False
                ' Reloading through FindServicio resets esnuevo to 0, so a later save of the same
                ' service updates rather than inserting again.
                FindServicio(txtcode.Text)
            Else
                MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos")
                Return
            End If
        Else
            ' The stored historic cost is replaced with ultimocosto before the UPDATE is built.
            ' The UPDATE leaves scode and the movement counters untouched.
            lblcostohistoric.Text = ultimocosto
            SQ = "UPDATE servicios SET sdescribe ='" & MySqlHelper.EscapeString(Replace(txtdescribe.Text, "'", "")) & "',sdepartamento ='" & MySqlHelper.EscapeString(Replace(txtdepartamento.Text.ToUpper, "'", "")) & "',scosto =" & Replace(CDbl(lblCostoOtrMoney.Text), ",", ".") & ",scostoreal =" & Replace(CDbl(txtcostfact.Text), ",", ".") & ",sgastos =" & Replace(CDbl(txtprcosto1.Text), ",", ".") & ",sdesc1 =" & Replace(CDbl(txtprcosto2.Text), ",", ".") & ",sventa1 =" & Replace(CDbl(txtprecio1.Text), ",", ".") & ",sporc1 =" & Replace(CDbl(txtpr1.Text), ",", ".") & ",sventa2 =" & Replace(CDbl(txtprecio2.Text), ",", ".") & ",sporc2 =" & Replace(CDbl(txtpr2.Text), ",", ".") & ",smedida='UNI',siva=" & DevTaxNameINT(cmbiva.Text) & ",scmd=" & DevComandaInt(cmbimpresion.Text) & ",sambito=" & DevAmbitoInt(cmbambito.Text) & ",schistoric=" & Replace(CDbl(lblcostohistoric.Text), ",", ".") & ",smoneydif=" & DevMonedaID(cmbmonedappal.Text) & " WHERE scode ='" & MySqlHelper.EscapeString(txtcode.Text) & "';"
            If CrearVarios(SQ, 0) = True Then
                MsgBox("Servicio (" & txtcode.Text & ") Modificado Satisfactoriamente", vbInformation, "Servicio Guardado")
                If SucurYes = 1 Then
                    Dim Regreso As Int16 = MsgBox("¿Desea Modificar este Servicio en las sucursales vinculadas?", vbQuestion + vbYesNo, "Modificar Producto en Sucursales")
                    If Regreso = vbYes Then
                        ' Operation 4 replicates the modification to the branches using the same
                        ' UPDATE text.
                        EntornoSucursalPrepara(4, txtcode.Text, SQ, 0, False)
                    End If
                End If
                Inv_bloqCotroles(True)
                toton = False
                FindServicio(txtcode.Text)
                ' When the service appears in compound items, the user is warned and the method
                ' returns, skipping the summary and search-box reset below.
                If RevisarinComb(txtcode.Text, "=4") = True Then
                    MsgBox("Este Servicio Aparece en varios Compuestos debe Abrirlos y Editarlos", vbInformation, "Control de Compuestos")
                    Return
                End If
            Else
                MsgBox("¡Imposible guardar este Servicio! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos")
                Return
            End If
        End If
        ' imagenfiles is cleared and refilled with a pipe-separated summary of the saved fields,
        ' in the fixed order description, cost, price 1, percent 1, price 2, percent 2, tax, print
        ' and scope.
        imagenfiles.Length = 0
        imagenfiles.Append(txtdescribe.Text & "|" & lblCostoOtrMoney.Text & "|" & txtprecio1.Text & "|" & txtpr1.Text & "|" & txtprecio2.Text & "|" & txtpr2.Text & "|" & cmbiva.Text & "|" & cmbimpresion.Text & "|" & cmbambito.Text)
        ' Search is re-enabled and emptied so the next lookup can start immediately.
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        CancelarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the service list with its add button enabled and its caption and label set for
    ''' services.
    ''' </summary>
    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        ListadoServicios.lblllamada.Text = "Productos de Servicio"
        ListadoServicios.btnadd.Enabled = True
        ListadoServicios.Text = "Lista de Servicios"
        ListadoServicios.Show()
    End Sub

    ''' <summary>
    ''' Enter in the description box moves the focus to the department box instead of inserting a
    ''' newline.
    ''' </summary>
    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdepartamento.Focus()
        End If
    End Sub

End Class
