' Wraps calls to the fiscal printer library, treating a return code of 1 as success and turning it
' into a Boolean or a string. Query methods pass space-filled string buffers for the library to
' fill, then read them with Val or copy them into shared fields of the class: invoice and
' credit-note counters, the Z counter, the printer date and time builders and the serial builder.
' Report methods send text line by line through InformeGerencial and must finish with
' CierraInformeGerencial, whose return code becomes their result. BM_FechaPrinter relies on
' BM_Fecha to fill Pfdate before it compares that value with the program's date.
Partial Public Class FiscalPrinters_Bematech
    ''' <summary>
    ''' Refreshes the shared printer date and time, serial number and Z counter in that order,
    ''' ignoring each individual outcome.
    ''' </summary>
    Public Function BM_Funciones() As Boolean
        BM_Fecha()
        BM_SerialPrinter()
        BM_Zeta()
    End Function

    ''' <summary>
    ''' The buffer is six spaces wide because the library writes the number into it. Val reads its
    ''' leading digits, so a buffer with no leading digits gives 0. On success the same number is
    ''' copied to NControlft. On failure or an exception NFacturaGeneral is reset to 0.
    ''' </summary>
    Public Function BM_NumeroFCT() As Boolean
        Dim lret As Integer
        Dim cmpNumz As String
        cmpNumz = Space(6)
        Try
            lret = Bematech_FI_NumeroComprobanteFiscal(cmpNumz)
            If lret = 1 Then
                NFacturaGeneral = Val(cmpNumz)
                NControlft = NFacturaGeneral
                Return True
            Else
                NFacturaGeneral = 0
                Return False
            End If
        Catch ex As Exception
            NFacturaGeneral = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the same fiscal receipt counter as BM_NumeroFCT but stores it in NCreditoGeneral,
    ''' again mirrored into NControlft. An exception leaves both fields untouched and returns the
    ''' default False.
    ''' </summary>
    Public Function BM_NumeroNC() As Boolean
        Dim lret As Integer
        Dim cmpNumz As String
        cmpNumz = Space(6)
        Try
            lret = Bematech_FI_NumeroComprobanteFiscal(cmpNumz)
            If lret = 1 Then
                NCreditoGeneral = Val(cmpNumz)
                NControlft = NCreditoGeneral
                Return True
            Else
                NCreditoGeneral = 0
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Only the first status call's return code decides the result. On failure the second call
    ''' refills the three locals, but its outcome does not change the False that is returned.
    ''' </summary>
    Public Function BM_VerificaPrinterStatus() As Boolean

        Try
            Dim stx As Integer = 0
            Dim stf As Integer = 0
            Dim retai As Integer = 0

            Dim lret As Integer = Bematech_FI_VerificaEstadoImpresora(retai, stx, stf)
            If lret = 1 Then
                Return True
            Else
                retai = 0
                lret = Bematech_FI_RetornoImpresora(retai, stx, stf)
                Return False
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Stores one more than the reported reduction count, so a buffer of "000012" gives lAZz = 13.
    ''' A failed call sets lAZz to 0. An exception shows a message box and returns the default
    ''' False.
    ''' </summary>
    Public Function BM_Zeta() As Boolean
        Dim lret As Integer
        Dim lasAZ As String
        lasAZ = Space(6)
        Try
            lret = Bematech_FI_NumeroReducciones(lasAZ)
            If lret = 1 Then
                lAZz = Val(lasAZ) + 1
                Return True
            Else
                lAZz = 0
                Return False
            End If
        Catch ex As Exception
            MsgBox("Error al localizar el reporte Zeta", MsgBoxStyle.Critical, "Imposible find Z")
        End Try
    End Function

    ''' <summary>
    ''' The returned text carries only the fiscal receipt number, and that number is read only when
    ''' the first call succeeds. Otherwise the text ends in an empty number. Any exception returns
    ''' an empty string.
    ''' </summary>
    Public Function BM_Secnumbers() As String
        Try
            Dim lret As Integer
            Dim lerror As String
            Dim lastdoc As String
            Dim lastZ As String
            lastdoc = ""
            lastZ = ""
            lerror = Space(6)
            lret = Bematech_FI_NumeroCupon(lerror)
            If lret = 1 Then
                lastdoc = Val(lerror) + 1
                ' The buffer is reused here while it still holds the first call's output, so the
                ' library overwrites it in place.
                lret = Bematech_FI_NumeroComprobanteFiscal(lerror)
                If lret = 1 Then lastZ = Val(lerror)
            End If
            Dim retorno As String = "Ultimo Documento Fiscal " & lastZ
            Return retorno
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Pfdate and pftime are replaced only when the call returns 1. On failure they keep whatever
    ''' they held before.
    ''' </summary>
    Public Sub BM_Fecha()
        Dim fechafi As String
        Dim timefi As String
        fechafi = Space(6)
        timefi = Space(6)
        Dim Retorno As Integer = Bematech_FI_FechaHoraImpresora(fechafi, timefi)
        If Retorno = 1 Then
            Pfdate.Length = 0
            Pfdate.Append(fechafi)
            pftime.Length = 0
            pftime.Append(timefi)
        End If
    End Sub

    ''' <summary>
    ''' Returns the six-character buffer as filled by the library, or an empty string when the call
    ''' fails.
    ''' </summary>
    Friend Function BM_Firmware() As String
        Dim retornov As String
        retornov = Space(6)
        Dim lresofware As Integer = Bematech_FI_VersionFirmwareMFD(retornov)
        If lresofware <> 1 Then retornov = ""
        Return retornov
    End Function

    ''' <summary>
    ''' The date is compared as ddMMyy text.
    ''' </summary>
    Public Function BM_FechaPrinter() As Boolean
        ' Clearing Pfdate first means a failed read leaves it empty rather than stale. That empty
        ' value makes localfecha start with "//", which selects the communication-error message
        ' below.
        Pfdate.Length = 0
        BM_Fecha()
        Hoyes.Length = 0
        ' Builds the program's date from Main.lblfecaja in the same ddMMyy layout the printer
        ' returns, so the two strings can be compared directly.
        Hoyes.Append(Format(CDate(EformatTime(Main.lblfecaja.Text)), "dd") & Format(CDate(EformatTime(Main.lblfecaja.Text)), "MM") & Format(CDate(EformatTime(Main.lblfecaja.Text)), "yy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))

        Dim lalf As Boolean
        ' Reformats the printer's ddMMyy text as dd/MM/yy for the message. An empty Pfdate yields
        ' "//".
        Dim localfecha As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 2)
        ' Any mismatch shows one of the two messages and returns False. Only an exact match sets
        ' lalf to True.
        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(localfecha, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & localfecha & vbCrLf & "Fecha de Programa: " & Main.lblfecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
        Else
            lalf = True
        End If
        Return lalf
    End Function

    ''' <summary>
    ''' A 15-character buffer receives the serial number. On failure SerialMaquinaN is emptied so an
    ''' earlier serial is not kept.
    ''' </summary>
    Public Sub BM_SerialPrinter()
        Dim lresofware As Short
        Dim retornov As String
        retornov = Space(15)
        Try
            lresofware = Bematech_FI_NumeroSerie(retornov)
            If lresofware = 1 Then
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(retornov)
            Else
                SerialMaquinaN.Length = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Friend Function BM_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Short) As Boolean
        Dim ListAudit As Char
        If eltipo = 1 Then ListAudit = "2" Else If eltipo = 2 Then ListAudit = "2" Else ListAudit = "2"
        ' Pads both bounds to six digits, so "45" becomes "000045". Non-numeric text becomes
        ' "000000" because Val returns 0.
        desde = Format(Val(desde), "000000")
        hasta = Format(Val(hasta), "000000")
        Dim AuditReport As Integer = Bematech_FI_ImpresionCintaDetalle(ListAudit, desde, hasta, "1")
        If AuditReport = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function BM_RJ11() As Boolean
        Dim lret As Integer = Bematech_FI_AccionaGaveta
        If lret = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function BM_ProgramaImprime() As Boolean
        Dim lret As Integer
        lret = Bematech_FI_ImprimeConfiguracionesImpresora()
        If lret = 1 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Sends the text as a single report line and then closes the report. Only the close call's
    ''' return code decides the result.
    ''' </summary>
    Friend Function BM_PrintText(ByVal textTest As String) As Boolean
        Try
            Dim lret As Short
            Dim lineatex As String
            lineatex = textTest & vbCrLf
            Bematech_FI_InformeGerencial(lineatex)
            lret = Bematech_FI_CierraInformeGerencial()
            If lret <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The return type is not declared, so the Boolean comes back boxed as Object.
    ''' </summary>
    Function BM_ReportFechas(ByVal fecha1 As String, ByVal fecha2 As String)
        Dim lret As Integer = Bematech_FI_LecturaMemoriaFiscalFecha(fecha1, fecha2)
        If lret = 1 Then Return True Else Return False
    End Function

    Function BM_Report_NuZeta(ByVal fecha1 As String, ByVal fecha2 As String)
        Dim lret As Integer = Bematech_FI_LecturaMemoriaFiscalReduccion(fecha1, fecha2)
        If lret = 1 Then Return True Else Return False
    End Function
    '-----------------------------------------------
    Public Function BM_CierreX() As Boolean
        Try
            Dim lrs As Integer = Bematech_FI_LecturaX()
            If lrs = 1 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both range arguments are passed as empty strings. An exception returns the default False.
    ''' </summary>
    Public Function BM_CierreZ() As Boolean
        Try
            Dim dateHastas As String = ""
            Dim datesDesdes As String = ""
            Dim lrs As Integer = Bematech_FI_ReduccionZ(datesDesdes, dateHastas)
            If lrs = 1 Then Return True Else Return False
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Blank or non-numeric buffer text leaves nbr at 0 and counts as enough paper. A value of 300
    ''' or more shows a message and returns False, as does a failed call.
    ''' </summary>
    Private Function BM_Papel() As Boolean
        Dim lrets As Integer
        Dim lerror As String
        lerror = Space(10)
        lrets = Bematech_FI_MonitoramentoPapel(lerror)
        If lrets = 1 Then
            ' Comparing a String with Nothing treats Nothing as an empty string, so this test is
            ' true only when the trimmed buffer has text.
            If Trim(lerror) <> Nothing Then
                Dim nbr As Integer
                If IsNumeric(Trim(lerror)) Then nbr = CInt(Trim(lerror))
                If nbr >= 300 Then
                    MsgBox("No hay suficiente papel, por favor reemplaze el papel para continuar")
                    Return False
                Else : Return True
                End If
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Friend Function BM_AnularCupon() As Boolean
        Try
            Dim lret As Integer = Bematech_FI_AnulaCupon()
            If lret = 1 Then Return True Else Return False
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' parametros is split on "|" and indices up to 24 are read, so it needs at least 25 fields.
    ''' Fewer fields raise an index error, which is caught and returns False. isizes is the printed
    ''' line width.
    ''' </summary>
    Friend Function BM_Operador(ByVal isizes As Integer, ByVal parametros As String, ByVal objTT1 As DataGridView, ByVal objTT2 As DataGridView) As Boolean
        Dim strl As Boolean = CBool(False)
        Dim ltot1 As Long = 0
        Dim ltot2 As Long = 0
        Dim ltot3 As Long = 0

        Try
            Dim pmvs As String()
            pmvs = Split(parametros, "|")
            Dim lasvar As String
            lasvar = "INFORME OPERADOR " & pmvs(1) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Fecha de Reporte: " & Main.lblfecaja.Text & vbCrLf
            Bematech_FI_InformeGerencial(lasvar)
            lasvar = StrDup(isizes, "-") & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Equipo: " & pmvs(0) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Operador: " & pmvs(1) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Inicio: " & pmvs(2) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Cierre: " & pmvs(3) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = StrDup(isizes, "-") & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Fondo de Caja en " & Mone.ToString & " " & pmvs(7) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            ' The String field is converted to a number for the comparison, so a non-numeric field
            ' throws and the function returns False. The same holds for each optional currency
            ' line below.
            If pmvs(8) > 0 Then
                lasvar = "Fondo de Caja en " & Monex1.ToString & " " & pmvs(8) & vbCrLf
                Bematech_FI_InformeGerencial(lasvar)
            End If
            If pmvs(9) > 0 Then
                lasvar = "Fondo de Caja en " & Monex2.ToString & pmvs(9) & vbCrLf
                Bematech_FI_InformeGerencial(lasvar)
            End If
            lasvar = StrDup(isizes, "-") & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            lasvar = "Saldo Efectivo en " & Mone.ToString & pmvs(10) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            If pmvs(11) > 0 Then
                lasvar = "Saldo Efectivo en " & Monex1.ToString & " " & pmvs(11) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            End If
            If pmvs(12) > 0 Then
                lasvar = "Saldo Efectivo en " & Monex2.ToString & pmvs(12) & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            End If
            ' The column header matches the row layout below: description padded to isizes - 18, a
            ' space, then amount right-aligned in 17. With isizes 40 that gives 22 + 1 + 17 = 40
            ' characters.
            lasvar = Left("Descripción" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & "Monto", 17) & vbCrLf
            Bematech_FI_InformeGerencial(lasvar)
            lasvar = StrDup(isizes, "-") & vbCrLf : Bematech_FI_InformeGerencial(lasvar)
            Dim nor1 As Integer = objTT1.Rows.Count
            If nor1 > 0 Then
                Dim i As Integer
                For i = 0 To objTT1.RowCount - 1
                    Dim Valuep1 As Double = 0
                    Dim Valuep2 As Double = 0
                    If IsNumeric(objTT1.Item(2, i).Value) Then Valuep1 = CDbl(objTT1.Item(2, i).Value)
                    If IsNumeric(objTT1.Item(3, i).Value) Then Valuep2 = CDbl(objTT1.Item(3, i).Value)
                    Dim accions As String = "(+)"
                    Dim dsigno As String = Valuep1
                    ' A positive column 2 marks the row "(-)" and shows column 2. Otherwise it
                    ' stays "(+)" and shows column 3.
                    If Valuep1 > 0 Then accions = "(-)" : dsigno = Valuep1 Else dsigno = Valuep2

                    ' Column 0 supplies the description and column 1 is placed in front of the
                    ' amount, both cut to the fixed widths.
                    lasvar = Left(CStr(accions & "" & objTT1.Item(0, i).Value & Space(isizes)), isizes - 18) & " " & Microsoft.VisualBasic.Right(CStr(Space(17) & objTT1.Item(1, i).Value & " " & dsigno), 17) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                Next
                ' Totals for extra income and outgoings are printed only when objTT1 has rows.
                lasvar = "Total Ingresos extra en " & Mone.ToString & pmvs(19) & vbCrLf
                Bematech_FI_InformeGerencial(lasvar)
                If pmvs(20) > 0 Then
                    lasvar = "Total Ingresos extra en " & Monex1.ToString & " " & pmvs(20) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
                If pmvs(21) > 0 Then
                    lasvar = "Total Ingresos extra en " & Monex2.ToString & pmvs(21) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
                lasvar = "Total Salidas extra en " & Mone.ToString & pmvs(22) & vbCrLf
                Bematech_FI_InformeGerencial(lasvar)
                If pmvs(23) > 0 Then
                    lasvar = "Total Salidas extra en " & Monex1.ToString & " " & pmvs(23) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
                If pmvs(24) > 0 Then
                    lasvar = "Total Salidas extra en " & Monex2.ToString & pmvs(24) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
            End If
            Dim nor2 As Integer = objTT2.Rows.Count
            If nor2 > 0 Then
                Dim i As Integer
                For i = 0 To objTT2.RowCount - 1
                    Dim Valuep1 As Double = 0
                    Dim Valuep2 As Double = 0
                    If IsNumeric(objTT2.Item(2, i).Value) Then Valuep1 = CDbl(objTT2.Item(2, i).Value)
                    If IsNumeric(objTT2.Item(3, i).Value) Then Valuep2 = CDbl(objTT2.Item(3, i).Value)
                    Dim accions As String = "(<)"
                    Dim dsigno As String = Valuep1
                    ' The objTT2 rule is reversed. A positive column 2 gives "(>)" showing column
                    ' 2, otherwise "(<)" showing column 3. Width is (isizes - 15) + 1 + 14.
                    If Valuep1 > 0 Then accions = "(>)" : dsigno = Valuep1 Else dsigno = Valuep2

                    lasvar = Left(CStr(accions & "" & objTT2.Item(1, i).Value & Space(isizes)), isizes - 15) & " " & Microsoft.VisualBasic.Right(Space(14) & CStr(dsigno), 14) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                Next
                lasvar = "Total cuadre Operador " & Mone.ToString & " " & pmvs(13) & vbCrLf
                Bematech_FI_InformeGerencial(lasvar)
                If pmvs(14) > 0 Then
                    lasvar = "Total cuadre Operador " & Monex1.ToString & " " & pmvs(14) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
                If pmvs(15) > 0 Then
                    lasvar = "Total cuadre Operador " & Monex2.ToString & " " & pmvs(15) & vbCrLf
                    Bematech_FI_InformeGerencial(lasvar)
                End If
            End If

            ' The report is closed exactly once after all lines are sent, and the close result
            ' becomes the return value.
            Dim lret As Short = Bematech_FI_CierraInformeGerencial
            If lret <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' HeadersSTR is split on "|", with empty pieces skipped and each piece cut to isizes.
    ''' MatricesDatos lists grid column indices and MsizesDatos their widths as percentages of
    ''' isizes, so MsizesDatos needs at least as many entries as MatricesDatos.
    ''' </summary>
    Friend Function BM_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        Dim objAnsw As DataGridView = CType(Dblinea, DataGridView)
        Dim lp As Boolean = CBool(False)
        Try
            Dim lineatex As String
            Dim lparams As String = HeadersSTR
            Dim parametros As String()
            Dim o As Integer
            Dim i As Integer
            Dim objvar As String()
            parametros = Split(lparams, "|")
            lineatex = Left(TituloSTR, isizes) & vbCrLf : Bematech_FI_InformeGerencial(lineatex)
            For o = 0 To UBound(parametros)
                If parametros(o) <> "" Then
                    lineatex = Left(parametros(o), isizes) & vbCrLf : Bematech_FI_InformeGerencial(lineatex)
                End If
            Next

            Dim eArray() As String
            ' One slot per selected column, reused for every row.
            ReDim eArray(UBound(MatricesDatos))

            For i = 0 To objAnsw.Rows.Count - 1
                Dim indice As String = ""
                Dim v1 As Integer
                For v1 = 0 To UBound(MatricesDatos)
                    Dim size1 As Integer = MsizesDatos(v1)
                    Dim coll1 As Integer = MatricesDatos(v1)
                    ' A zero width is raised to 1 percent before scaling.
                    If size1 = 0 Then size1 = 1
                    Dim escala As Double = (isizes / 100)
                    ' Converts a percentage to characters. With isizes 48 and a width of 25 this
                    ' gives CInt(12.0) = 12.
                    Dim pizarra As Integer = CInt(size1 * escala)
                    Dim dummy1 As Boolean = CBool(True)
                    ' Numbers are right-aligned and other values left-aligned, both padded or cut
                    ' to exactly pizarra characters.
                    If IsNumeric(objAnsw(coll1, i).Value) Then
                        eArray(v1) = Microsoft.VisualBasic.Right(Space(pizarra) & objAnsw(coll1, i).Value, pizarra)
                    Else
                        eArray(v1) = Left(objAnsw(coll1, i).Value & Space(pizarra), pizarra)
                    End If
                    ' Each field is followed by one space, so a row is the sum of the widths plus
                    ' one character per column.
                    indice = indice & eArray(v1) & Space(1)
                Next
                lineatex = indice & vbCrLf : Bematech_FI_InformeGerencial(lineatex)
            Next
            ' A blank line is sent after the rows, before the report is closed.
            lineatex = "  " & vbCrLf : Bematech_FI_InformeGerencial(lineatex)
            Dim lret As Short = Bematech_FI_CierraInformeGerencial
            If lret <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
