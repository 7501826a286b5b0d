' Holds the database helpers for customer and supplier debt records in deudacustomerlist and
' deudasupplierlist. They create or edit a record, overwrite its balances, add or subtract a paid
' amount, look up record ids, exchange rates and currencies, and delete supplier records. They
' also check for linked payments and withholdings, and map three-letter document codes to byte
' codes and back. Writes pass SQL text to CrearVarios. Some reads use the shared MyCommand,
' MyAdapter, MyData and CoN, opened by ConectaLe and closed by CN_Close; since each call replaces
' MyData and the command text, these reads must not overlap. Others open their own MySqlConnection
' per call. AbonarDeudaSupplierSinNroLyo chains several of these lookups before posting a payment.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Partial Module ModMain

#Region "NUEVAS"


#Region "DEVOLUCION PAGOS"


    ''' <summary>
    ''' Returns True when ispagos has at least one row for this order and document type with
    ''' sstatuspayme=0. A failed connection, an empty result or a query error all give False, and
    ''' CoN is closed on both the success and the error path.
    ''' </summary>
    Friend Function VerificarSiexisteMediodePagoPrevio(idpedido As Integer, stipoDocumento As Byte) As Boolean
        Dim resultado As Boolean = False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return resultado
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Both values are numeric, so they are concatenated directly into the filter.
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " And sstatuspayme=0"

        MyAdapter.SelectCommand = MyCommand

        Dim existe As Boolean = False

        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                existe = True
            End If
            CN_Close(CoN)

            Return existe
        Catch ex As Exception
            CN_Close(CoN)
            Return existe
        End Try
    End Function


#End Region
    ''' <summary>
    ''' Maps a document code to its byte: FCT 0, NCD 1, NDB 2, COB 3, ADM 4, PAG 5, NTE 6. Any other
    ''' code, such as "ADP" or an empty string, returns 9.
    ''' </summary>
    Friend Function DevTipoDocsOficialByte(nlp As String) As Byte
        Select Case nlp
            Case "FCT"
                Return 0
            Case "NCD"
                Return 1
            Case "NDB"
                Return 2
            Case "COB"
                Return 3
            Case "ADM"
                Return 4
            Case "PAG"
                Return 5
            Case "NTE"
                Return 6
        End Select

        Return 9
    End Function
    ''' <summary>
    ''' Reverse of DevTipoDocsOficialByte for bytes 0 to 6. Any other byte, including the 9 used
    ''' there for unknown codes, comes back as "FCT", so an unknown code does not survive a round
    ''' trip.
    ''' </summary>
    Friend Function DevTipoDocsOficialSTR(srcr As Byte) As String
        Select Case srcr
            Case 0
                Return "FCT"
            Case 1
                Return "NCD"
            Case 2
                Return "NDB"
            Case 3
                Return "COB"
            Case 4
                Return "ADM"
            Case 5
                Return "PAG"
            Case 6
                Return "NTE"
        End Select

        Return "FCT"
    End Function
    ''' <summary>
    ''' Unlike DevTipoDocsOficialByte, this map sends NTE to 0 like FCT and ADP to 5, and has no PAG
    ''' entry. Returning Nothing from a Byte function yields 0, so unmatched codes such as "PAG"
    ''' also map to 0.
    ''' </summary>
    Friend Function DevTipoDocumentoSoloPagosByte(srcr As String) As Byte
        Select Case srcr
            Case "FCT"
                Return 0
            Case "NTE"
                Return 0
            Case "NCD"
                Return 1
            Case "NDB"
                Return 2
            Case "COB"
                Return 3
            Case "ADM"
                Return 4
            Case "ADP"
                Return 5
        End Select

        Return Nothing
    End Function

#Region "NUEVAS"


    'CREAR EDITAR DEUDAS PARA CUSTOMER PERO ASOCIADA A UN DOCUMENTO FISCAL LAS INICIAL CON COBROS INMEDIATOS
    Public Function Inst_CrearEditarDeudaClientexDocs(idCuenta As Integer, tipoDeuda As Byte, idCliente As Integer, pedidoNro As Integer, itipodoc As Byte, nroDoc As String, fechaEmite As String, fechaVence As String, monedaDeuda As Byte, TotalDeuda As Double, TotalPagado As Double,
                                                      TasaCambioV As Double, lstatus As Byte, idvendedor As Integer, ByVal fechaUltimoPago As String, idCaja As Integer, NombreOperador As String, CampoVacioINt As Integer, observacionesDetalle As String) As Boolean


        ' Builds one INSERT when idCuenta is 0, otherwise an UPDATE of every column for the row
        ' whose lyo equals idCuenta. The statement is then run through CrearVarios. CampoVacioINt
        ' is written to lvinculo and idvendedor to lidvendedor.
        Dim mytc As String

        ' The due date defaults after the issue date has been filled, so when both are empty the
        ' due date also becomes DateDefault.
        If fechaEmite = "" Then
            fechaEmite = DateDefault
        End If
        If fechaVence = "" Then fechaVence = fechaEmite
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If

        mytc = ""

        ' In VB, comparing a String to Nothing with = is also true for an empty string, so this
        ' turns a null name into "" before Replace is called on it below.
        If NombreOperador = Nothing Then
            NombreOperador = ""
        End If

        ' Text values have single quotes stripped, are cut to length (document number 50, operator
        ' 50, notes 30) and are then escaped. Dates go through FechaFormatedYMD and amounts
        ' through PrepararMontosDBLparaDB before concatenation.
        If idCuenta = 0 Then
            mytc = "INSERT INTO deudacustomerlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidvendedor,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES(" &
                tipoDeuda & "," & idCliente & "," & pedidoNro & "," & itipodoc & ",'" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," & lstatus & "," & idvendedor & ",'" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            mytc = "UPDATE deudacustomerlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "',lfecha='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "',lfechavence='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) & ",lstatus=" & lstatus & ",lidvendedor=" & idvendedor & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If

        Return CrearVarios(mytc, 1)
    End Function
    ''' <summary>
    ''' Overwrites only currency, total, paid amount and exchange rate of row lyo=idCuenta and
    ''' leaves every other column as it is.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaClientexDocs(idCuenta As Integer, TotalDeuda As Double, TotalPagado As Double, TasaCambiov As Double, LmonedaDeuda As Byte) As Boolean
        Dim mt As String = "UPDATE deudacustomerlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(mt, 1)
    End Function
    ''' <summary>
    ''' Adjusts the paid amount inside SQL, so the current value never has to be read first. It also
    ''' sets the last-payment date and resets lstatus to 0. Example: a stored ltotalpagado of
    ''' 100.456 and TotalAbonado 20 give 120.46 when nhacer is True and 80.46 when it is False,
    ''' because the stored value is rounded to 2 decimals first.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaClientexDocs(idCuenta As Integer, TotalAbonado As Double, ByVal fechaUltimoPago As String, nhacer As Boolean) As Boolean

        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If

        ' nhacer True adds the amount (a payment) and False subtracts it (a return).
        Dim siPaga As Char = "+"
        If nhacer = False Then siPaga = "-"
        Dim t As String = "UPDATE deudacustomerlist Set ltotalpagado=round(ltotalpagado,2)" & siPaga & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(t, 1)
    End Function
    ''' <summary>
    ''' Returns the lyo of the first deudacustomerlist row for this client and document number. It
    ''' returns 0 for client 0, a failed connection, no match or a query error.
    ''' </summary>
    Friend Function DevDocumentoIDCreditoClientes(idcliente As Integer, ndoc As String, nfecha As String) As Integer
        If idcliente = 0 Then Return 0
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        Dim mp As String = " and ldocnumber=@ndoc"
        Dim retornoit As Integer

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select lyo from deudacustomerlist where lidcliente=" & idcliente & mp
        ' MyCommand is shared, so parameters left over from an earlier query are cleared before
        ' @ndoc is added. The document number is passed as a parameter, not concatenated.
        MyCommand.Parameters.Clear()
        Dim pDoc As IDbDataParameter = MyCommand.CreateParameter()
        pDoc.ParameterName = "@ndoc"
        pDoc.Value = ndoc
        MyCommand.Parameters.Add(pDoc)
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The id is read as text and converted implicitly to the Integer result.
                retornoit = MyData.Rows(0)("lyo").ToString
            End If

            CN_Close(CoN)
            Return retornoit

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    'CREAR EDITAR DEUDAS PARA SUPPLIER REGSITROS VCIN SOPORTE AL DOCUMENTO
    Public Function Inst_CrearEditarDeudaSupplierxDocs(idCuenta As Integer, tipoDeuda As Byte, idCliente As Integer, pedidoNro As Integer, itipodoc As Byte, nroDoc As String, fechaEmite As String, fechaVence As String, monedaDeuda As Byte, TotalDeuda As Double, TotalPagado As Double,
                                                      TasaCambioV As Double, lstatus As Byte, idReferenciaCompraVenta As Integer, ByVal fechaUltimoPago As String, idCaja As Integer, NombreOperador As String, CampoVacioINt As Integer, observacionesDetalle As String) As Boolean

        ' Same create-or-edit logic as the customer version, but for deudasupplierlist.
        ' idReferenciaCompraVenta goes to lidreferencia, and CampoVacioINt goes to lvinculo.
        Dim mytc As String

        If fechaEmite = "" Then
            fechaEmite = DateDefault
        End If
        If fechaVence = "" Then fechaVence = fechaEmite
        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If

        mytc = ""

        If NombreOperador = Nothing Then
            NombreOperador = ""
        End If

        ' The INSERT sets ltotalpagado from TotalPagado. The UPDATE below leaves that column out,
        ' so editing a supplier record keeps its paid amount; only the balance-adjust and abono
        ' methods change it.
        If idCuenta = 0 Then
            mytc = "INSERT INTO deudasupplierlist(lidtipodeuda,lidcliente,lpedidodoc,ltipodoc,ldocnumber,lfecha,lfechavence,lmonedeuda,ltotaldeuda,ltotalpagado,ltasacambio,lstatus,lidreferencia,lfechapagoultima,lidcaja,loperador,lobservaciones,lvinculo) VALUES(" &
                tipoDeuda & "," & idCliente & "," & pedidoNro & "," & itipodoc & ",'" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "','" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "'," & monedaDeuda & "," & PrepararMontosDBLparaDB(TotalDeuda) & "," & PrepararMontosDBLparaDB(TotalPagado) & "," & PrepararMontosDBLparaDB(TasaCambioV) & "," & lstatus & "," & idReferenciaCompraVenta & ",'" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "'," & idCaja & ",'" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "','" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "'," & CampoVacioINt & ")"
        Else
            mytc = "UPDATE deudasupplierlist Set lidtipodeuda=" & tipoDeuda & ",lidcliente=" & idCliente & ",lpedidodoc=" & pedidoNro & ",ltipodoc=" & itipodoc & ",ldocnumber='" & MySqlHelper.EscapeString(Left(nroDoc.Replace("'", ""), 50)) & "',lfecha='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaEmite)) & "',lfechavence='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaVence)) & "',lmonedeuda=" & monedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambioV) & ",lstatus=" & lstatus & ",lidreferencia=" & idReferenciaCompraVenta & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lidcaja=" & idCaja & ",loperador='" & MySqlHelper.EscapeString(Left(NombreOperador.Replace("'", ""), 50)) & "',lobservaciones='" & MySqlHelper.EscapeString(Left(observacionesDetalle.Replace("'", ""), 30)) & "',lvinculo=" & CampoVacioINt & " WHERE lyo=" & idCuenta
        End If

        Return CrearVarios(mytc, 1)
    End Function
    ''' <summary>
    ''' Overwrites only currency, total, paid amount and exchange rate of the supplier record
    ''' lyo=idCuenta.
    ''' </summary>
    Public Function Inst_AjustarSaldoDeudaSupplierxDocs(idCuenta As Integer, TotalDeuda As Double, TotalPagado As Double, TasaCambiov As Double, LmonedaDeuda As Byte) As Boolean
        Dim mt As String = "UPDATE deudasupplierlist Set lmonedeuda=" & LmonedaDeuda & ",ltotaldeuda=" & PrepararMontosDBLparaDB(TotalDeuda) & ",ltotalpagado=" & PrepararMontosDBLparaDB(TotalPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(TasaCambiov) & " WHERE lyo=" & idCuenta
        Return CrearVarios(mt, 1)
    End Function
    ''' <summary>
    ''' Same in-SQL adjustment as the customer abono: TruePagaFalseResta True adds the amount to the
    ''' paid total rounded to 2 decimals, False subtracts it. It also sets the last-payment date and
    ''' lstatus=0.
    ''' </summary>
    Public Function Inst_AbonarDevolverDeudaSupplierDocs(idCuenta As Integer, TotalAbonado As Double, ByVal fechaUltimoPago As String, TruePagaFalseResta As Boolean) As Boolean

        If fechaUltimoPago = "" Then
            fechaUltimoPago = DateDefault
        End If

        Dim siPaga As Char = "+"
        If TruePagaFalseResta = False Then siPaga = "-"
        Dim t As String = "UPDATE deudasupplierlist Set ltotalpagado=round(ltotalpagado,2)" & siPaga & PrepararMontosDBLparaDB(TotalAbonado) & ",lfechapagoultima='" & MySqlHelper.EscapeString(FechaFormatedYMD(fechaUltimoPago)) & "',lstatus=0 WHERE lyo=" & idCuenta
        Return CrearVarios(t, 1)
    End Function
    ''' <summary>
    ''' Returns a two-element array {lyo, lmonedeuda} for the supplier and reference. Each row read
    ''' overwrites both slots, so with several matches the last one wins. With no match or an error
    ''' the result is {0, 0}.
    ''' </summary>
    Friend Function DevIDCreditoSupplierAndMoneda(idSupplier As Integer, NroReferencia As Integer) As Integer()


        Try

            Dim retorno(1) As Integer

            ' Opens its own connection with a 240-second timeout instead of using the shared CoN,
            ' so it does not disturb the shared command objects.
            Dim builder As New MySqlConnectionStringBuilder()
            builder.Server = Ser_localHost
            builder.Database = DBGlobal
            builder.UserID = UserDordaBexRoot
            builder.Password = PassDordaBexRoot
            builder.ConnectionTimeout = 240

            Using connection As New MySqlConnection(builder.ToString())


                connection.Open()
                Dim mpem As String = " and lidreferencia=" & NroReferencia
                Dim sql As String = "select lyo,lmonedeuda from deudasupplierlist where lidcliente=" & idSupplier & mpem
                Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read


                        retorno(0) = reader.GetInt32("lyo")
                        retorno(1) = reader.GetInt32("lmonedeuda")

                    End While
                    connection.Close()
                End Using
            End Using

            Return retorno

        Catch ex As Exception

            Dim retorno(1) As Integer
            Return retorno
        End Try

    End Function
    ''' <summary>
    ''' Returns the ltasacambio stored on supplier record lyo. It returns 0 when the row is missing
    ''' or the query fails.
    ''' </summary>
    Friend Function DevTasaCambioSupplierOriginal(lyo As Integer) As Double
        Try

            Dim retorno As Double = 0

            Dim builder As New MySqlConnectionStringBuilder()
            builder.Server = Ser_localHost
            builder.Database = DBGlobal
            builder.UserID = UserDordaBexRoot
            builder.Password = PassDordaBexRoot
            builder.ConnectionTimeout = 240

            Using connection As New MySqlConnection(builder.ToString())


                connection.Open()

                Dim sql As String = "select ltasacambio from deudasupplierlist where lyo=" & lyo
                Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read


                        retorno = reader.GetDouble("ltasacambio")


                    End While
                    connection.Close()
                End Using
            End Using

            Return retorno

        Catch ex As Exception

            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Posts a payment (UpDown True) or a return (False) to a supplier debt found by supplier id
    ''' and reference, without needing its lyo. It returns False when no record is found.
    ''' </summary>
    Friend Function AbonarDeudaSupplierSinNroLyo(nidproveedor As Integer, nindiceBusqueda As Integer, NmontoDeuda As Double, ntasaCambio As Double, UpDown As Boolean) As Boolean
        Dim nresp As Boolean = False
        Dim nrcDeuda As Integer() = DevIDCreditoSupplierAndMoneda(nidproveedor, nindiceBusqueda)
        ' The lookup always returns two elements, so whether a record exists is decided by lyo >
        ' 0.
        If nrcDeuda.Length > 1 Then
            Dim lyo As Integer = nrcDeuda(0)
            Dim MonedaIDCliente As Byte = nrcDeuda(1)
            If lyo > 0 Then

                ' For a debt in a nonzero currency with no rate given, the rate stored on the debt
                ' is tried first. If that is also 0, the current collection rate of the currency
                ' is used.
                If ntasaCambio = 0 And MonedaIDCliente > 0 Then
                    ntasaCambio = DevTasaCambioSupplierOriginal(lyo)
                    If ntasaCambio = 0 Then
                        ntasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaIDCliente))
                    End If

                End If

                'Adaptar a saldos imnpa
                Dim Montoend As Double = NmontoDeuda
                ' Amounts arrive in the base currency and are converted into the debt's currency.
                ' Example: 3650 at rate 36.5 becomes 100, formatted with decTot decimals. Currency
                ' 0 skips the conversion.
                If MonedaIDCliente > 0 And ntasaCambio > 0 Then
                    Montoend = My_Formati(NmontoDeuda / ntasaCambio, decTot, 0)
                End If

                ' The last-payment date is taken from the lblfecaja label on the main form.
                If Inst_AbonarDevolverDeudaSupplierDocs(lyo, Montoend, My.Forms.Main.lblfecaja.Text, UpDown) = True Then
                    nresp = True
                End If
            End If
        End If


        Return nresp
    End Function
    ''' <summary>
    ''' Deletes the supplier debt record whose lyo matches and returns the result of CrearVarios.
    ''' </summary>
    Friend Function BorraDeudaSupplier(iddeudaRegitro As Integer) As Boolean
        Dim mytc = "delete from deudasupplierlist where lyo=" & iddeudaRegitro
        Dim retu As Boolean = CrearVarios(mytc, 1)
        Return retu
    End Function
    ''' <summary>
    ''' True when paysinvoice has any row whose pays_idpedidodoc equals Nrefe. Return Nothing on a
    ''' Boolean yields False, so a failed connection or query error also reports no linked payments.
    ''' </summary>
    Friend Function VerificarSiHayPagosVinculadosaReferencia(Nrefe As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pays_vinculoidpay from paysinvoice where pays_idpedidodoc=" & Nrefe

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nindis As Boolean = False
            If MyData.Rows.Count > 0 Then nindis = True
            CN_Close(CoN)
            Return nindis
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Counts rows in the three withholding tables peislr, pivva and retmcpal that point to this
    ''' document and are not marked 'ANULADO'. Any row found makes the result True. An id of 0 or
    ''' less skips every query and gives False, and so does an error.
    ''' </summary>
    Friend Function VerificarSiHayRetencionesVinculadosaReferencia(iddocmento As Integer) As Boolean
        Dim icount As Integer = 0
        Try
            Dim respue As Boolean = False


            Dim builder As New MySqlConnectionStringBuilder()
            builder.Server = Ser_localHost
            builder.Database = DBGlobal
            builder.UserID = UserDordaBexRoot
            builder.Password = PassDordaBexRoot
            builder.ConnectionTimeout = 240

            Using connection As New MySqlConnection(builder.ToString())


                connection.Open()
                If iddocmento > 0 Then
                    Dim MPn As String = "peempty=" & iddocmento
                    Dim sql As String = "select peempty from peislr where " & MPn & " and pename<>'ANULADO'"
                    Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                    ' Each reader is disposed before the next command runs, which is needed
                    ' because one MySqlConnection allows only one open reader at a time.
                    Using reader As MySqlDataReader = cmd.ExecuteReader()
                        While reader.Read

                            icount += 1
                        End While
                    End Using
                End If

                If iddocmento > 0 Then
                    Dim MPn As String = "piempty=" & iddocmento
                    Dim sql As String = "select * from pivva where " & MPn & " and piname<>'ANULADO'"
                    Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                    Using reader As MySqlDataReader = cmd.ExecuteReader()
                        While reader.Read


                            icount += 1

                        End While
                    End Using
                End If

                ' In retmcpal the link to the document is held in pesite, not in an *empty column
                ' as in the other two tables.
                If iddocmento > 0 Then
                    Dim MPn As String = "pesite=" & iddocmento
                    Dim sql As String = "select pesite from retmcpal where " & MPn & " and pename<>'ANULADO'"
                    Dim cmd As MySqlCommand = New MySqlCommand(sql, connection)
                    Using reader As MySqlDataReader = cmd.ExecuteReader()
                        While reader.Read

                            icount += 1
                        End While
                    End Using
                End If

                connection.Close()
            End Using

            ' Only whether any row was found matters, not which table held it.
            If icount > 0 Then


                respue = True

            End If

            Return respue

        Catch ex As Exception

            Return False
        End Try
    End Function


#End Region

#End Region

End Module
