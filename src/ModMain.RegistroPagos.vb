Imports MySql.Data.MySqlClient

Partial Module ModMain


    ''' <summary>
    ''' Normalizes a customer ID string. It strips hyphens, dots and spaces, and for all-digit input
    ''' it may prefix a letter. The final Replace removes every hyphen added along the way, so an
    ''' input that starts with a letter comes back only cleaned: "V-12.345.678" gives "V12345678".
    ''' An empty input becomes "0" and passes through unchanged as a one-digit number.
    ''' </summary>
    Friend Function ToFixRiCustomer(ByVal nduin As String) As String
        Dim newNduin As String = nduin
        ' An empty input is replaced before cleaning, so the Left and Length checks below always
        ' see at least one character.
        If newNduin = "" Then
            newNduin = "0"
        End If
        newNduin = Replace(newNduin.Trim, "-", "")
        newNduin = Replace(newNduin, ".", "")
        newNduin = Trim(newNduin)
        newNduin = Replace(newNduin, " ", "")
        Dim ndu As String = newNduin
        ' Cleaning can still leave an empty string, for example when the input was only "-" or
        ' ".". In that case ndu stays empty and the function returns "".
        If newNduin <> "" Then
            Dim Letr As String = Left(newNduin, 1)
            ' A leading non-digit is taken to be the ID's letter prefix. The branches below only
            ' re-insert hyphens around the body, and the return strips them again, so lengths of 7
            ' or less fall through with ndu equal to the cleaned text.
            If Not IsNumeric(Letr) Then
                If newNduin.Length > 9 Then
                    ' For more than nine characters, Mid takes everything between the first and
                    ' last character. For example, "J123456789" becomes "J-12345678-9" before the
                    ' hyphens are stripped.
                    Dim segu As String = Mid(newNduin, 2, newNduin.Length - 2)
                    ndu = Letr + "-" + segu + "-" + Right(newNduin, 1)
                ElseIf newNduin.Length > 8 Then
                    Dim segu As String = Mid(newNduin, 2, newNduin.Length - 1)
                    ndu = Letr + "-" + segu
                ElseIf newNduin.Length > 7 Then
                    Dim segu As String = Mid(newNduin, 2, newNduin.Length - 1)
                    ndu = Letr + "-" + segu
                End If
            Else
                ' For all-digit input, seven digits always get "V". Eight digits get "E" when the
                ' first two digits read above 60, otherwise "V". Any other length is returned as
                ' is. For example, "82345678" gives "E82345678", "12345678" gives "V12345678", and
                ' "123456" stays "123456".
                Dim letrDefine As String = "V"
                ' The Length = 0 test can never match here, because the outer check already
                ' excludes an empty string.
                If newNduin.Length = 7 Or newNduin.Length = 0 Then
                    ndu = letrDefine + newNduin
                Else
                    If newNduin.Length = 8 Then
                        If Val(Left(newNduin, 2)) > 60 Then
                            letrDefine = "E"
                        End If
                        ndu = letrDefine + newNduin
                    Else
                        ndu = newNduin
                    End If
                End If
            End If
        End If
        Return Replace(ndu, "-", "")
    End Function

    ''' <summary>
    ''' Returns a whole number from minimo to maximo inclusive. Randomize reseeds the generator from
    ''' the system timer on every call, and Rnd yields a value in [0,1). The expression scales that
    ''' downward from maximo toward minimo and rounds on conversion. With minimo=1 and maximo=4,
    ''' Rnd=0 gives 4, and Rnd=0.9 gives 1.3, which rounds to 1.
    ''' </summary>
    Public Function GenerarNumeroAleatorioEntre(minimo As Integer, maximo As Integer) As Integer
        Randomize()
        Return CLng(((minimo - maximo) * Rnd) + maximo)
    End Function

    ''' <summary>
    ''' Refreshes the customer-facing display form, but only when it is already open. When
    ''' ClonarItems is True, it mirrors the current sale lines and totals. When False, it hides the
    ''' item column and shows a fixed banner. Either way, ReOrdenarColumnas runs last so the layout
    ''' is recomputed after the column width change.
    ''' </summary>
    Friend Sub EscribeInVisorPublicity(ClonarItems As Boolean, cliente As String, TotalSaldo As String, TotalItems As String)
        If FormIsOpenYet("Publicidad") Then
            Publicidad.Label7.Text = cliente.ToUpper
            If ClonarItems Then
                ' Column 0 of the layout holds the item grid. It is widened to half the panel only
                ' when hidden, so repeated calls keep any width already set.
                If Publicidad.tl2.ColumnStyles(0).Width = 0 Then Publicidad.tl2.ColumnStyles(0).Width = Publicidad.tl2.Width / 2
                Publicidad.DbCuenta.Rows.Clear()
                Dim myrow As Integer = 0
                For myrow = 0 To ventas.dbcuenta.Rows.Count - 1
                    ' Copies only columns 0, 2 and 3 of each sale row, in that order, into the
                    ' display grid. The grid is cleared first so rows are never duplicated across
                    ' refreshes.
                    Publicidad.DbCuenta.Rows.Add(ventas.dbcuenta(0, myrow).Value, ventas.dbcuenta(2, myrow).Value, ventas.dbcuenta(3, myrow).Value)
                Next
                Publicidad.LblDesign.Text = "Total " + Mone.ToString + " " + TotalSaldo + vbCrLf + "Total Articulos " + TotalItems
            Else
                ' Collapsing the column to zero width is what the ClonarItems branch later checks
                ' to decide whether to widen it again.
                Publicidad.tl2.ColumnStyles(0).Width = 0
                Publicidad.LblDesign.Text = "Sistemas DordaBex - Hotel " + vbCrLf + "www.sistemas-hotel.example"
            End If
            Publicidad.ReOrdenarColumnas()
        End If
    End Sub

    ''' <summary>
    ''' Finds an ispagos row available for reuse: one with sfree=0 and sidped=0, the state left by
    ''' Inst_Borrar_Pago and Inst_Borrar_TodoslosPagosVinculadosPedido. Returns its sidpayme, or 0
    ''' when none exists, the connection fails or the query throws. It uses the module's shared
    ''' connection, command, adapter and table, and closes the connection on both success and
    ''' failure.
    ''' </summary>
    Private Function ObtenerPagoLibreInReuso() As Integer
        Dim idpay As Integer = 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select sidpayme from ispagos WHERE sfree=0 And sidped=0"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim idLibre As Integer = 0
            Dim total As Integer = MyData.Rows.Count
            If total > 0 Then
                Dim adarowsubtracte As Integer = 0
                ' With several free rows, the row index is drawn at random between 1 and total-1.
                ' Row index 0 is used only when exactly one row exists. For example, with total=3
                ' the pick is row 1 or row 2.
                If total > 1 Then
                    adarowsubtracte = Hotel.ModMain.GenerarNumeroAleatorioEntre(1, total - 1)
                End If
                idLibre = Val(MyData.Rows(adarowsubtracte)("sidpayme").ToString)
            End If
            CN_Close(CoN)
            idpay = idLibre
        Catch ex As Exception
            CN_Close(CoN)
            idpay = 0
        End Try
        Return idpay
    End Function

    ''' <summary>
    ''' Prepares text for embedding inside a single-quoted MySQL literal by doubling backslashes and
    ''' single quotes. For example, a\b'c becomes a\\b''c. Callers apply it after truncating, so the
    ''' stored text can be longer than the cut length once escaped.
    ''' </summary>
    Private Function TextoSeguroSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    'FUNCION PARA GUARDAR UN pago EN EL arqueo DE CAJA Y SALDO DEL Pago NUEVO
    Public Function Inst_AddEdit_PagosNew(ByVal ntrans As Boolean, ByVal sidpayme As Integer, ByVal sidped As Integer, ByVal stipoDocumento As Byte, ByVal sidvinccpay As Byte, ByVal stipopago As Byte, ByVal smoneda As Byte, ByVal smontoa As Double, ByVal smontob As Double, ByVal stcambio As Double, ByVal sambito As Boolean, ByVal sdatepayme As String, ByVal sdatepay As String, ByVal sstatuspayme As Boolean, ByVal sdebehaber As Boolean, ByVal siIgtf As Byte, ByVal sref As String, ByVal stime_reg As String, ByVal sidbank As Byte, ByVal sidbankget As Byte, ByVal sdeta As String, ByVal sdetb As String, ByVal sphone As String, ByVal socupado As Byte, ByVal sPagoCertificado As Boolean, ByVal sidcomplent As Integer, ByVal sidrelation As Integer, ByVal susurio As String, ByVal sidequipo As Integer) As Boolean
        ' Fills in missing or unparseable dates before building SQL. The payment date falls back
        ' to the cash-register date shown on the main form, and the second date falls back to
        ' DateDefault.
        If Not IsDate(sdatepayme) Then sdatepayme = Main.lblfecaja.Text
        If Not IsDate(sdatepay) Then sdatepay = DateDefault
        ' A new payment (not in update mode, with no ID) first tries to take over a freed row. If
        ' one is found, the call switches to update mode on that row, so ispagos reuses cleared
        ' rows instead of growing.
        If Not ntrans And sidpayme = 0 Then
            Dim FreePayResult As Object = ObtenerPagoLibreInReuso()
            If FreePayResult > 0 Then
                sidpayme = CInt(FreePayResult)
                ntrans = True
            End If
        End If
        ' The INSERT is always built, then overwritten by the UPDATE when ntrans is set. Several
        ' parameters go to differently named columns: siIgtf to scontar, socupado to sfree,
        ' sPagoCertificado to sinborrable, and stipoDocumento to stipodoc. Booleans concatenate as
        ' True/False, which MySQL reads as boolean literals. Text fields have quotes removed, are
        ' cut to 20, 8, 20, 20 and 12 characters, and are then escaped.
        Dim Qinsert As String = "INSERT INTO ispagos(sidped,sidvinccpay,stipopago,smoneda,smontoa,smontob,stcambio,sambito,sdatepayme,sdatepay,sstatuspayme,sdebehaber,scontar,sref,stime_reg,sidbank,sidbankget,sdeta,sdetb,sphone,sfree,sinborrable,stipodoc,sidcomplent,sidrelation,suser,sidequipo) VALUES(" _
                                & sidped & "," _
                                & sidvinccpay & "," _
                                & stipopago & "," _
                                & smoneda & "," _
                                & PrepararMontosDBLparaDB(smontoa) & "," _
                                & PrepararMontosDBLparaDB(smontob) & "," _
                                & PrepararMontosDBLparaDB(stcambio) & "," _
                                & sambito & ",'" _
                                & FechaFormatedYMD(sdatepayme) & "','" _
                                & FechaFormatedYMD(sdatepay) & "'," _
                                & sstatuspayme & "," _
                                & sdebehaber & "," _
                                & siIgtf & ",'" _
                                & TextoSeguroSql(Left(Replace(sref, "'", ""), 20)) & "','" _
                                & TextoSeguroSql(Left(Replace(stime_reg.Trim, "'", ""), 8)) & "'," _
                                & sidbank & "," _
                                & sidbankget & ",'" _
                                & TextoSeguroSql(Left(Replace(sdeta, "'", ""), 20)) & "','" _
                                & TextoSeguroSql(Left(Replace(sdetb, "'", ""), 20)) & "','" _
                                & TextoSeguroSql(Left(Replace(sphone, "'", ""), 12)) & "'," _
                                & socupado & "," _
                                & sPagoCertificado & "," _
                                & stipoDocumento & "," _
                                & sidcomplent & "," _
                                & sidrelation & ",'" _
                                & TextoSeguroSql(susurio) & "'," _
                                & sidequipo & ")"
        ' In update mode, the same values overwrite every column of the row with sidpayme. Passing
        ' socupado=0 and sidped=0 therefore makes the row eligible again for
        ' ObtenerPagoLibreInReuso.
        If ntrans Then
            Qinsert = "UPDATE ispagos SET sidped=" & sidped & _
                                    ",sidvinccpay=" & sidvinccpay & _
                                    ",stipopago=" & stipopago & _
                                    ",smoneda=" & smoneda & _
                                    ",smontoa=" & PrepararMontosDBLparaDB(smontoa) & _
                                    ",smontob=" & PrepararMontosDBLparaDB(smontob) & _
                                    ",stcambio=" & PrepararMontosDBLparaDB(stcambio) & _
                                    ",sambito=" & sambito & _
                                    ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & _
                                    "',sdatepay='" & FechaFormatedYMD(sdatepay) & _
                                    "',sstatuspayme=" & sstatuspayme & _
                                    ",sdebehaber=" & sdebehaber & _
                                    ",scontar=" & siIgtf & _
                                    ",sref='" & TextoSeguroSql(Left(Replace(sref, "'", ""), 20)) & _
                                    "',stime_reg='" & TextoSeguroSql(Left(Replace(stime_reg.Trim, "'", ""), 8)) & _
                                    "',sidbank=" & sidbank & _
                                    ",sidbankget=" & sidbankget & _
                                    ",sdeta='" & TextoSeguroSql(Left(Replace(sdeta, "'", ""), 20)) & _
                                    "',sdetb='" & TextoSeguroSql(Left(Replace(sdetb, "'", ""), 20)) & _
                                    "',sphone='" & TextoSeguroSql(Left(Replace(sphone, "'", ""), 12)) & _
                                    "',sfree=" & socupado & _
                                    ",sinborrable=" & sPagoCertificado & _
                                    ",stipodoc=" & stipoDocumento & _
                                    ",sidcomplent=" & sidcomplent & _
                                    ",sidrelation=" & sidrelation & _
                                    ",suser='" & TextoSeguroSql(susurio) & _
                                    "',sidequipo=" & sidequipo & " WHERE sidpayme=" & sidpayme
        End If
        ' The result is just the outcome reported by CrearVarios for the single statement built
        ' above.
        If CrearVarios(Qinsert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts a linked-account row in cuentavinc, or updates it when cctaid is above 0. A new row
    ''' always starts with cmontorestaurant=0 and cpedidopago=0. The update never touches those two
    ''' columns, so their stored values survive edits.
    ''' </summary>
    Public Function Inst_AddEdit_CuentasVincNew(
                                                ByVal cctaid As Integer,
                                                ByVal cidreserva As Integer,
                                                ByVal cdatereserva As String,
                                                ByVal cdatestart As String,
                                                ByVal cdatefinish As String,
                                                ByVal ctipo As Integer,
                                                ByVal ccate As Integer,
                                                ByVal cplan As Integer,
                                                ByVal cnoches As Integer,
                                                ByVal ctnrohab As String,
                                                ByVal cidtitular As Integer,
                                                ByVal cidcliente As Integer,
                                                ByVal cmoneydif As Integer,
                                                ByVal ctasacambio As Double,
                                                ByVal ctotcuenta As Double,
                                                ByVal cfacturado As Double,
                                                ByVal cotromonto As Double,
                                                ByVal cone As Integer,
                                                ByVal ctwo As Integer,
                                                ByVal ctre As Integer,
                                                ByVal cfor As Integer,
                                                ByVal cadultos As Integer,
                                                ByVal ckids As Integer,
                                                ByVal cinfacntes As Integer,
                                                ByVal incluirFacturado As Boolean) As Boolean
        Dim Qinsert As String = "INSERT INTO cuentavinc(cidreserva,cdatereserva,cdatestart,cdatefinish,ctipo,ccate,cplan,cnoches,ctnrohab,cidtitular,cidcliente,cmoneydif,ctotcuenta,cfacturado,cotromonto,cmontorestaurant,cone,ctwo,ctre,cfor,cadultos,ckids,cinfantes,cpedidopago,ctasacambio) VALUES(" _
                                & cidreserva & ",'" _
                                & FechaDateTimeYYYYMMDDHHmmSS(cdatereserva) & "','" _
                                & FechaDateTimeYYYYMMDDHHmmSS(cdatestart) & "','" _
                                & FechaDateTimeYYYYMMDDHHmmSS(cdatefinish) & "'," _
                                & ctipo & "," _
                                & ccate & "," _
                                & cplan & "," _
                                & cnoches & ",'" _
                                & TextoSeguroSql(ctnrohab) & "'," _
                                & cidtitular & "," _
                                & cidcliente & "," _
                                & cmoneydif & "," _
                                & PrepararMontosDBLparaDB(ctotcuenta) & "," _
                                & PrepararMontosDBLparaDB(cfacturado) & "," _
                                & PrepararMontosDBLparaDB(cotromonto) & ",0," _
                                & cone & "," _
                                & ctwo & "," _
                                & ctre & "," _
                                & cfor & "," _
                                & cadultos & "," _
                                & ckids & "," _
                                & cinfacntes & "," _
                                & 0 & "," _
                                & PrepararMontosDBLparaDB(ctasacambio) & ")"
        ' The fragment carries its own trailing comma, so removing it still leaves valid SQL. With
        ' incluirFacturado False, the SET reads "ctotcuenta=...,cotromonto=..." and the stored
        ' cfacturado is kept. With it True, "cfacturado=...," is spliced between them. The INSERT
        ' always writes cfacturado.
        Dim FacturadoQuery As String = "cfacturado=" & PrepararMontosDBLparaDB(cfacturado) & ","
        If Not incluirFacturado Then FacturadoQuery = ""
        If cctaid > 0 Then
            Qinsert = "UPDATE cuentavinc SET" _
                        & " cidreserva=" & cidreserva _
                        & ",cdatereserva='" & FechaDateTimeYYYYMMDDHHmmSS(cdatereserva) _
                        & "',cdatestart='" & FechaDateTimeYYYYMMDDHHmmSS(cdatestart) _
                        & "',cdatefinish='" & FechaDateTimeYYYYMMDDHHmmSS(cdatefinish) _
                        & "',ctipo=" & ctipo _
                        & ",ccate=" & ccate _
                        & ",cplan=" & cplan _
                        & ",cnoches=" & cnoches _
                        & ",ctnrohab='" & TextoSeguroSql(ctnrohab) _
                        & "',cidtitular=" & cidtitular _
                        & ",cidcliente=" & cidcliente _
                        & ",cmoneydif=" & cmoneydif _
                        & ",ctotcuenta=" & PrepararMontosDBLparaDB(ctotcuenta) & "," _
                        & FacturadoQuery _
                        & "cotromonto=" & PrepararMontosDBLparaDB(cotromonto) _
                        & ",cone=" & cone _
                        & ",ctwo=" & ctwo _
                        & ",ctre=" & ctre _
                        & ",cfor=" & cfor _
                        & ",cadultos=" & cadultos _
                        & ",ckids=" & ckids _
                        & ",cinfantes=" & cinfacntes _
                        & ",ctasacambio=" & PrepararMontosDBLparaDB(ctasacambio) _
                        & " WHERE cctaid=" & cctaid
        End If
        If CrearVarios(Qinsert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts a pre-reservation into prereserv, or updates it when prid is above 0. Only the
    ''' booking, stay, flight and totals data come from the parameters. On insert, the hour, contact
    ''' and guest-detail columns are written as empty strings or 0, and iscutomerOrHuesoed is stored
    ''' in prcampo.
    ''' </summary>
    Public Function Inst_AddEdit_PreservaNew(ByVal prid As Integer, ByVal prdatersv As String, ByVal prchin As String, ByVal prchout As String, ByVal prnoches As Integer, ByVal prnrohabita As Integer, ByVal pradultos As Integer, ByVal prkids As Integer, ByVal prinfantes As Integer, ByVal prextras As String, ByVal prcicliente As String, ByVal pridcliente As Integer, ByVal prname As String, ByVal prtotal As Double, ByVal prmoneda1 As Integer, ByVal prstatus As Integer, ByVal iscutomerOrHuesoed As Byte, ByVal printerno As Integer, ByVal pruser As String, ByVal prlprocedencia As String, ByVal praerolinea As String, ByVal prflynumb As String, ByVal prambitofly As Integer, ByVal prhorafly As String, ByVal prtrasportahotel As String, ByVal prequipaje As String, ByVal pretasacambio As Double, ByVal prefacturado As Double, ByVal pnewmodel As Boolean) As Boolean
        ' The values follow the column list strictly by position. Adding or removing a column
        ' means changing both lists at the same place, or every later value shifts into the wrong
        ' column. The client ID text is cut to 22 characters before escaping.
        Dim Squery As String = "insert into prereserv(prdatersv,prchin,prchout,prhin,prhout,prnoches,prnrohabita,pradultos,prkids,prinfantes,prextras,prcicliente,pridcliente,prname,pridencliente,prdir,prtelecliente,premailcliente,prprcihuesped,pridhuesped,pridenhuesped,prnamehuesped,prtelehuesped,premailhuesped,prtotal,prmon1,prabono,protrmoneda,prfully,pcarro,pridreservaantes,prstatus,prcheck,prcampo,prfct,printerno,pruser,prlprocedencia,praerolinea,prflynumb,prambitofly,prhorafly,prtrasportahotel,prequipaje,pretasacambio,prefacturado,pnewmodel) VALUES('" _
                                 & FechaDateTimeYYYYMMDDHHmmSS(prdatersv) & "','" _
                                 & FechaDateTimeYYYYMMDDHHmmSS(prchin) & "','" _
                                 & FechaDateTimeYYYYMMDDHHmmSS(prchout) & "','" _
                                 & "" & "','" _
                                 & "" & "'," _
                                 & prnoches & "," _
                                 & prnrohabita & "," _
                                 & pradultos & "," _
                                 & prkids & "," _
                                 & prinfantes & ",'" _
                                 & TextoSeguroSql(prextras) & "','" _
                                 & TextoSeguroSql(Left(prcicliente, 22)) & "'," _
                                 & pridcliente & ",'" _
                                 & TextoSeguroSql(prname) & "',0,'" _
                                 & "" & "','" _
                                 & "" & "','" _
                                 & "" & "','" _
                                 & "" & "',0,0,'" _
                                 & "" & "','" _
                                 & "" & "','" _
                                 & "" & "'," _
                                 & PrepararMontosDBLparaDB(prtotal) & "," _
                                 & prmoneda1 & "," _
                                 & 0 & "," _
                                 & 0 & "," _
                                 & 0 & "," _
                                 & 0 & "," _
                                 & 0 & "," _
                                 & prstatus & "," _
                                 & 0 & "," _
                                 & iscutomerOrHuesoed & "," _
                                 & 0 & "," _
                                 & printerno & ",'" _
                                 & TextoSeguroSql(pruser) & "','" _
                                 & TextoSeguroSql(prlprocedencia) & "','" _
                                 & TextoSeguroSql(praerolinea) & "','" _
                                 & TextoSeguroSql(prflynumb) & "'," _
                                 & prambitofly & ",'" _
                                 & TextoSeguroSql(prhorafly) & "','" _
                                 & TextoSeguroSql(prtrasportahotel) & "','" _
                                 & TextoSeguroSql(prequipaje) & "'," _
                                 & PrepararMontosDBLparaDB(pretasacambio) & "," _
                                 & PrepararMontosDBLparaDB(prefacturado) & "," _
                                 & pnewmodel & ")"
        ' The UPDATE resets protrmoneda, pcarro, pridreservaantes, prcheck and prfct to 0 on every
        ' edit. It leaves prhin, prhout, prabono, prfully and all the client-contact and guest
        ' columns as they are in the database.
        If prid > 0 Then
            Squery = "UPDATE prereserv SET prdatersv='" & FechaDateTimeYYYYMMDDHHmmSS(prdatersv) & _
                                    "',prchin='" & FechaDateTimeYYYYMMDDHHmmSS(prchin) & _
                                    "',prchout='" & FechaDateTimeYYYYMMDDHHmmSS(prchout) & _
                                    "',prnoches=" & prnoches & _
                                    ",prnrohabita=" & prnrohabita & _
                                    ",pradultos=" & pradultos & _
                                    ",prkids=" & prkids & _
                                    ",prinfantes=" & prinfantes & _
                                    ",prextras='" & TextoSeguroSql(prextras) & _
                                    "',prcicliente='" & TextoSeguroSql(Left(prcicliente, 22)) & _
                                    "',pridcliente=" & pridcliente & _
                                    ",prname='" & TextoSeguroSql(prname) & _
                                    "',prtotal=" & PrepararMontosDBLparaDB(prtotal) & _
                                    ",prmon1=" & prmoneda1 & _
                                    ",protrmoneda=0" & _
                                    ",pcarro=" & 0 & _
                                    ",pridreservaantes=0" & _
                                    ",prstatus=" & prstatus & _
                                    ",prcheck=0" & _
                                    ",prcampo=" & iscutomerOrHuesoed & _
                                    ",prfct=0" & _
                                    ",printerno=" & printerno & _
                                    ",pruser='" & TextoSeguroSql(pruser) & _
                                    "',prlprocedencia='" & TextoSeguroSql(prlprocedencia) & _
                                    "',praerolinea='" & TextoSeguroSql(praerolinea) & _
                                    "',prflynumb='" & TextoSeguroSql(prflynumb) & _
                                    "',prambitofly=" & prambitofly & _
                                    ",prhorafly='" & TextoSeguroSql(prhorafly) & _
                                    "',prtrasportahotel='" & TextoSeguroSql(prtrasportahotel) & _
                                    "',prequipaje='" & TextoSeguroSql(prequipaje) & _
                                    "',pretasacambio=" & PrepararMontosDBLparaDB(pretasacambio) & _
                                    ",prefacturado=" & PrepararMontosDBLparaDB(prefacturado) & _
                                    ",pnewmodel=" & pnewmodel & _
                                    " WHERE prid=" & prid
        End If
        If CrearVarios(Squery, 0) Then
            Return True
        Else
            Return False
        End If
    End Function


    'FUNCION PARA MARCAR UNA VIA DE Pago PARA DEPENDIENTES POR NUMERO DE PEDIDO
    Public Function Inst_Marcar_PagosPorPedidos(ByVal sIDped As Integer, ByVal sdatepayme As String, ByVal sStatusPayMe As Boolean, ByVal stipoDocumento As Byte) As Boolean
        ' Sets the status and payment date on every ispagos row of one order that also matches the
        ' document type. Both keys must match. An empty date becomes DateDefault, but other
        ' unparseable text is passed to FechaFormatedYMD unchanged.
        If sdatepayme = "" Then sdatepayme = DateDefault
        Dim Qinsert As String = "UPDATE ispagos SET sstatuspayme=" & sStatusPayMe & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidped=" & sIDped & " and stipodoc=" & stipoDocumento
        If CrearVarios(Qinsert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    'REVINCULAR UN PAGO DEPENDIENTE A UN PEDIDO DE PAGO PRINCIPAL
    Public Function Inst_Revincular_PagosNew(ByVal sidpayme As Integer, ByVal sidped As Integer, ByVal sdatepayme As String) As Boolean
        ' Moves a single payment, identified by sidpayme, to another order and rewrites its
        ' payment date. All other columns, including stipodoc, stay as they were.
        Dim Qinsert As String = "UPDATE ispagos SET sidped=" & sidped & ",sdatepayme='" & FechaFormatedYMD(sdatepayme) & "' WHERE sidpayme=" & sidpayme
        If CrearVarios(Qinsert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    'FUNCION PARA BORRA UNA Pago DEL SISTEMA
    Public Function Inst_Borrar_Pago(ByVal sIDpayMe As Integer, ByVal stipoDocumento As Byte) As Boolean
        ' Clears a payment by forcing update mode with all values at zero or empty, so the row
        ' stays in ispagos as a freed row with sfree=0 and sidped=0, ready for reuse. The empty
        ' dates are replaced inside Inst_AddEdit_PagosNew by the cash-register date and
        ' DateDefault. The row's stipodoc is set to 0.
        Return Inst_AddEdit_PagosNew(True, sIDpayMe, 0, 0, 0, 0, 0, 0, 0, 0, False, "", "", False, False, 0, "", "", 0, 0, "", "", "", 0, False, 0, 0, "", 0)
    End Function

    'FUNCION PARA BORRA PagoS VINCULAO A UN PEDIDO
    Public Function Inst_Borrar_TodoslosPagosVinculadosPedido(ByVal sIDped As Integer, ByVal stipoDocumento As Byte) As Boolean
        ' Clears every payment of the order that has this document type, with the same zeroing as
        ' Inst_Borrar_Pago, so all of them become reusable. Unlike that path, this statement
        ' leaves sdatepayme and sdatepay untouched.
        Dim Qinsert As String = "UPDATE ispagos SET sidped=0,sidvinccpay=0,stipopago=0,smoneda=0,smontoa=0,smontob=0,stcambio=0,sambito=false,sdebehaber=false,scontar=0,sref='',sstatuspayme=false,stime_reg='',sidbank=0,sidbankget=0,sdeta='',sdetb='',sphone='',sfree=0,sinborrable=false,stipodoc=0,sidcomplent=0,sidrelation=0,suser='',sidequipo=0 WHERE sidped=" & sIDped & " and stipodoc=" & stipoDocumento
        If CrearVarios(Qinsert, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Looks up a payment method in fmediospagos and returns its first matching row as seven
    ''' pipe-separated fields: id|name|type|predefined flag|currency text|gateway id|bank id. For
    ''' example, a row with mpidcode 5, mpnombre Card, mptipo 2, mppredefine 0, mpidpasarela 0 and
    ''' mpidbanco 4 gives "5|Card|2|0|&lt;currency text&gt;|0|4". It returns "" when Bfind is empty,
    ''' the connection fails, no row matches or the query throws.
    ''' </summary>
    Friend Function ObtenerDatosdeMediodePago(ByVal Bfind As String, ByVal op As Byte) As String
        If Bfind = "" Then Return ""
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim miwhere As String
        ' The shared command may still hold parameters from an earlier call, so they are cleared
        ' before building this query and again after it runs or fails.
        MyCommand.Parameters.Clear()
        ' The op value chooses the filter. With 1, the method matches the name through a bound
        ' parameter. With 2, Bfind is used verbatim as the whole WHERE clause. Any other value
        ' matches the numeric id, with Val turning non-numeric text into 0.
        If op = 1 Then
            miwhere = "mpnombre=@cnombre"
            MyCommand.Parameters.AddWithValue("@cnombre", Bfind)
        ElseIf op = 2 Then
            miwhere = Bfind
        Else
            miwhere = "mpidcode=" & Val(Bfind)
        End If
        MyCommand.CommandText = "select * from fmediospagos where " & miwhere
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim NameMedio As String = ""
            If MyData.Rows.Count > 0 Then
                Dim mpidcode As Byte = Val(MyData.Rows(0)("mpidcode").ToString)
                Dim mpnombre As String = MyData.Rows(0)("mpnombre").ToString
                Dim mptipo As Byte = MyData.Rows(0)("mptipo").ToString
                Dim mppredefine As Byte = Val(MyData.Rows(0)("mppredefine").ToString)
                ' The stored currency code is turned into display text through DevMonedaSTR, so
                ' the fifth field is text rather than the raw code.
                Dim tiponameBs As String = DevMonedaSTR(Val(MyData.Rows(0)("mpmoneda").ToString))
                Dim mpidpasarela As Integer = Val(MyData.Rows(0)("mpidpasarela").ToString)
                Dim mpidbanco As Integer = Val(MyData.Rows(0)("mpidbanco").ToString)
                NameMedio = mpidcode & "|" & mpnombre & "|" & mptipo & "|" & mppredefine & "|" & tiponameBs & "|" & mpidpasarela & "|" & mpidbanco
            End If
            CN_Close(CoN)
            Return NameMedio
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return ""
        End Try
    End Function


End Module
