' Sends the pending kitchen orders of the current place to up to ten preparation stations,
' numbered 1 to 10 and labelled A to J. EstructurarComandas first checks with GetAllCmdsOrders
' whether there is anything to send. For a place of type Rapida it falls back to
' GetAllCmdsOrdersAlternateRapida. It then reads the rows of the dbchanges grid to find which
' stations have lines. Each such station either gets a printed ticket through one shared
' Facturacion object, with up to two audit copies, or an on-screen ticket, as SiComandas decides,
' and is then reported through Reportar_InformedeComandas. Only after all stations are handled are
' the lines of the stations that succeeded marked as sent through SetChangeStateCmds, and the
' ValidandoComanda dialog is shown before and after the work.
Imports System.Data.SqlClient
Imports TfhkaNet.IF
Imports DPFPVer

Imports System.Threading
Imports DPFPEng
Imports DPFPDevNET
Imports DPFPShrNET
Imports ZXing
Imports ZXing.Common
Imports System.Printing
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Partial Public Class ventas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ImprimeSoloCuentaActual limits loading and the final state change to the account shown in
    ''' lblcuenta; otherwise 0 is passed to both instead of an account number. NroPedidoInterno does
    ''' not select anything here: it is only forwarded unchanged to every PrintComandas and
    ''' Reportar_InformedeComandas call.
    ''' </summary>
    Public Sub EstructurarComandas(ByVal ImprimeSoloCuentaActual As Boolean, ByVal NroPedidoInterno As Integer)

        ' SiComandas selects the output: 1 prints through Facturacion.PrintComandas with optional
        ' audit copies, 2 uses PreparComandas_OnScreen, and 0 leaves before anything is loaded or
        ' shown. Any other value passes this check but takes neither branch in the station blocks,
        ' so every texto stays "0|Empty", nothing is counted, and the method ends in the failure
        ' dialog and message.
        If SiComandas = 0 Then Exit Sub 'le salieron las ganass de cambiar el modo luego de un pedidos.

        Dim i As Short
        ' One flag per station number found in column 10 of dbchanges: LaA for 1 through LaJ for
        ' 10. A flag only says the station has at least one qualifying line; each station block
        ' later makes one main call with the whole grid and its station number.
        Dim LaA As Boolean = False
        Dim LaB As Boolean = False
        Dim LaC As Boolean = False
        Dim LaD As Boolean = False
        Dim LaE As Boolean = False
        Dim LaF As Boolean = False
        Dim LaG As Boolean = False
        Dim LaH As Boolean = False
        Dim LaI As Boolean = False
        Dim LaJ As Boolean = False 'en esto debiera llegar solo el pedido actual
        Try
            ' The same NroCuenta is later passed to SetChangeStateCmds, so loading and marking use
            ' the same account selection.
            Dim NroCuenta As Integer = 0
            If ImprimeSoloCuentaActual Then
                ' Val reads the leading number of the label text and gives 0 for an empty or
                ' non-numeric label, so a blank label behaves like ImprimeSoloCuentaActual =
                ' False.
                NroCuenta = Val(Me.lblcuenta.Text)
            End If


            ' The place number is read from lblNroPlace with Val, so a blank label gives place 0.
            ' A False result does not end the method at once: places of type Rapida first get a
            ' second chance through the alternate loader.
            If GetAllCmdsOrders(Val(Me.lblNroPlace.Text), NroCuenta) = False Then

                'verificar si es de tipo rapida
                Dim FueOrdenRapida As Boolean = False
                ' The match is on the exact label text, so a value such as "Rapida " with a
                ' trailing space does not take the alternate path.
                If Me.lblTipoPlace.Text = "Rapida" Then
                    FueOrdenRapida = GetAllCmdsOrdersAlternateRapida()
                End If

                ' When neither loader reports success the method leaves silently: no dialog, no
                ' message and no state change.
                If FueOrdenRapida = False Then
                    Exit Sub
                End If
            End If
            ' The dialog is modal, so nothing below runs until the user closes it. Preparar takes
            ' 0 here, 1 after the state change has been requested and 2 when no station succeeded.
            ValidandoComanda.Preparar(0)
            ValidandoComanda.ShowDialog()
            ' Sorting happens after the dialog and before the station scan; the print, screen and
            ' report calls receive the grid itself, so they see the rows in this descending order
            ' of column 16.
            dbchanges.Sort(dbchanges.Columns.Item(16), System.ComponentModel.ListSortDirection.Descending) 'es lo unico q funciono para ordenarlo diferente al original

            Dim SumaNroItems As Short = 0
            ' Every row of the grid is scanned; only columns 10 and 11 decide whether a row counts
            ' toward a station.
            For i = 0 To dbchanges.Rows.Count - 1
                ' And evaluates both sides, so column 11 is converted with CStr even when column
                ' 10 is 0; a DBNull there raises an exception that the Catch handles. Example:
                ' station "3" with letter "c" sets LaC; station "3" with letter "i" is skipped;
                ' station "0" or blank is skipped. A station above 10 passes this test but matches
                ' no Case below, so its row is ignored.
                If Val(dbchanges.Rows(i).Cells(10).Value) > 0 And CStr(dbchanges.Rows(i).Cells(11).Value) <> "i" Then 'en 10 esta el nro de impresora y en 11 la letra correspondiente.
                    ' CInt rounds the Val result to the nearest whole number, ties to even, so
                    ' "2.6" goes to station 3 and "2.5" to station 2.
                    Select Case CInt(Val(dbchanges.Rows(i).Cells(10).Value))
                        Case 1
                            LaA = True
                            SumaNroItems += 1
                        Case 2
                            LaB = True
                            SumaNroItems += 1
                        Case 3
                            LaC = True
                            SumaNroItems += 1
                        Case 4
                            LaD = True
                            SumaNroItems += 1
                        Case 5
                            LaE = True
                            SumaNroItems += 1
                        Case 6
                            LaF = True
                            SumaNroItems += 1
                        Case 7
                            LaG = True
                            SumaNroItems += 1
                        Case 8
                            LaH = True
                            SumaNroItems += 1
                        Case 9
                            LaI = True
                            SumaNroItems += 1
                        Case 10
                            LaJ = True
                            SumaNroItems += 1

                    End Select
                End If
            Next

            ' Reached when no row named a station from 1 to 10, or every such row had letter "i";
            ' the method then ends after the first dialog with nothing printed, reported or
            ' marked.
            If LaA = False And LaB = False And LaC = False And LaD = False And LaE = False And LaF = False And LaG = False And LaH = False And LaI = False And LaJ = False Then Exit Sub  'fue una orden de todo menos los adicional s y ya fueron enviadas a cocina.

            ' Despite the name, this counts stations whose own ticket printed or showed ("1|"); a
            ' failed ticket ("0|Error") is not counted. A count above zero is what leads to marking
            ' the order as sent. It starts at 0 because False converts to 0 in a Short.
            Dim NroErroImpresora As Short = False
            ' The stations whose ticket printed or showed, as "1,3"; only their lines are marked
            ' as sent.
            Dim Impresas As String = ""
            ' Each PrintComandas call is followed by this pause on the calling thread. Example:
            ' three stations, each with both audit copies, make nine calls and wait 4.5 seconds in
            ' total. Screen mode makes no pauses.
            Dim WaitT As Integer = 500
            ' One Facturacion instance serves the main tickets and audit copies of all ten
            ' stations.
            Dim fx1600 As New Facturacion()
            ' SiPrimero is never reassigned in this method, so every PrintComandas call receives
            ' True.
            Dim SiPrimero As Boolean = True
            ' Each of the ten station blocks below follows the same steps with its own station
            ' number, printer setting (LaImpA to LaImpJ) and name; this one is station 1. The
            ' steps are the main output, the optional audit copies in print mode, the report, then
            ' the success tally.
            If LaA Then 'ImpComandaLexmarkA 
                ' Stays "0|Empty" when SiComandas is neither 1 nor 2; that text does not start
                ' with "1|", so the station is not counted.
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 1
                Dim NombreImpresora As String = "Impresora A"
                If SiComandas = 1 Then
                    ' The first argument is 0 for the station's own ticket; the audit calls below
                    ' pass a sequence number there instead. The returned text is read as fields
                    ' split by "|": a leading "1|" counts as success and the second field is taken
                    ' as the ticket's sequence number.
                    texto = fx1600.PrintComandas(0, LaImpA.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    ' A returned text with no "|" leaves arr with one element, so arr(1) throws
                    ' and the Catch ends the whole method, skipping the remaining stations and the
                    ' state change.
                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    ' The monitor settings are zero-based, so station 1 reads index 0 and station
                    ' 10 reads index 9.
                    Dim IndP As Integer = Nroimpresora - 1
                    ' Only the value 1 turns on this audit copy; it goes to TipoImpMOnitoreo1 with
                    ' the station's own number and the same grid, and its result is not checked.
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        ' When the main ticket gave no usable sequence (Val of the second field is
                        ' 0, as with a non-numeric field), one number is loaded here. The second
                        ' audit reuses it, so LoadSecuencial_Numbers runs at most once per
                        ' station. Secuencial is local to the block, so each station has its own.
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        ' The audit result is not kept in texto, so the check after the block
                        ' sees the station's own ticket.
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    ' The second audit copy does not depend on the first: neither, either or both
                    ' may be printed, this one to TipoImpMOnitoreo2.
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    ' In screen mode the returned text alone decides success, and no audit copies
                    ' or pauses are made.
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If

                ' Called for every station that had lines, whatever the mode or result, and before
                ' the success check; it always receives the print-mode setting LaImpA and True as
                ' its last argument.
                Reportar_InformedeComandas(LaImpA.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)

                ' The colon makes both statements part of the single-line If. Example: if stations
                ' 1 and 3 succeed and station 2 fails, the count ends at 2 and Impresas at ",1,3",
                ' which the final step trims to "1,3".
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora


            End If

            ' Station 2, monitor index 1. A failed ticket in station 1 does not skip this block;
            ' only an exception does.
            If LaB Then 'ImpComandaLexmarkB
                'es mas facil hacer uno por uno, total solo es desenvolverlo
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 2

                Dim NombreImpresora As String = "Impresora B"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpB.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))
                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        ' No sequence is carried over from station 1; this block starts from the
                        ' value its own main ticket returned.
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    ' Screen output for station 2; the text returned decides whether it is
                    ' counted.
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpB.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                ' Adds ",2" to Impresas only when this station's own ticket succeeded; the audit
                ' copies have no effect on the tally.
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' Station 3, monitor index 2.
            If LaC Then 'ImpComandaLexmarkC
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 3


                Dim NombreImpresora As String = "Impresora C"

                If SiComandas = 1 Then
                    ' Like every station, the main call passes sequence 0, so the audit sequence
                    ' comes from the result or from LoadSecuencial_Numbers.
                    texto = fx1600.PrintComandas(0, LaImpC.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpC.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                ' A success here adds ",3"; Impresas grows in station order because the blocks run
                ' from 1 to 10.
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' Station 4, monitor index 3. Each block checks only its own flag, so stations without
            ' lines cost no print call, pause or report.
            If LaD Then 'ImpComandaLexmarkD
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 4

                Dim NombreImpresora As String = "Impresora D"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpD.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        ' Example: if the main ticket returns "1|0", the audit copies use a
                        ' freshly loaded number; if it returns "1|57", both copies use 57.
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If


                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpD.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' Station 5, monitor index 4.
            If LaE Then 'ImpComandaLexmarkE
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 5


                Dim NombreImpresora As String = "Impresora E"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpE.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpE.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                ' A result such as "0|Error" leaves station 5 out of Impresas, so its lines stay
                ' unmarked.
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' Station 6, monitor index 5.
            If LaF Then 'ImpComandaLexmarkF
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 6

                Dim NombreImpresora As String = "Impresora F"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpF.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If


                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpF.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                ' The tally uses texto from the main call only; in print mode the audit results
                ' are discarded.
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' Station 7, monitor index 6.
            If LaG Then 'ImpComandaLexmarkG
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 7

                Dim NombreImpresora As String = "Impresora G"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpG.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If


                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpG.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If
            ' Station 8, monitor index 7.
            If LaH Then 'ImpComandaLexmarkH
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 8

                Dim NombreImpresora As String = "Impresora H"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpH.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpH.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If
            ' Station 9, monitor index 8.
            If LaI Then 'ImpComandaLexmarkI
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 9

                Dim NombreImpresora As String = "Impresora I"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpI.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpI.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If
            ' Station 10, the last block, monitor index 9; LaJ is set only by a column 10 value
            ' that rounds to 10.
            If LaJ Then 'ImpComandaLexmarkJ
                Dim texto As String = "0|Empty"
                Dim Nroimpresora As Integer = 10

                Dim NombreImpresora As String = "Impresora J"
                If SiComandas = 1 Then
                    texto = fx1600.PrintComandas(0, LaImpJ.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImpresora, LblTelCL.Text)
                    Thread.Sleep(WaitT)

                    Dim arr() = Split(texto, "|")
                    Dim Secuencial As Integer = Val(arr(1))

                    Dim IndP As Integer = Nroimpresora - 1
                    If PrinterMOnitor1(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo1.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If
                    If PrinterMOnitor2(IndP) = 1 Then
                        Dim NombreImp As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If Secuencial = 0 Then Secuencial = LoadSecuencial_Numbers("o")
                        fx1600.PrintComandas(Secuencial, TipoImpMOnitoreo2.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, SiPrimero, NombreImp, LblTelCL.Text)
                        Thread.Sleep(WaitT)
                    End If

                ElseIf SiComandas = 2 Then
                    texto = PreparComandas_OnScreen(0, Nroimpresora)
                End If
                Reportar_InformedeComandas(LaImpJ.ToString, Nroimpresora, dbchanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), Me.lblTipoPlace.Text, NroPedidoInterno, Me.lblNroPlace.Text, Me.lblncliente.Text, Me.LblMesname.Text, Me.LblAreaMesas.Text, True)
                ' After this last tally Impresas lists the stations that succeeded in ascending
                ' order, each preceded by a comma.
                If Strings.Left(texto, 2) = "1|" Then NroErroImpresora += 1 : Impresas &= "," & Nroimpresora

            End If

            ' A single station whose ticket printed is enough to reach this branch, even if
            ' other stations did not print; only the lines of the stations that printed are marked
            ' as sent, so the others go out again with the next send. The state change uses the
            ' same place and NroCuenta values used to load the commands.
            If NroErroImpresora > 0 Then
                'procedo a guardar los datos de la comanda.
                Dim resul As Integer = SetChangeStateCmds(Val(Me.lblNroPlace.Text), NroCuenta, Mid(Impresas, 2))

                If (resul <> 0) Then

                End If

                ' Shown once the state change for the succeeded stations has been requested.
                ValidandoComanda.Preparar(1)
                ValidandoComanda.ShowDialog()
            Else
                ' No station succeeded, so SetChangeStateCmds is not called and no line is marked
                ' as sent.
                ValidandoComanda.Preparar(2)
                ValidandoComanda.ShowDialog()
                ' The message appears only after the dialog is closed, because ShowDialog blocks.
                MsgBox("¡No se imprimieron las comandas enviadas!", MsgBoxStyle.Critical, "Error al imprimir comandas")
            End If




        Catch ex As Exception
            ' Any exception from loading, sorting, scanning, printing, splitting or the state
            ' change ends here. Stations printed before the exception are not marked as sent,
            ' because marking happens only after all ten blocks.
            MsgBox("Ha ocurrido un error al preparar las comandas", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error al procesar comandas")
        End Try
    End Sub


End Class
