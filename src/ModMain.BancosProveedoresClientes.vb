Imports MySql.Data.MySqlClient

Partial Module ModMain
#Region "Declaramos Publico"

    'variables de usuarios 

#End Region

#Region "Orden de Pagos"
    ''' <summary>
    ''' Deposito o Retiro a Cuentas Bancarias en Moneda Local
    ''' </summary>
    ''' <param name="quinfue"></param>
    ''' <param name="mas"></param>
    ''' <param name="valorToTal"></param>
    ''' <param name="cfecha"></param>
    ''' <param name="ref"></param>
    ''' <param name="concept"></param>
    ''' <param name="NoModifibanco"></param>
    ''' <param name="origen"></param>
    ''' <returns></returns>
    Friend Function Guardar_Bancos_Moving(ByVal quinfue As Integer, ByVal mas As String, ByVal valorToTal As Double, ByVal cfecha As String, ByVal ref As String, ByVal concept As String, NoModifibanco As Boolean, ByVal origen As String) As Boolean
        ' quinfue is already an Integer, so Val only passes it through; a bank id of zero means no
        ' account was chosen, and the call returns False before any balance update or ledger line.
        If Val(quinfue) = 0 Then
            Guardar_Bancos_Moving = False
            Exit Function
        End If
        ' When NoModifibanco is True, the banco table is left alone and only the ledger line below
        ' is written; when False, the stored balance is adjusted first.
        If NoModifibanco = False Then
            Dim FueBank As Boolean
            ' mas is placed as-is between btotal and the amount, so it must be an arithmetic
            ' operator such as "+" or "-". The amount is turned into text with the current
            ' culture, and any comma becomes a dot so MySQL reads a decimal: 1234,5 is sent as
            ' 1234.5.
            FueBank = CrearVarios("UPDATE banco SET btotal = btotal " & mas & " " & Replace(valorToTal, ",", ".") & " where bid ='" & Val(quinfue) & "';", 0)
            ' A failed balance update stops the call here, so no ledger line is appended for an
            ' amount that never reached the banco table.
            If FueBank = False Then
                Guardar_Bancos_Moving = False
                Exit Function
            End If
        End If
        ' The ledger record starts with "{" and holds, tab-separated: date, concept, reference,
        ' amount, the operator text, a constant 0 and the origin. One more tab and 0 are added
        ' when the line is written.
        Dim aData As String = "{" & cfecha & vbTab & concept & vbTab & ref & vbTab & valorToTal & vbTab & mas & vbTab & 0 & vbTab & origen
        Dim elano, elM As String
        Dim miD As Date
        ' cfecha is parsed by EformatTime, and the resulting month and year choose the monthly
        ' ledger file.
        miD = EformatTime(cfecha)
        ' The month key is the first three characters of the text Dev_Mes gives for the month,
        ' upper-cased, then a dash and the four-digit year.
        elano = Left(Dev_Mes(miD.Month), 3).ToUpper & "-" & miD.Year
        Dim MedioorTri As String
        ' Each bank has one file per month. The bank id is joined straight to the month key, so
        ' bank 7 writes to a name such as "7MAR-" plus the year and ".ban" under the company's
        ' Servicios folder.
        MedioorTri = RutaMain.ToString & EmpFolder & "Servicios\" & quinfue & elano & ".ban"

        ' FreeFile returns a file number not in use, which the legacy FileOpen/PrintLine/FileClose
        ' calls need.
        Dim FileNr As Short = FreeFile()

        Try
            ' Append mode creates the file if it is missing and always adds at the end, so each
            ' successful call adds exactly one line.
            FileOpen(FileNr, MedioorTri, OpenMode.Append)

            ' The trailing 0 becomes the last tab-separated field of every bank ledger line.
            PrintLine(FileNr, aData & vbTab & 0)
            FileClose(FileNr)
            Return True
        Catch ex As System.Exception
            FileClose(FileNr)
            Guardar_Bancos_Moving = False
        Finally
            FileClose(FileNr)
        End Try

    End Function
    ''' <summary>
    ''' Retiros por Pago a Proveedores
    ''' </summary>
    ''' <param name="Idetbanco"></param>
    ''' <param name="Tip"></param>
    ''' <param name="describelo"></param>
    ''' <returns></returns>
    Friend Function Add_TransBanking(ByVal idetbanco As String, ByVal tip As String, ByVal describelo As String) As Boolean

        ' Input of five characters or fewer skips all processing, and the function keeps its
        ' default False.
        If idetbanco.Length > 5 Then
            Try
                Dim aQuifue As Integer
                Dim aMonto As Double
                Dim aFecha As String
                Dim aConcepto As String
                Dim rData() As String
                ' Records are separated by "|" and the fields inside a record by "*".
                rData = Split(idetbanco, "|")
                Dim elData() As String
                Dim Ilbasde As Integer = 0
                Dim Cuantos As Integer = 0
                For i = LBound(rData) To UBound(rData)
                    ' Blank segments are skipped, for example the empty piece after a trailing
                    ' "|".
                    If rData(i).Trim <> "" Then
                        elData = Split(rData(i), "*")
                        ' The two record layouts keep their fields in different places. A "Pago
                        ' Movil" record has bank id at index 7, amount at 1, date at 10 and
                        ' concept at 2. Any other record has date at 0, concept at 1, bank id at 2
                        ' and amount at 7.
                        If elData(0) = "Pago Movil" Then
                            aQuifue = Val(elData(7))
                            ' The text field is converted implicitly to Double. Non-numeric text
                            ' throws, and the Catch below turns that into False for the whole
                            ' batch.
                            aMonto = elData(1)
                            aFecha = elData(10)
                            aConcepto = elData(2)
                        Else
                            aQuifue = Val(elData(2))
                            aMonto = elData(7)
                            aFecha = elData(0)
                            aConcepto = elData(1)
                        End If
                        ' tip becomes the operator applied to btotal. The record's concept goes in
                        ' as the reference, describelo as the concept, and the origin is empty.
                        ' The balance is always updated, because the NoModifibanco argument is
                        ' False.
                        Dim nuevotras As Boolean = Guardar_Bancos_Moving(aQuifue, tip, aMonto, aFecha, aConcepto, describelo, False, "")
                        If nuevotras = True Then
                            Ilbasde = Ilbasde + 1
                        Else
                            Cuantos = Cuantos + 1
                        End If
                    End If
                Next
                ' The batch succeeds only if successes strictly outnumber failures: 2 saved and 1
                ' failed gives True, 1 and 1 gives False. Lines already saved stay saved either
                ' way.
                If Ilbasde > Cuantos Then
                    Add_TransBanking = True
                Else
                    Add_TransBanking = False
                End If
            Catch ex As Exception
                Add_TransBanking = False
            End Try
        End If

    End Function
    ''' <summary>
    ''' Splits a "|"-separated list of "*"-separated cheque records and appends each to the monthly
    ''' cheque file, returning the same majority result as Add_TransBanking.
    ''' </summary>
    Friend Function ADD_TransCheque(ByVal Idetbanco As String, ByVal Tip As Short, ByVal Describelo As String, ByVal PedidoN As Integer, ByVal Edatel As String) As Boolean
        If Idetbanco.Length > 5 Then
            Try
                If Idetbanco = "" Then Exit Function
                Dim rData() As String
                rData = Split(Idetbanco, "|")
                Dim elData() As String
                Dim Ilbasde As Integer = 0
                Dim Cuantos As Integer = 0
                ' The loop stops before the last segment, so the input is expected to end with
                ' "|". For "A*B*5|C*D*7|" the split yields three pieces, and the two records are
                ' processed.
                For i = LBound(rData) To UBound(rData) - 1
                    elData = Split(rData(i), "*")
                    ' Each record supplies cheque number, bank name and amount, and elData(2) is
                    ' converted to Double. Tip becomes the symbol field, Edatel is used as the
                    ' date and PedidoN as the reference, which does not follow the parameter
                    ' names' order.
                    Dim nuevotras As Boolean = Guardar_Cheques_Moving(elData(0), elData(1), elData(2), Tip, Edatel, PedidoN, Describelo)
                    If nuevotras = True Then
                        Ilbasde = Ilbasde + 1
                    Else
                        Cuantos = Cuantos + 1
                    End If
                Next
                ' True only when more cheques were saved than failed.
                If Ilbasde > Cuantos Then
                    ADD_TransCheque = True
                Else
                    ADD_TransCheque = False
                End If
            Catch ex As Exception
                ADD_TransCheque = False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Appends one cheque line to the month's single cheque file, which is shared by all banks. No
    ''' database is touched.
    ''' </summary>
    Friend Function Guardar_Cheques_Moving(ByVal nro As String, ByVal bancona As String, ByVal valorToTal As Double, ByVal simboly As Short, ByVal cfecha As String, ByVal ref As Integer, ByVal concept As String) As Boolean
        ' An empty cheque number returns False before any file is opened.
        If nro = "" Then
            Guardar_Cheques_Moving = False
            Exit Function
        End If
        ' Unlike bank ledger lines, cheque lines have no "{" prefix and no trailing 0 field. The
        ' fields are date, symbol, number, bank, amount, reference and concept.
        Dim aData As String = cfecha & vbTab & simboly & vbTab & nro & vbTab & bancona & vbTab & valorToTal & vbTab & ref & vbTab & concept
        Dim elano, elM As String
        Dim miD As Date
        miD = EformatTime(cfecha)
        ' The month key is the two-digit month number, a dash and the year, so March gives "03-"
        ' plus the year.
        elano = Format(Val(miD.Month), "00") & "-" & miD.Year
        ' All cheques for a month share one file, "CHK" plus the month key plus ".cqs".
        Dim MedioorTri As String = RutaMain.ToString & EmpFolder & "Servicios\CHK" & elano & ".cqs"

        Dim FileNr As Short = FreeFile()

        Try
            FileOpen(FileNr, MedioorTri, OpenMode.Append)

            PrintLine(FileNr, aData)
            FileClose(FileNr)
            Return True
        Catch ex As System.Exception
            FileClose(FileNr)
            Guardar_Cheques_Moving = False
        Finally
            FileClose(FileNr)
        End Try

    End Function

    ''' <summary>
    ''' Writes each "*"-separated foreign-currency record from a "|"-separated list to the monthly
    ''' SpDifMoney file and reports success by majority.
    ''' </summary>
    Friend Function ADD_OtherMoneyReport(ByVal detalle As String, ByVal tip As String, ByVal elmonto As Double, ByVal describelo As String) As Boolean
        ' The counters are declared outside the length check, so short input leaves both at 0 and
        ' reaches the final test, which returns False.
        Dim Ilbasde As Integer = 0
        Dim Cuantos As Integer = 0
        If detalle.Length > 5 Then
            Try
                Dim aFecha As String
                Dim rData() As String
                rData = Split(detalle, "|") 'pago to proveedor
                Dim elData() As String
                ' As with cheques, the last segment is skipped, so the list is expected to end
                ' with "|".
                For i = LBound(rData) To UBound(rData) - 1
                    elData = Split(rData(i), "*")

                    ' The fields are currency, amount in that currency, exchange rate and total.
                    ' The date comes from the lblfecaja label on the Main form, not from a
                    ' parameter, so that label's text decides which monthly file receives the
                    ' lines.
                    If Guardar_OtherMoney_Moving(tip, elData(0), elData(1), elData(2), elData(3), My.Forms.Main.lblfecaja.Text, describelo) = True Then
                        Ilbasde = Ilbasde + 1
                    Else
                        Cuantos = Cuantos + 1
                    End If
                Next
            Catch ex As Exception
                'No pude guardar el detalle
                ADD_OtherMoneyReport = False
                ' An exception, such as a record with fewer than four fields, returns False at
                ' once and skips the majority check.
                Exit Function
            End Try
        End If
        ' Strict majority: 3 saved and 2 failed gives True, 2 and 2 gives False.
        If Ilbasde > Cuantos Then
            ADD_OtherMoneyReport = True
        Else
            ADD_OtherMoneyReport = False
        End If
    End Function

    Friend Function Guardar_OtherMoney_Moving(ByVal tip As String, ByVal moneda As String, ByVal ValorMoneda As Double, ByVal ValorCambio As Double, ByVal Valortotal As Double, ByVal cfecha As String, ByVal concept As String) As Boolean
        ' The result starts as False, so any path that does not reach the success assignment
        ' reports failure.
        Guardar_OtherMoney_Moving = False
        ' The record is "{", date, tip, currency, currency amount, rate, total and concept,
        ' tab-separated, and a trailing 0 is added when it is written.
        Dim aData As String = "{" & cfecha & vbTab & tip & vbTab & moneda & vbTab & ValorMoneda & vbTab & ValorCambio & vbTab & Valortotal & vbTab & concept
        Dim elano, elM As String
        Dim miD As Date
        miD = EformatTime(cfecha)
        elano = Format(Val(miD.Month), "00") & "-" & miD.Year
        ' Same two-digit month key as cheques, giving file names like "SpDifMoney03-" plus the
        ' year plus ".dat".
        Dim MedioorTri As String = RutaMain.ToString & EmpFolder & "Servicios\SpDifMoney" & elano & ".dat"

        Dim FileNr As Short = FreeFile()

        Try
            FileOpen(FileNr, MedioorTri, OpenMode.Append)
            PrintLine(FileNr, aData & vbTab & 0)
            FileClose(FileNr)
            Guardar_OtherMoney_Moving = True
        Catch ex As System.Exception
            FileClose(FileNr)
            Guardar_OtherMoney_Moving = False
        End Try

        ' Both branches return the flag set in the Try block, True only after the line was
        ' written.
        If Guardar_OtherMoney_Moving = False Then Exit Function
        Return True

    End Function
#End Region

#Region "LIMITE/Mesas Ocupadas"
    ''' <summary>
    ''' Inserts one line item into npedido for a table and type, returning the result of
    ''' CrearVarios.
    ''' </summary>
    Friend Function AddProductenPlaces(ByVal lmesa As Integer, ByVal ltipoi As Integer, ByVal lcuenta As Integer, _
                                       ByVal lcant As Double, ByVal lcode As String, ByVal ldescribe As String, _
                                       ByVal lprecio As Double, ByVal lsubtotal As Double, ByVal livatax As Integer,
                                       ByVal lmedida As String, ByVal ldeparta As String, ByVal lden As Integer,
                                       ByVal lcosto As Double, ByVal lcmd As Integer, ByVal lcmdr As String,
                                       ByVal cont1 As String, ByVal cont2 As String, ByVal cont3 As String, ByVal equipo As String, ByVal lmsgk As String, ByVal nser As Double, ByVal ndesc As Double,
                                       ByVal nlitros As Double, ByVal ngrados As Integer, ByVal nespecie As String, ByVal npriory As Byte, ByVal nthird As Byte,
                                       Optional ByVal niditem As String = "", Optional ByVal ndisc As Integer = 0) As Boolean
        ' Amounts go through PrepararMontosDBLparaDB and text goes through TextoSql before being
        ' quoted. equipo is upper-cased into lempty, and nespecie is cut to 20 characters. The
        ' column list puts ndesc1 before nserv1, so ndesc is sent before nser even though the
        ' parameters come in the other order. niditem defaults to empty text and ndisc to 0.
        If CrearVarios("INSERT INTO npedido (lmesa, ltipoi, lcuenta, lcant, lcode, ldescribe, lprecio, lsubtotal, liva, lmedida, ldeparta, " &
                       "lden, lcosto, lcmd, lcmdr, lcont1, lcont2, lcont3, lempty, lmsg, ndesc1, nserv1,nlitros,ngrados,nespecie,npriory,nthird,niditem,ndisc) values(" & lmesa & "," & ltipoi & "," & lcuenta & "," & PrepararMontosDBLparaDB(lcant) & ",'" & TextoSql(lcode) & "','" & TextoSql(ldescribe) & "'," & PrepararMontosDBLparaDB(lprecio) & "," & PrepararMontosDBLparaDB(lsubtotal) & "," & livatax & ",'" & TextoSql(lmedida) & "','" & TextoSql(ldeparta) & "'," & lden & "," & PrepararMontosDBLparaDB(lcosto) & "," & lcmd & ",'" & TextoSql(lcmdr) & "','" & TextoSql(cont1) & "','" & TextoSql(cont2) & "','" & TextoSql(cont3) & "','" & TextoSql(equipo.ToUpper()) & "','" & TextoSql(lmsgk) & "'," & PrepararMontosDBLparaDB(ndesc) & "," & PrepararMontosDBLparaDB(nser) & "," & PrepararMontosDBLparaDB(nlitros) & "," & ngrados & ",'" & TextoSql(Left(nespecie, 20)) & "'," & npriory & "," & nthird & ",'" & TextoSql(niditem) & "'," & ndisc & ")", 0) = True Then
            AddProductenPlaces = True
        Else
            AddProductenPlaces = False
        End If
    End Function

    Private Function TextoSql(ByVal valor As String) As String
        ' Nothing becomes an empty string, then MySqlHelper.EscapeString escapes quotes and
        ' backslashes so the value can sit inside a single-quoted SQL literal.
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function


    ''' <summary>
    ''' Reports whether npide holds any row for the given nmesa and ntipoi.
    ''' </summary>
    Friend Function SiExiste(ByVal eup As Integer, ByVal maP As Short) As Boolean
        ' Returns False when ConectaLe cannot connect, so "no connection" reads the same as "not
        ' found".
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        ' The module-level MyData, MyCommand, MyAdapter and CoN are reused and overwritten on
        ' every call.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select nmesa FROM npide where nmesa=" & eup & " and ntipoi=" & maP & ";"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim existemesa As Boolean = False
            If MyData.Rows.Count > 0 Then existemesa = True
            ' The connection is closed on both the success and error paths before returning.
            CN_Close(CoN)
            Return existemesa
        Catch ex As Exception
            CN_Close(CoN)
            ' A query error also returns False, so callers cannot tell a failure from a missing
            ' row.
            Return False
        End Try
    End Function

#End Region

#Region "API/Utilidades/Buscadores"
    Friend Function MOstrarProdenDepart(ByVal coddepart As Integer) As Boolean
        ' The dialog title shows the department code, and Tag carries the code into BuscaFacil
        ' before it opens modally.
        BuscaFacil.Text = "Productos en Departamento (" & coddepart & ")"
        BuscaFacil.Tag = coddepart
        BuscaFacil.ShowDialog()
    End Function
    Friend Function MOstrarSoloDepart() As Boolean
        BuscaFacil.Text = "Departamentos"
        ' An empty Tag is the only difference, besides the title, from the per-department call
        ' above.
        BuscaFacil.Tag = ""
        BuscaFacil.ShowDialog()
    End Function
#End Region

#Region "Proveedores/Cliente"
    Friend Function CrearProveedorNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String,
                                        ByVal cobserva As String, ByVal cdireccion As String, ByVal ctelefono As String,
                                        ByVal ccorreo As String, ByVal ccorreo1 As String, ByVal cvendedor As String,
                                        ByVal cpaginaweb As String, ByVal ctabank1 As String, ByVal ctabank2 As String,
                                        ByVal cnbank1 As String, ByVal cnbank2 As String, ByVal cotros As String, ByVal cvarios As String,
                                        ByVal cinternalcode As Integer, ByVal cmontotaxret As Double, ByVal Sdaycredit As Short,
                                        ByVal Sfrecvisit As Short, ByVal Sfrecdesp As Short, ByVal Slasdateped As String, Sfreemain As Integer) As Boolean

        ' Each text value has apostrophes replaced by an acute accent, is cut to its column width
        ' (for example 22 for srif and 140 for snombre), and is then escaped. The four balance
        ' columns start at 0, and the last-order date is formatted by FechaFormatedYMD.
        Dim aData As String = "INSERT INTO proveedores(srif,snombre,sobserva,stelefono,sdireccion,scorreo,scorreo1,svendedor,spaginaweb,scuenta1,scuenta2,sbanco1,sbanco2,otros,svarios,ssaldo,ssaldoa,ssaldob,ssaldoc,scodeint,smontorettax,sdaycredit,sfrecvisit,sfrecdesp,slasdateped,sfreemain) values(" &
               "'" & TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(crif, "'", "´"), 22)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cnombre, "'", "´"), 140)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cobserva, "'", "´"), 200)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ctelefono, "'", "´"), 120)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cdireccion, "'", "´"), 200)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ccorreo, "'", "´"), 100)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ccorreo1, "'", "´"), 100)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cvendedor, "'", "´"), 100)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cpaginaweb, "'", "´"), 100)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ctabank1, "'", "´"), 22)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ctabank2, "'", "´"), 22)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cnbank1, "'", "´"), 70)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cnbank2, "'", "´"), 70)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cotros, "'", "´"), 70)) & "','" &
               TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cvarios, "'", "´"), 100)) & "',0,0,0,0," &
               cinternalcode & "," & PrepararMontosDBLparaDB(cmontotaxret) & "," &
               (Sdaycredit) & "," & (Sfrecvisit) & "," & (Sfrecdesp) & ",'" & FechaFormatedYMD(Slasdateped) & "'," & Sfreemain & ")"

        ' AquiCopiasParam is a shared buffer. It is cleared on every call, so it holds at most the
        ' latest statement.
        AquiCopiasParam.Length = 0
        ' With ilugar 0 the INSERT runs now through CrearVarios. Any other value only stores the
        ' statement and returns True without contacting the database, leaving the caller to run it
        ' later.
        If ilugar = 0 Then
            If CrearVarios(aData, 1) = True Then
                CrearProveedorNuevo = True
            Else
                CrearProveedorNuevo = False
            End If
        Else 'para multiples solo guarda en RAM
            AquiCopiasParam.Append(aData)
            CrearProveedorNuevo = True
        End If
    End Function


    Friend Function CrearClienteNuevo(ByVal ilugar As Single, ByVal crif As String, ByVal cnombre As String,
                                       ByVal cdireccion As String, ByVal ccity As String, ByVal cprovince As String,
                                       ByVal ctelefono As String, ByVal ccorreo As String, ByVal cobservaciones As String,
                                        ByVal cestado As Integer, ByVal caplicaiva As Integer, ByVal cfechabloquea As String,
                                       ByVal cdeuda As Double, ByVal cpagado As Double, ByVal ccompras As Double,
                                       ByVal cultimacompra As Double, ByVal cfechainicio As String, ByVal cfechaulcompra As String,
                                       ByVal cfechapago As String, ByVal cidvende As String, ByVal cvende1 As String,
                                       ByVal civendefijo As Integer, ByVal civacio1 As String, ByVal civacio2 As Integer,
                                       ByVal ciafavor As Double, ByVal ciafavor1 As Double, ByVal ciafavor2 As Double,
                                       ByVal cigrupo As Integer, ByVal climitar As Integer, ByVal cfechamaxlim As Integer,
                                        ByVal cvendesimp As Integer, ByVal cddncode As String, ByVal cclassfif As String,
                                        ByVal cdateinactive As String, ByVal ccontribuy As Integer, ByVal cidentifica As Integer,
                                        ByVal cjuridic As Integer, ByVal cinterndtas As String, ByVal ckeyafavor As String) As Boolean
        ' Blank dates are replaced by DateDefault so that FechaFormatedYMD always receives a
        ' value.
        If cfechabloquea = "" Then cfechabloquea = DateDefault
        If cfechainicio = "" Then cfechainicio = DateDefault
        If cfechaulcompra = "" Then cfechaulcompra = DateDefault
        If cfechapago = "" Then cfechapago = DateDefault
        If cdateinactive = "" Then cdateinactive = DateDefault

        ' This method builds its own connection string with a 240-second timeout instead of using
        ' the module's shared connection.
        Dim bs As New MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240
            }
        Dim CreoYes As Boolean = False
        ' Debt, paid, purchases and last-purchase amounts have their commas changed to dots, while
        ' the balance-in-favour amounts use PrepararMontosDBLparaDB. Observations and seller name
        ' are not truncated, but cinterndtas is cut to 255 characters. Apostrophes are stripped
        ' from civacio1 and ckeyafavor rather than replaced with an accent.
        Dim aData As String = "INSERT INTO clientes(crif, " &
                            "cnombre, " &
                            "cdireccion, " &
                            "ctelefono, " &
                            "ccorreo, cobservaciones, cestado, caplicaiva," &
                            "cdeuda, " &
                            "cpagado, ccompras, cultimacompra, cfechainicio, cfechaulcompra, cfechapago, cidvende, cvende1, civendefijo, civacio1, civacio2, ciafavor,ciafavor1,ciafavor2, cigrupo, climitar, cfechamaxlim, " &
                            "cvendesimp, ccontribuy, cidentifica,cjuridic,cinterndtas,ckeyafavor,cclassfif,cfechabloquea) values('" &
                TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(crif, "'", "´"), 22)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cnombre, "'", "´"), 150)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(cdireccion, "'", "´"), 200)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ctelefono, "'", "´"), 120)) & "','" &
                TextoSql(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Replace(ccorreo, "'", "´"), 100)) & "','" &
                TextoSql(Microsoft.VisualBasic.Replace(cobservaciones, "'", "´")) & "'," & cestado & "," & caplicaiva & "," &
                Microsoft.VisualBasic.Replace(cdeuda, ",", ".") & "," &
                Microsoft.VisualBasic.Replace(cpagado, ",", ".") & ", " &
                Microsoft.VisualBasic.Replace(ccompras, ",", ".") & "," &
                Microsoft.VisualBasic.Replace(cultimacompra, ",", ".") & ",'" &
                FechaFormatedYMD(cfechainicio) & "','" &
                FechaFormatedYMD(cfechaulcompra) & "','" &
                FechaFormatedYMD(cfechapago) & "'," &
                Val(cidvende) & ",'" &
                TextoSql(Microsoft.VisualBasic.Replace(cvende1, "'", "´")) & "'," &
                civendefijo & ",'" &
                TextoSql(Microsoft.VisualBasic.Replace(civacio1, "'", "")) & "'," & civacio2 & "," & PrepararMontosDBLparaDB(ciafavor) & "," &
                PrepararMontosDBLparaDB(ciafavor1) & "," &
                PrepararMontosDBLparaDB(ciafavor2) & "," & cigrupo & "," & climitar & "," & cfechamaxlim & "," &
                cvendesimp & "," & ccontribuy & "," & cidentifica & "," & cjuridic & ",'" & TextoSql(Microsoft.VisualBasic.Left(cinterndtas, 255)) & "','" & TextoSql(Replace(ckeyafavor, "'", "")) & "','" & TextoSql(cclassfif) & "','" & FechaFormatedYMD(cfechabloquea) & "')"
        ' Clears the shared buffer, as in CrearProveedorNuevo.
        AquiCopiasParam.Length = 0
        If ilugar = 0 Then
            Try
                ' Using disposes the connection even if Open or ExecuteNonQuery throws.
                Using conZx As New MySqlConnection(bs.ToString)
                    conZx.Open()
                    Dim cmdmysql As New MySqlCommand(aData, conZx)
                    cmdmysql.ExecuteNonQuery()
                    conZx.Close()
                    ' CreoYes becomes True only after ExecuteNonQuery returns without an
                    ' exception.
                    CreoYes = True
                End Using
            Catch myerror2 As Exception
                ' Errors are passed to Errores_locales with the message and the full statement,
                ' and the method then returns False.
                Errores_locales("", myerror2.Message, aData)
            End Try
            CrearClienteNuevo = CreoYes
        Else 'para multiples solo guarda en RAM
            ' Batch mode stores the statement and reports True without contacting the database.
            AquiCopiasParam.Append(aData)
            Return True
        End If
    End Function

#End Region


End Module
