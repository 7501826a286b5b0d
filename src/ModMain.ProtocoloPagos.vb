' Handles payment-protocol and pending-task data for the module. It pulls the highest reference
' numbers and purchase codes from MySQL through the shared connection, command and adapter. Each
' query opens that connection with ConectaLe and closes it with CN_Close on both success and
' failure. It maps debt-type labels to codes and back, and writes and reads the encrypted
' payment-detail files that RepFPagos displays. It also appends payment lines to per-user monthly
' logs and runs deferred tasks, such as applying stored exchange rates, once and then removes
' their inputs.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DPFP
Imports System.Text
Imports System.IO
Imports System.Xml.XPath
Imports System.Data.SqlClient


Partial Module ModMain

    ''' <summary>
    ''' Chooses the table by iSec. An unrecognised value leaves Consulta as Nothing, so the fill
    ''' fails and the catch returns 0. An empty table gives a NULL max, which ToString turns into ""
    ''' and Val turns into 0. A max of 57 comes back as "57".
    ''' </summary>
    Friend Function VerificarEstabilidadCorre(iSec As String) As String
        Dim Consulta As String = Nothing
        If iSec = "pedido" Then Consulta = "select max(dv_idpedido) as id from docventas where dv_freenow=0;"
        If iSec = "ajuste" Then Consulta = "select max(trasref) as id from trajustes;"
        If iSec = "trasl" Then Consulta = "select max(trasref) as id from traslado;"
        If iSec = "gastos" Then Consulta = "select max(gref) as id from lista_gastos;"
        If iSec = "compras" Then Consulta = "select max(buy_codigo) as id from lista_compras;"
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = Consulta
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim id As String = CStr(MyData.Rows(0).Item(0).ToString)
                ' Any id string longer than a million characters is forced to 0 before Val.
                If Len(id) > 1000000 Then id = 0
                VerificarEstabilidadCorre = Val(id)
            Else
                VerificarEstabilidadCorre = 0
            End If
            CN_Close(CoN)
        Catch myerror As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the purchase code for an invoice number, date and supplier, or "" when there is no
    ''' match or an error.
    ''' </summary>
    Friend Function ObtenerNumberIDCompra(idreferencia As String, idefecha As String, nombreprovee As String) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The command object is shared, so parameters are cleared before and after the query so
        ' they don't leak into the next call.
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select buy_codigo from lista_compras where buy_numerof=@numerof" &
            " and buy_fecha=@fecha and " &
            "substring(buy_provnombre,1,15)=@provnombre"
        MyCommand.Parameters.AddWithValue("@numerof", idreferencia)
        MyCommand.Parameters.AddWithValue("@fecha", FechaFormatedYMD(idefecha))
        ' The database side compares the first 15 characters of buy_provnombre, but the value sent
        ' is characters 11 to 25 of the argument. A match therefore needs the name to start at
        ' character 11 of nombreprovee.
        MyCommand.Parameters.AddWithValue("@provnombre", Mid(nombreprovee, 11, 15))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim bginvoiceheadnumber As String = ""
            If MyData.Rows.Count > 0 Then
                bginvoiceheadnumber = CStr(MyData.Rows(0).Item("buy_codigo").ToString)
            End If
            CN_Close(CoN)
            Return bginvoiceheadnumber
        Catch myerror As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Inverse of DevolverDeudadefineSTR. Any unknown label gives 0, which maps back to "No Genera
    ''' Deuda", so 0, 1 and 2 round-trip.
    ''' </summary>
    Friend Function DevolverDeudadefineINT(alol As String) As Short
        If alol = "Deuda indexada a Tasa de cambio" Then Return 2
        If alol = "Deuda en Moneda Principal" Then Return 1
        Return 0
    End Function
    Friend Function DevolverDeudadefineSTR(alol As Int16) As String
        If alol = 1 Then Return "Deuda en Moneda Principal"
        If alol = 2 Then Return "Deuda indexada a Tasa de cambio"
        Return "No Genera Deuda"
    End Function
    ''' <summary>
    ''' nway picks the folder: 1 customers, 2 suppliers, 3 employees, anything else sales. The file
    ''' path is built by plain concatenation, so ndate must end with a path separator for the file
    ''' to land inside that folder.
    ''' </summary>
    Friend Function PayProtocoloDetails_saved(nway As Short, ndatas() As Double, ndetalles() As String,
                                              nfile As String, ante As String, ndate As String) As Boolean
        Dim nouso As String = RutaMain.ToString & EmpFolder & "Ventas\" & ndate
        If nway = 1 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Cust\" & ndate
        ElseIf nway = 2 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Prov\" & ndate
        ElseIf nway = 3 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Employs\" & ndate
        Else
            nouso = RutaMain.ToString & EmpFolder & "Ventas\" & ndate
        End If
        If Not My.Computer.FileSystem.DirectoryExists(nouso) Then My.Computer.FileSystem.CreateDirectory(nouso)
        ' The ante suffix distinguishes variants. PayProtocolDetailsAllDocs_open falls back to the
        ' name without it.
        Dim nfiler As String = nouso & nfile & ante & "pinf.pls"
        Try
            Dim iNv As Integer = UBound(ndatas)
            FileOpen(1, nfiler, OpenMode.Output)
            Dim A As Integer = 0
            ' Writes indices 0 to UBound-1. An array declared as (13) therefore writes entries 0
            ' to 12. ndetalles must have at least that many elements or the loop throws into the
            ' catch.
            For A = 0 To iNv - 1
                ' Each line holds "index~amount~detail", encrypted with key "1520". The reader
                ' splits on "~", so details must not contain "~".
                PrintLine(1, EncryptStr(CStr(A) & "~" & CStr(ndatas(A)) & "~" & ndetalles(A), "1520"))
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando lista de productos en Ventas " & ante)
            Return False
        Finally
            ' File number 1 is fixed, so it is closed again here in case an exception skipped the
            ' first close.
            FileClose(1)
        End Try
    End Function
    Friend Sub PayProtocolDetailsAllDocs_open(ByVal nway As Short, nfile As String, ante As String, ndate As String, Titledoc As String)
        Dim nouso As String = RutaMain.ToString & EmpFolder & "Ventas\" & ndate
        If nway = 1 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Cust\" & ndate
        ElseIf nway = 2 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Prov\" & ndate
        ElseIf nway = 3 Then
            nouso = RutaMain.ToString & EmpFolder & "Cuentas\Employs\" & ndate
        Else
            nouso = RutaMain.ToString & EmpFolder & "Ventas\" & ndate
        End If
        If Not My.Computer.FileSystem.DirectoryExists(nouso) Then My.Computer.FileSystem.CreateDirectory(nouso)

        Dim nfiler As String = nouso & nfile & ante & "pinf.pls"
        Dim nfileb As String = nouso & nfile & "pinf.pls"
        ' Prefers the file with the ante suffix and falls back to the one without it. If neither
        ' exists, the user is warned and nothing opens.
        If Not My.Computer.FileSystem.FileExists(nfiler) Then
            nfiler = nfileb
        End If
        Try
            If Not My.Computer.FileSystem.FileExists(nfiler) Then
                MsgBox("¡No se encuentra el soporte de Pago vinculado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al buscar soporte")
                Exit Sub
            End If

            ' Fourteen slots (0 to 13) are filled by the index stored on each line. An index above
            ' 13 raises an exception and ends in the error message below.
            Dim nOut(13) As Double : Dim nOut2(13) As String
            FileOpen(1, nfiler, OpenMode.Input)
            While Not EOF(1)
                Dim lData = Split(UnEncryptStr(LineInput(1), "1520"), "~") : Dim A As Integer = Val(lData(0))
                nOut(A) = lData(1) : nOut2(A) = lData(2)
            End While
            FileClose(1)
            Dim dataOut() As Double = nOut
            Dim dataOut2() As String = nOut2

            ' The dialog only opens when PrepararEspacio accepts the title and both arrays.
            If RepFPagos.PrepararEspacio(Titledoc, dataOut, dataOut2) Then
                RepFPagos.ShowDialog()
            Else
                MsgBox("¡No se encuentra el soporte de Pago vinculado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al buscar soporte")
            End If
            Exit Sub

        Catch ex As Exception
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Abriendo lista de protocolos de pagos " & ante)
            MsgBox("Error al recuperar información de Pagos", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error " & Err.Description)
            Exit Sub
        End Try
    End Sub
    Friend Function PayOthersList_save(ndate As String, ntime As String, nclave As Int16, nuser As String,
                                       nMaxOmenos As String, Nquepaso As String, npedido As Integer, ndetallefull As String) As Boolean
        Dim iRuta As String = RutaMain.ToString & EmpFolder & "Cuentas\VitUs\"
        'Validar existencia de directorio
        If Not My.Computer.FileSystem.DirectoryExists(iRuta) Then
            My.Computer.FileSystem.CreateDirectory(iRuta)
        End If
        ' For a dd/mm/yyyy date, Mid from character 4 leaves "mm/yyyy", which becomes "mmyyyy".
        ' This gives one append-only file per month and user.
        Dim iFile As String = iRuta & Replace(Replace(Mid(ndate, 4), "/", ""), "-", "") & nuser & "pvitus.pvt"
        Try
            FileOpen(1, iFile, OpenMode.Append)
            ' Nquepaso holds records separated by "|", with fields separated by "*". Each nclave
            ' expects its own field layout. Any other nclave opens and closes the file, writes
            ' nothing and returns True.
            If nclave = 12 Then
                ' Code 12 needs at least nine fields. Fields 7 and 8 go through CDbl, so a
                ' non-numeric value makes the whole call return False, even if earlier lines were
                ' already appended.
                Dim algb = Split(Nquepaso, "|")
                For A As Integer = LBound(algb) To UBound(algb)
                    Dim algv = Split(algb(A), "*")
                    Dim iLinea As String = ""
                    If algv(0) <> "" Then
                        If Not IsNumeric(algv(4)) Then algv(4) = 0
                        iLinea = ndate & "|i¢|" & ntime & "|i¢|" & CStr(nclave) & "|i¢|" & nMaxOmenos & "|i¢|" &
                        algv(0) & "|i¢|" & algv(1) & "|i¢|" & algv(2) & "|i¢|" & algv(3) & "|i¢|" & CStr(CDbl(algv(7))) & "|i¢|" &
                        algv(5) & "|i¢|" & algv(6) & "|i¢|" & CDbl(algv(8)) & "|i¢|" & CDbl(algv(4)) & "|i¢|" & CStr(npedido) & "|i¢|" & ndetallefull
                    End If
                    ' Records with an empty first field are skipped, for example the empty element
                    ' after a trailing "|". Every written line starts with "*" and uses "|i¢|"
                    ' between fields.
                    If iLinea <> "" Then PrintLine(1, "*" & iLinea)
                Next
            ElseIf nclave = 13 Then
                Dim algb = Split(Nquepaso, "|")
                For A As Integer = LBound(algb) To UBound(algb)
                    Dim algv = Split(algb(A), "*")
                    Dim iLinea As String = ""
                    ' Code 13 uses three fields. Field 2 is the amount and appears twice, with
                    ' "Cheque" and the current currency filled in as fixed values.
                    If algv(0) <> "" Then iLinea = ndate & "|i¢|" & ntime & "|i¢|" & CStr(nclave) & "|i¢|" & nMaxOmenos & "|i¢|" &
                        ndate & "|i¢|" & algv(0) & "|i¢|" & CStr(0) & "|i¢|" & algv(1) & "|i¢|" & CStr(CDbl(algv(2))) & "|i¢|" &
                    "Cheque|i¢|" & Mone.ToString & "|i¢|" & CStr(0) & "|i¢|" & CStr(CDbl(algv(2))) & "|i¢|" & npedido & "|i¢|" & ndetallefull
                    If iLinea <> "" Then PrintLine(1, "*" & iLinea)
                Next
            ElseIf nclave = 14 Then
                Dim algb = Split(Nquepaso, "|")
                For A As Integer = LBound(algb) To UBound(algb)
                    Dim algv = Split(algb(A), "*")
                    Dim iLinea As String = ""
                    ' Code 14 records cash with a fixed "Ref" and "Efectivo". Field 0 fills the
                    ' slot that code 13 fills with the currency, and fields 1 to 3 must be
                    ' numeric.
                    If algv(0) <> "" Then iLinea = ndate & "|i¢|" & ntime & "|i¢|" & CStr(nclave) & "|i¢|" & nMaxOmenos & "|i¢|" &
                        ndate & "|i¢|Ref|i¢|" & CStr(0) & "|i¢|Efectivo|i¢|" & CStr(CDbl(algv(1))) & "|i¢|" &
                    "Cash|i¢|" & algv(0) & "|i¢|" & CDbl(algv(2)) & "|i¢|" & CDbl(algv(3)) & "|i¢|" & npedido & "|i¢|" & ndetallefull
                    If iLinea <> "" Then PrintLine(1, "*" & iLinea)
                Next
            End If
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1) : Return False
        End Try
    End Function
    Friend Function AplicarTareaAlFinalizar() As Boolean
        ' Sets a marker in dailydat. The result is whatever CrearVarios reports.
        If CrearVarios("UPDATE dailydat SET dotros='1c';", 0) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Warns first because the tasks write data. The total counts the tasks completed by each step.
    ''' </summary>
    Friend Function EjecutarTareasFinales() As Integer
        Dim totaliza As Integer = 0
        MsgBox("¡No cierre el sistema hasta que termine de aplicar las tareas adicionales!",
               MsgBoxStyle.Exclamation, "Tareas adicionales en curso")
        totaliza += compraspro.LeerComprasPorAplicarCompletas
        ' The purchases form is closed and disposed here, so it cannot be reused after this call
        ' without being recreated.
        compraspro.Close() : compraspro.Dispose()
        totaliza += AplicTasaCambioRetarda()
        If totaliza > 0 Then MsgBox("¡Se realizaron " & CStr(totaliza) & " Tareas adicionales satisfactoriamente!",
                                    MsgBoxStyle.Information, "Cumplidas las tareas")
        Return totaliza
    End Function
    ''' <summary>
    ''' Returns 1 only when the stored rates were applied. The file is then deleted so they are
    ''' applied once; on failure it stays for a later retry.
    ''' </summary>
    Friend Function AplicTasaCambioRetarda() As Integer
        Dim A As Integer
        Dim nfile As String = RutaMain.ToString & EmpFolder & "Data\nchtas01.dat"
        If Not My.Computer.FileSystem.FileExists(nfile) Then Return 0

        Dim ArrayTasas(11) As Double
        Dim alfil As Short = FreeFile()
        Try
            FileOpen(alfil, nfile, OpenMode.Input)
            While Not EOF(alfil)
                ' The first character of each line is dropped, and anything non-numeric counts as
                ' 0.
                Dim neo = Mid(LineInput(alfil), 2)
                If Not IsNumeric(neo) Then neo = 0
                ArrayTasas(A) = CDbl(neo) : A += 1
            End While
            FileClose(alfil)
            ' Twelve slots are read but only the first eleven are passed. A thirteenth line would
            ' overflow the array and return 0 through the catch.
            If DefinirTasaCambioAllMonedas(ArrayTasas(0), ArrayTasas(1), ArrayTasas(2), ArrayTasas(3), ArrayTasas(4), ArrayTasas(5),
                                           ArrayTasas(6), ArrayTasas(7), ArrayTasas(8), ArrayTasas(9), ArrayTasas(10)) Then
                My.Computer.FileSystem.DeleteFile(nfile) : Return 1
            End If
            Return 0 ' No se Pudo actualizar las nuevas tasas
        Catch ex As Exception
            FileClose(alfil) : Return 0
        End Try
    End Function

End Module
