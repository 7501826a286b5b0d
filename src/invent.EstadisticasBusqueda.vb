' Looks up products by code and builds an inventory statistics grid for the product shown on the
' form. Pressing Enter in the search box calls FindProduct, which queries the productos table by
' pcode and either loads the product into the form or offers to create it. IEstadistica reads
' quantities and costs already shown in the form's labels and text boxes and writes them as
' sectioned rows into DbEstadistics. It calls CleanEstaiscuica first, because that rebuilds the
' four columns every added row relies on. The shared MyCommand, MyAdapter, MyData and CoN objects
' are reused by each lookup.
Imports System.Data.OleDb
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DTPFiscalModulesCOM
Imports DFiscalCOM
Imports Microsoft.Reporting.WinForms

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the form from the menu; no state is saved here.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Enter only triggers a search while the save button is disabled, so a search cannot
        ' replace the form's contents while that button is enabled.
        If cmdsalvar.Enabled = False Then
            ' Chr(13) is the Enter key; single quotes are stripped from the visible text too, so
            ' the box shows the code actually searched.
            If e.KeyChar = Chr(13) Then
                txtsearch.Text = Replace(txtsearch.Text, "'", "")
                FindProduct(Trim(txtsearch.Text))
            End If
        End If
    End Sub
    ''' <summary>
    ''' With replyd False the grid is only reset to empty columns. With True it fills sections for
    ''' initial stock, entries, exits, balances and relevant data, and any exception resets the
    ''' whole grid.
    ''' </summary>
    Private Sub IEstadistica(ByVal replyd As Boolean)
        CleanEstaiscuica()
        If replyd = True Then
            Try
                Dim Existencia_inicial As Double = 0
                Dim Actuales As Double = 0
                ' Stock on hand plus deposits 1 to 10 are summed, and any box that is not numeric
                ' counts as 0. For example, 5 in txtexistencia, 3 in deposit 2 and blanks
                ' elsewhere give 8.
                If IsNumeric(txtexistencia.Text) = True Then Actuales = CDbl(txtexistencia.Text)
                Existencia_inicial += Actuales

                Actuales = 0
                If IsNumeric(txtdeposito1.Text) = True Then Actuales = CDbl(txtdeposito1.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito2.Text) = True Then Actuales = CDbl(txtdeposito2.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito3.Text) = True Then Actuales = CDbl(txtdeposito3.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito4.Text) = True Then Actuales = CDbl(txtdeposito4.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito5.Text) = True Then Actuales = CDbl(txtdeposito5.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito6.Text) = True Then Actuales = CDbl(txtdeposito6.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito7.Text) = True Then Actuales = CDbl(txtdeposito7.Text)
                Existencia_inicial += Actuales

                Actuales = 0
                If IsNumeric(txtdeposito8.Text) = True Then Actuales = CDbl(txtdeposito8.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito9.Text) = True Then Actuales = CDbl(txtdeposito9.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                If IsNumeric(txtdeposito10.Text) = True Then Actuales = CDbl(txtdeposito10.Text)
                Existencia_inicial += Actuales
                Actuales = 0
                ' The available maximum is formatted with the format chosen from the unit in
                ' cmbuni, not with decTot like the money columns.
                lblmaxexisteavailable.Text = My_Formati(Existencia_inicial, DevFormatoUnidadINT(cmbuni.Text), 1)

                ' Each section header is a one-cell row, and RowCount - 1 addresses the row just
                ' added so only that header gets the bold, coloured style.
                DbEstadistics.Rows.Add(New Object() {"INVENTARIO INICIAL"})
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow
                Dim Total_inicial As Double = 0
                Dim Cantidad_inicial As Double = 0

                Dim Imp_Cant As Double = 0
                Dim Total_Entradas As Double = 0

                Dim Salidas_Cantidad As Double = 0
                Dim Imp_CantS As Double = 0

                Dim Tmpcant As Double = 0
                Dim Tmppro As Double = 0
                Dim Tmptot As Double = 0

                ' The average is computed only when both quantity and cost are positive, which
                ' avoids dividing by zero. For example, 10 units costing 250 give an average of
                ' 25, and 0 units give 0.
                If IsNumeric(lblinventinicial.Text) = True Then Tmpcant = CDbl(lblinventinicial.Text)
                If IsNumeric(lblcostoinicial.Text) = True Then Tmptot = CDbl(lblcostoinicial.Text)
                If Tmpcant > 0 And Tmptot > 0 Then Tmppro = Tmptot / Tmpcant

                DbEstadistics.Rows.Add(New Object() {"Inicial del Mes", Tmpcant, My_Formati(Tmppro, decTot, 1), My_Formati(Tmptot, decTot, 1)})
                'TOTAL INICIAL

                Cantidad_inicial = Tmptot
                ' From here on, Total_inicial holds the initial quantity and Cantidad_inicial
                ' holds the initial cost. The Total Inicial row and the Total Saldos row both use
                ' them that way.
                Total_inicial = Tmpcant

                DbEstadistics.Rows.Add(New Object() {"Total Inicial", Total_inicial, "", My_Formati(Cantidad_inicial, decTot, 1)})
                DbEstadistics.Rows.Add(New Object() {"ENTRADAS"}) 'Agregamos una fila row
                'establecemos propiedades al nuevo Row
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow

                Tmpcant = 0
                Tmppro = 0
                Tmptot = 0

                ' Production entries are read first because the purchases row below is derived by
                ' subtracting them from the overall entries.
                If IsNumeric(lblcantingproduce.Text) = True Then Tmpcant = CDbl(lblcantingproduce.Text)
                If IsNumeric(lblcostoingproduce.Text) = True Then Tmptot = CDbl(lblcostoingproduce.Text)
                If Tmpcant > 0 And Tmptot > 0 Then Tmppro = Tmptot / Tmpcant

                DbEstadistics.Rows.Add(New Object() {"Por Producción", Tmpcant, My_Formati(Tmppro, decTot, 1), My_Formati(Tmptot, decTot, 1)})
                Dim Tmpcant_produce As Double = 0
                Dim Tmppro_produce As Double = 0
                Dim Tmptot_produce As Double = 0

                ' Purchases or direct entries are overall entries minus production entries. For
                ' example, 50 entered with 20 from production gives 30. A negative difference is
                ' still shown, but its average stays 0.
                If IsNumeric(lblentradas.Text) = True Then Tmpcant_produce = CDbl(lblentradas.Text)
                If IsNumeric(lblcostoentradas.Text) = True Then Tmptot_produce = CDbl(lblcostoentradas.Text)
                Tmpcant_produce = Tmpcant_produce - Tmpcant
                Tmptot_produce = Tmptot_produce - Tmptot

                If Tmpcant_produce > 0 And Tmptot_produce > 0 Then Tmppro_produce = Tmptot_produce / Tmpcant_produce

                DbEstadistics.Rows.Add(New Object() {"Por Compras o Ingreso directo", Tmpcant_produce, My_Formati(Tmppro_produce, decTot, 1), My_Formati(Tmptot_produce, decTot, 1)})
                ' Total entries add the production and purchase parts back together, so they equal
                ' the lblentradas and lblcostoentradas figures whenever those were numeric.
                Total_Entradas = Tmptot + Tmptot_produce
                Imp_Cant = Tmpcant + Tmpcant_produce
                DbEstadistics.Rows.Add(New Object() {"Total Entradas", Imp_Cant, "", My_Formati(Total_Entradas, decTot, 1)})
                'SALIDAS
                DbEstadistics.Rows.Add(New Object() {"SALIDAS"}) 'Agregamos una fila row
                'establecemos propiedades al nuevo Row
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow
                Tmpcant = 0
                Tmppro = 0
                Tmptot = 0

                ' Exits from sales, adjustments and production are each shown with their own
                ' average and are accumulated into Imp_CantS (quantity) and Salidas_Cantidad
                ' (cost).
                If IsNumeric(lblsalidas.Text) = True Then Tmpcant = CDbl(lblsalidas.Text)
                If IsNumeric(lblcostosalidas.Text) = True Then Tmptot = CDbl(lblcostosalidas.Text)
                If Tmpcant > 0 And Tmptot > 0 Then Tmppro = Tmptot / Tmpcant
                DbEstadistics.Rows.Add(New Object() {"   Por Ventas", Tmpcant, My_Formati(Tmppro, decTot, 1), My_Formati(Tmptot, decTot, 1)})
                Salidas_Cantidad += Tmptot
                Imp_CantS += Tmpcant
                Tmpcant = 0
                Tmppro = 0
                Tmptot = 0

                If IsNumeric(lblajustado.Text) = True Then Tmpcant = CDbl(lblajustado.Text)
                If IsNumeric(lblcostoajustado.Text) = True Then Tmptot = CDbl(lblcostoajustado.Text)
                If Tmpcant > 0 And Tmptot > 0 Then Tmppro = Tmptot / Tmpcant
                DbEstadistics.Rows.Add(New Object() {"   Por Ajustes", Tmpcant, My_Formati(Tmppro, decTot, 1), My_Formati(Tmptot, decTot, 1)})
                Salidas_Cantidad += Tmptot
                Imp_CantS += Tmpcant
                Tmpcant = 0
                Tmppro = 0
                Tmptot = 0

                If IsNumeric(lblcantproduce.Text) = True Then Tmpcant = CDbl(lblcantproduce.Text)
                If IsNumeric(lblcostoproduce.Text) = True Then Tmptot = CDbl(lblcostoproduce.Text)
                If Tmpcant > 0 And Tmptot > 0 Then Tmppro = Tmptot / Tmpcant
                DbEstadistics.Rows.Add(New Object() {"   Por Producción", Tmpcant, My_Formati(Tmppro, decTot, 1), My_Formati(Tmptot, decTot, 1)})
                Salidas_Cantidad += Tmptot
                Imp_CantS += Tmpcant

                DbEstadistics.Rows.Add(New Object() {"   Total Salidas", Imp_CantS, "", My_Formati(Salidas_Cantidad, decTot, 1)})
                'SALDOS
                DbEstadistics.Rows.Add(New Object() {"SALDOS"}) 'Agregamos una fila row
                'establecemos propiedades al nuevo Row
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkGray
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Yellow
                ' The balance is initial plus entries minus exits, for both quantity and cost. For
                ' example, 100 initial, 50 in and 30 out give 120 units.
                DbEstadistics.Rows.Add(New Object() {"   Total Saldos", Total_inicial + Imp_Cant - Imp_CantS, "", My_Formati(Cantidad_inicial + Total_Entradas - Salidas_Cantidad, decTot, 1)})
                ' The unit cost row is taken from the weighted cost label as shown, not recomputed
                ' from the balance row.
                DbEstadistics.Rows.Add(New Object() {"   Costo Promedio Unitario", "", My_Formati(lblcostoponderado.Text, decTot, 1)})

                DbEstadistics.Rows.Add(New Object() {""})
                DbEstadistics.Rows.Add(New Object() {"DATOS RELEVANTES"}) 'Agregamos una fila row
                'establecemos propiedades al nuevo Row
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.Font = New Font("Arial", 12, FontStyle.Bold)
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.BackColor = Color.DarkBlue
                DbEstadistics.Item(0, DbEstadistics.RowCount - 1).Style.ForeColor = Color.Wheat
                ' These today figures are converted without an IsNumeric check, so non-numeric
                ' label text throws, and the catch then clears the entire grid rather than only
                ' these rows.
                DbEstadistics.Rows.Add(New Object() {"   Total Entradas HOY", CDbl(lblhoyentra.Text), "", My_Formati(CDbl(lblhoyentratotal.Text), decTot, 1)})
                DbEstadistics.Rows.Add(New Object() {"   Total Salidas HOY", CDbl(lblhoysale.Text), "", My_Formati(CDbl(lblhoytotal.Text), decTot, 1)})
                DbEstadistics.Rows.Add(New Object() {"   Vendido por ultima vez el " & lblutimafecha.Text})
            Catch ex As Exception
                ' On any failure the partly built grid is discarded and the labels are reset, so a
                ' half-filled report is never left visible.
                CleanEstaiscuica()
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Resets the statistics labels to 0 and rebuilds the grid's four columns: description,
    ''' quantity, average and total cost. The currency in Mone is appended to the two money headers.
    ''' IEstadistica depends on this column order when it adds four-element rows.
    ''' </summary>
    Public Sub CleanEstaiscuica()
        lblprominvinicia.Text = 0
        lblpromentradas.Text = 0
        lblcostorealvendido.Text = 0
        lblprosalida.Text = 0
        lblproajusta.Text = 0
        lblpromproduce.Text = 0
        lblpromingproduce.Text = 0
        lblpromcostcomp.Text = 0
        lblcantcomp.Text = 0
        lblcostcomp.Text = 0
        lblmaxexisteavailable.Text = 0
        DbEstadistics.Rows.Clear()
        DbEstadistics.Columns.Clear()
        ' The numeric first argument becomes the column name, so the columns are named 0 to 3,
        ' while the second argument is the visible header.
        DbEstadistics.Columns.Add(0, "Descripción")
        DbEstadistics.Columns.Add(1, "Cantidad")
        DbEstadistics.Columns.Add(2, "Promedio " & Mone.ToString)
        DbEstadistics.Columns.Add(3, "Costo Total " & Mone.ToString)

        DbEstadistics.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbEstadistics.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbEstadistics.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Fixed widths give the description 300 pixels and each numeric column 130.
        DbEstadistics.Columns(0).Width = 300
        DbEstadistics.Columns(1).Width = 130
        DbEstadistics.Columns(2).Width = 130
        DbEstadistics.Columns(3).Width = 130
    End Sub
    ''' <summary>
    ''' Returns True when a product code must be rejected and shows the reason to the user. Empty
    ''' input is accepted silently and returns False.
    ''' </summary>
    Public Function HayErroresCaracteresCodigo(ByVal Bfind As String) As Boolean
        'esta funcion evalua caracteres especiales que no deben ser usados como find
        ' solo se permiten algunos de ellos
        Dim Resultado As Boolean = False
        If Bfind = "" Then
            Return False
        ElseIf UCase(Bfind) = "SERVICIO" Then

            ' The comparison is upper-cased, so servicio, Servicio and SERVICIO are all refused.
            ' 48 shows an exclamation icon.
            MsgBox("¡No se puede crear un producto con este codigo!", 48, "Código prohibido")
            Return True
        Else
            Dim i As Integer
            Dim Prohibido() As String
            Dim resulvini As Integer
            ' The array gets 15 slots, 0 to 14, one per forbidden character filled in below.
            ReDim Preserve Prohibido(14)
            Prohibido(0) = "\"
            Prohibido(1) = "/"
            Prohibido(2) = "*"
            Prohibido(3) = "?"
            Prohibido(4) = "'"
            Prohibido(5) = """"
            Prohibido(6) = "<"
            Prohibido(7) = ">"
            Prohibido(8) = "|"
            Prohibido(9) = ":"
            Prohibido(10) = ";"
            Prohibido(11) = "!"
            Prohibido(12) = "#"
            Prohibido(13) = "$"
            Prohibido(14) = "&"
            ' The loop stops at the first forbidden character found, so only one message appears.
            ' For example, AB/12 matches / at index 2 and returns True.
            For i = 0 To Prohibido.Length - 1
                resulvini = Bfind.IndexOf(Prohibido(i))
                If resulvini >= 0 Then
                    Resultado = True
                    Exit For
                End If
            Next i
            If Resultado = True Then MsgBox("¡No se permiten estos caracteres especiales en un codigo \ / * ? ' "" < > | : ; ! ? # $ &", 48, "Use formato estandar alfanumerico")
            Return Resultado
        End If
    End Function
    ''' <summary>
    ''' Loads the product whose pcode equals Bfind into the form, or, if none exists, offers to
    ''' create it. Nothing happens for an empty code or when the connection fails.
    ''' </summary>
    Friend Sub FindProduct(ByVal Bfind As String)

        If Bfind = "" Then
            Exit Sub
        End If
        ' Quotes are stripped again here because this method can also be called directly, not only
        ' from the search box.
        Bfind = Replace(Bfind, "'", "")
        Esnuevo = 0
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The code is passed as a parameter, so the value is bound rather than joined into the SQL
        ' text.
        MyCommand.CommandText = "select * FROM productos where pcode=@pcode "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", Bfind)
        MyAdapter.SelectCommand = MyCommand


        Try
            MyAdapter.Fill(MyData)
            ' When no product matches, the connection is closed before the associated-code check,
            ' and a code already used as an associated code cannot be reused.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Dim EsPsudoCode As Boolean = GetPseudoCod(Bfind)
                If EsPsudoCode = True Then
                    MsgBox("¡El Código " & Bfind & ",ya existe como código asociado, No puede usar este código!", 48, "Código asociado encontrado")
                    txtsearch.Text = ""
                    txtcode.Text = ""
                    Exit Sub
                End If
                MsgBox("¡El Código " & Bfind & ",solicitado no existe!", 48, "Producto No existente")
                ' While KeepLock is True, the user only sees the not-found message and is never
                ' offered creation.
                If KeepLock = False Then
                    ' 32 + 4 asks a Yes/No question with a question icon, and 6 is the Yes answer;
                    ' any other answer clears the search and code boxes.
                    Dim Resplus As Short = CInt(MsgBox("¿Desea crear este producto?", 32 + 4, "Crear Producto Nuevo"))
                    If Resplus = 6 Then
                        ' This check runs on Bfind, the code that is actually created.
                        Dim CARATERES_INVALIDOS As Integer = FindInvalidCharacters(Bfind)
                        If CARATERES_INVALIDOS > 0 Then
                            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", 48, "Código Incorrecto")
                            txtsearch.Focus()
                            Exit Sub
                        End If
                        ' The new product is created with the code upper-cased. The following
                        ' lines then put default unit, type, currency and empty images into the
                        ' form for the user to complete.
                        crearFromCompras(Bfind.ToUpper)

                        cmbuni.Text = "UNI"
                        VerHistoric(Bfind)
                        cmbtipoA.Text = DevTipoProdSTR(0)
                        cmbmonedappal.Text = DevMonedaSTR(0)
                        pcategory.Image = Nothing
                        pbpicture.Image = Nothing
                        LlamalistaSTR()
                        TabControl1.SelectTab(0)
                        txtdescribe.Focus()
                    Else
                        txtsearch.Text = ""
                        txtcode.Text = ""
                    End If
                End If

            Else
                ' Mi_carga runs first with False and then with True. The connection stays open
                ' across both calls and the image load, and is closed only after them.
                Mi_carga(False)
                Mi_carga(True)
                Try
                    ' The image is looked up by the code now in txtcode, in the company's Data
                    ' folder, as a .jpg file. A failure just leaves the picture empty.
                    pbpicture.Image = Returnimage(txtcode.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbpicture.Image = Nothing
                End Try
                CN_Close(CoN)
                ' Names are resolved only for ids above 0, and Val gives 0 for non-numeric text,
                ' so blank ids leave the name boxes unchanged.
                If Val(txtiddep.Text) > 0 Then txtdepartamento.Text = DevolverDepartayMarcaSTR(0, Val(txtiddep.Text))
                If Val(Txtidsublinea.Text) > 0 Then TxtsubDepartamento.Text = DevolverDepartayMarcaSTR(1, Val(Txtidsublinea.Text))
                If Val(txtidprovee.Text) > 0 Then txtprovee.Text = DevolverNombreProveedorSTR(Val(txtidprovee.Text), 0)
                VerHistoric(Bfind)
            End If

        Catch ex As Exception
            ' Any query or load error only closes the connection, with no message shown, so the
            ' form keeps whatever it held before the error.
            CN_Close(CoN)
        End Try
    End Sub


End Class
