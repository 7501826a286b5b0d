' Builds tab-separated .Res report files under the company Data folder that total product
' movements by line or by supplier, and updates accumulated amounts on a mesoneros row.
' ReportePorDepartamento first reads the list of groups, then runs one products query per group.
' For each group that has rows it sums units, sales, cost and tax and writes one line. When HP1 is
' 0 it also appends a services line and a line built by ObtieneLineaCTRLSDeparta from a monthly
' CTRL+S file. The connection CoN, MyCommand, MyAdapter and MyData are module-level and reused, so
' each phase reconnects with ConectaLe and closes with CN_Close before the next one.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading 'CLASE PARA LOS THREADS
Imports MySql.Data.MySqlClient
Imports System.Security.AccessControl
Imports System.Environment
Imports System.Text
Imports System.Net.Mail
Imports TfhkaNet
Imports System.Math
Imports System.Security.Cryptography

Partial Module ModMain

    ''' <summary>
    ''' Adds totalC to vonce and totalventa to vdoce on the row whose vid is id1, and stamps vfecha1
    ''' with the cash date from Main.lblfecaja. The result is True only when CrearVarios reports
    ''' success.
    ''' </summary>
    Friend Function ComisionMesoneros(id1 As Integer, totalC As Double, totalventa As Double) As Boolean
        Dim N1 As Integer = 0
        If Module1.CrearVarios("UPDATE mesoneros SET vfecha1='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',vonce=vonce+" & PrepararMontosDBLparaDB(totalC) & ",vdoce=vdoce+" & PrepararMontosDBLparaDB(totalventa) & " WHERE vid=" & id1 & ";", 0) Then
            N1 = 1
        End If
        If N1 > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' TIPO DE REPORTE DEPENDIENDO DEL PARAMETRO
    ''' HP1=1 PRODUCTOS
    ''' HP1=2 PROVEEDORES
    ''' </summary>
    ''' <param name="HP1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ReportePorDepartamento(nfile As String, HP1 As Short) As Boolean
        ' Returns False when the connection fails, when the group list is empty, or when it cannot
        ' be read; in these cases no report file is created.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim cantdeptos As Integer
        Dim CodDepto As String
        Dim NomDepto As String
        Dim tablaycamposBuscar As Short
        MyData = New DataTable
        MyCommand.Connection = CoN
        If HP1 = 2 Then
            MyCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC;"
            CodDepto = "sproid"
            NomDepto = "snombre"
        Else
            ' HP1 values 1, 3 and 4 select ltipolinea 3, 1 and 2. Any other value, including 0,
            ' leaves tablaycamposBuscar at 0.
            If HP1 = 1 Then
                tablaycamposBuscar = 3
            ElseIf HP1 = 3 Then
                tablaycamposBuscar = 1
            ElseIf HP1 = 4 Then
                tablaycamposBuscar = 2
            End If
            MyCommand.CommandText = "select lcodigo,llinea from mlinea where ltipolinea=" & tablaycamposBuscar & " order by llinea ASC;"
            CodDepto = "lcodigo"
            NomDepto = "llinea"
        End If
        ' Single-row placeholder, resized once the number of groups is known.
        Dim deptos1(0, 2) As String

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim rtn1 As Integer = Val(MyData.Rows.Count)
                ' ReDim to rtn1 gives indices 0 to rtn1, one slot more than the rows read. The
                ' loop at 92 also visits this extra slot; with 5 groups, slots 0–4 hold them and
                ' slot 5 is the extra.
                ReDim deptos1(rtn1, 2)
                For s As Integer = 0 To MyData.Rows.Count - 1
                    deptos1(s, 0) = MyData.Rows(s)(CodDepto).ToString
                    deptos1(s, 1) = MyData.Rows(s)(NomDepto).ToString
                Next
                cantdeptos = rtn1
                ' For HP1=0 the extra slot gets code "0" and no name, so products with pdepaid=0
                ' get their own line.
                If HP1 = 0 Then deptos1(cantdeptos, 0) = "0"
            End If
            CN_Close(CoN)
            If cantdeptos = 0 Then Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        Dim RutaExpSaldos As String = RutaMain.ToString & EmpFolder & "Data\" & "fDD-SA" & nfile & ".Res"
        If HP1 = 2 Then
            RutaExpSaldos = RutaMain.ToString & EmpFolder & "Data\" & "fPP-SR" & nfile & ".Res"
        End If
        ' File number 1 stays open until the end. ObtieneLineaCTRLSDeparta takes its own number
        ' from FreeFile so its read does not clash with this one.
        FileOpen(1, RutaExpSaldos, OpenMode.Output)
        Dim i As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim grantot, totv1, tde_vtasxdep, totiva1, tcosto, iva1, Tentrax As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        Try
            ' The bound is inclusive, so the extra slot described above is processed too.
            For i = 0 To cantdeptos
                If HP1 = 2 Then
                    MyCommand.CommandText = "select pproid, pproveedor, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pproid=" & Val(deptos1(i, 0)) & " and psalidasx > 0;"
                Else
                    MyCommand.CommandText = "select pdepaid, pdepartamento, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pdepaid=" & Val(deptos1(i, 0)) & " and psalidasx > 0;"
                End If
                MyAdapter.SelectCommand = MyCommand
                Try
                    ' MyData is shared across groups; its rows are cleared after each non-empty
                    ' fill. Any exception for one group is swallowed, and that group simply gets
                    ' no line.
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        Dim s As Integer
                        For s = 0 To MyData.Rows.Count - 1
                            If IsNumeric(MyData.Rows(s)("psalidasx").ToString) Then
                                Tentrax += Reemplazardecimales(MyData.Rows(s)("psalidasx").ToString)
                            End If
                            If IsNumeric(MyData.Rows(s)("ptotalsalidas").ToString) Then
                                ' ptotalsalidas replaces totv1 for each product; the running group
                                ' sum is kept in tde_vtasxdep at 115.
                                totv1 = Reemplazardecimales(MyData.Rows(s)("ptotalsalidas").ToString)
                            End If
                            If IsNumeric(MyData.Rows(s)("pcosto").ToString) Then
                                ' Cost is units times unit cost, rounded to decTot decimals; for
                                ' example, 3 units at 2.50 give 7.50.
                                tcosto = My_Formati(Reemplazardecimales(MyData.Rows(s)("psalidasx").ToString) * Reemplazardecimales(MyData.Rows(s)("pcosto").ToString), decTot, 0)
                            End If
                            ' Products with pden=1 contribute zero cost.
                            If Val(MyData.Rows(s)("pden").ToString) = 1 Then tcosto = 0
                            iva1 = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(s)("piva").ToString)))
                            tde_vtasxdep += totv1
                            ' Despite its name, totiva1 accumulates cost, which is written in the
                            ' cost column.
                            totiva1 += tcosto
                            ' Tax is the sale times the product's rate divided by 100, with the
                            ' rate passed through a two-decimal format first. A sale of 200 at
                            ' rate 16 adds 32.
                            grantot += My_Formati(totv1 * Format(iva1, "00.00") / 100, decTot, 0)
                        Next
                        MyData.Rows.Clear()
                        ' Column order is code, name, units with 3 decimals, sales, cost and tax;
                        ' the services and CTRL+S lines follow the same order.
                        PrintLine(1, deptos1(i, 0) & vbTab & deptos1(i, 1) & vbTab & (My_Formati(Tentrax, 3, 0)) & vbTab & My_Formati(tde_vtasxdep, decTot, 0) & vbTab & My_Formati(totiva1, decTot, 0) & vbTab & My_Formati(grantot, decTot, 0))
                        ' Accumulators are reset only after a line is written, so a group with no
                        ' rows leaves them at zero for the next one.
                        Tentrax = 0
                        tde_vtasxdep = 0
                        totiva1 = 0
                        grantot = 0
                    End If
                Catch ex As Exception
                End Try
            Next
            CN_Close(CoN)
            If HP1 = 0 Then
                If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                    MyData = New DataTable
                    MyCommand.Connection = CoN
                    ' Services are not grouped; all rows with ssalidasx>0 are summed into one
                    ' line.
                    MyCommand.CommandText = "select ssalidasx, stotalsalidas, scosto, siva FROM servicios where ssalidasx>0"
                    MyAdapter.SelectCommand = MyCommand
                    Tentrax = 0
                    tde_vtasxdep = 0
                    totiva1 = 0
                    grantot = 0
                    Try
                        MyAdapter.Fill(MyData)
                        If MyData.Rows.Count > 0 Then
                            Dim tcosto1, ivaServ As Double
                            Dim ii As Integer
                            For ii = 0 To MyData.Rows.Count - 1
                                ' Per-row values are reset so that a non-numeric quantity or total
                                ' counts as 0.
                                ivaServ = 0
                                tcosto1 = 0
                                Dim ss1, tot1 As Double
                                ss1 = 0
                                tot1 = 0
                                If IsNumeric(MyData.Rows(ii)("ssalidasx").ToString) Then
                                    ss1 = Reemplazardecimales(MyData.Rows(ii)("ssalidasx").ToString)
                                End If
                                If IsNumeric(MyData.Rows(ii)("stotalsalidas").ToString) Then
                                    tot1 = Reemplazardecimales(MyData.Rows(ii)("stotalsalidas").ToString)
                                End If
                                Tentrax += ss1
                                tcosto1 = ss1 * Reemplazardecimales(MyData.Rows(ii)("scosto").ToString)
                                ivaServ = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(ii)("siva").ToString)))
                                tde_vtasxdep += tot1
                                totiva1 += tcosto1
                                grantot += My_Formati(tot1 * Format(ivaServ, "00.00") / 100, decTot, 0)
                            Next
                            MyData.Rows.Clear()
                            ' Written with the fixed code 0 and the label "Servicios".
                            PrintLine(1, 0 & vbTab & "Servicios" & vbTab & (My_Formati(Tentrax, 3, 0)) & vbTab & My_Formati(tde_vtasxdep, decTot, 0) & vbTab & My_Formati(totiva1, decTot, 0) & vbTab & My_Formati(grantot, decTot, 0))
                            Tentrax = 0
                            tde_vtasxdep = 0
                            totiva1 = 0
                        End If
                        CN_Close(CoN)
                    Catch ex As Exception
                        CN_Close(CoN)
                    End Try
                End If
                Dim linect1 As String
                Dim StrIn As String
                Dim dtD As Date
                Dim fechacajareporte1 As String = ""
                StrIn = nfile
                ' The month defaults to the cash date. When nfile parses as a date, that date is
                ' used instead.
                dtD = Main.lblfecaja.Text

                If IsDate(StrIn) Then
                    dtD = nfile 'SI ES FECHA
                End If
                ' Builds the monthly key as the two-digit month, a hyphen, then the year; this key
                ' selects which fSCTRLS-IN file is read.
                fechacajareporte1 = VB.Format(dtD.Month, "00") & "-" & dtD.Year
                ' An empty fechaexacta keeps every day, and 0 keeps both entries and exits.
                linect1 = ObtieneLineaCTRLSDeparta(fechacajareporte1, "", 0)
                If linect1 <> "" Then
                    PrintLine(1, linect1)
                End If
            End If

            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            CN_Close(CoN)
            ' Any failure after the file is opened closes it and the connection, reports the error
            ' and returns False.
            Errores_locales(Err.Number, ex.Message, "Generando reporte por departamentos")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Funcion que busca linea fSCTRLS-IN....res y devuelve una linea para ser agregada a los reportes
    ''' Nentraosale=1 solo los ctrls+s que se ingresaron en el sistema
    ''' Nentraosale=2 solo ctrl+s que se dieron de salida
    ''' nentraosale=0 trata ambos tipos de entrada
    ''' </summary>
    ''' <param name="nfile">nombre de archivo fSCTRLS-IN</param>
    ''' <param name="nentraosale">Tipo de movimiento a buscar</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ObtieneLineaCTRLSDeparta(nfile As String, fechaexacta As String, nentraosale As Short) As String
        Dim InputCTRLS As String = RutaMain.ToString & EmpFolder & "Data\" & "fSCTRLS-IN" & nfile & ".Res"
        If Not My.Computer.FileSystem.FileExists(InputCTRLS) Then
            Return "" 'no existe el archivo para el reporte
        End If
        ' A free file number avoids colliding with file 1, which the caller still holds open.
        Dim nfall As Short = FreeFile()
        Try
            FileOpen(nfall, InputCTRLS, OpenMode.Input)
            Dim tarray(6) As Double
            Dim rtn1 As String = ""
            Dim cntLineasconinfo As Integer = 0
            While Not EOF(nfall)
                Dim tdato(8) As String
                Dim Leerfall As String = LineInput(nfall)
                ' Fields used: 0 is the date compared with fechaexacta, 5 to 7 are amounts, and 8
                ' is the direction, with 0 for entry and any other value for exit. A line with
                ' fewer than nine fields raises an error, which the Catch turns into "".
                tdato = Split(Leerfall, vbTab)
                Dim CampovaliValido As Boolean = True
                If fechaexacta <> "" Then
                    If fechaexacta <> tdato(0) Then          ' Que selecciones solo del dia que pasamos
                        CampovaliValido = False
                    End If
                End If
                ' A line must pass both the date filter and the direction filter to be counted.
                If (CampovaliValido = True And nentraosale > 0) Then
                    If nentraosale = 1 Then  ' Entradas del ctrls+s
                        If Val(tdato(8)) <> 0 Then
                            CampovaliValido = False
                        End If
                    ElseIf nentraosale = 2 Then ' Salida por el ctrls+s
                        If Val(tdato(8)) <> 1 Then
                            CampovaliValido = False
                        End If
                    End If
                End If
                If CampovaliValido = True Then
                    ' tarray slots 0–2 sum fields 5–7 of entries, and slots 3–5 sum the same
                    ' fields of exits.
                    If Val(tdato(8)) = 0 Then
                        If IsNumeric(tdato(5)) Then tarray(0) += tdato(5)
                        If IsNumeric(tdato(6)) Then tarray(1) += tdato(6)
                        If IsNumeric(tdato(7)) Then tarray(2) += tdato(7)
                    Else
                        If IsNumeric(tdato(5)) Then tarray(3) += tdato(5)
                        If IsNumeric(tdato(6)) Then tarray(4) += tdato(6)
                        If IsNumeric(tdato(7)) Then tarray(5) += tdato(7)
                    End If
                    cntLineasconinfo += 1
                End If
            End While
            If cntLineasconinfo > 0 Then
                ' Each column is entries minus exits; for example, 10 units in and 4 out give 6.
                ' The cost column is always 0. If no line matched, "" is returned and the caller
                ' writes nothing.
                rtn1 = 0 & vbTab & "Otros Servicios Extras por CTRL+S" & vbTab & (My_Formati(tarray(0) - tarray(3), 3, 0)) & vbTab & My_Formati(tarray(1) - tarray(4), decTot, 0) & vbTab & My_Formati(0, decTot, 0) & vbTab & My_Formati(tarray(2) - tarray(5), decTot, 0)
            End If
            FileClose(nfall)
            Return rtn1
        Catch ex As Exception
            FileClose(nfall)
            Return ""
        End Try
    End Function
    Friend Function ImageFlashInventoryToday(nfile As String, NreporGloblal As Boolean) As Boolean
        ' Delegates to ReportedeInventarios, prefixing nfile with "Dai-imag" and passing the
        ' global flag through unchanged.
        Return ReportedeInventarios("Dai-imag" & nfile, NreporGloblal)
    End Function

End Module
