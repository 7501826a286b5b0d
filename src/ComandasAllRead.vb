Imports MySql.Data.MySqlClient

''' <summary>
''' Sends pending order lines to up to ten order printers (A–J) or to the screen, logs each
''' printer's block to a daily file, and marks lines as printed or returns them to pending.
''' </summary>
Public Class ComandasAllRead
    ''' <summary>
    ''' This grid is never shown. It only holds the fetched rows between the fetch, the print calls
    ''' and the log.
    ''' </summary>
    Dim DbChanges As New DataGridView
    ''' <summary>
    ''' Rebuilds the hidden grid before every fetch. Both fetch functions call it first, so each
    ''' read starts from the column set that ELocal_inicia sets up. The positional Rows.Add calls
    ''' and the index reads in the flag loops, the print calls and the log all rely on that layout.
    ''' </summary>
    Private Sub PreparaDbChangesGrid()
        ' Without this, the grid keeps a blank new-row placeholder that Rows.Count includes, and
        ' the loops over the rows would read an empty row.
        DbChanges.AllowUserToAddRows = False
        ' Clearing first means the grid holds only the column set ELocal_inicia builds on this
        ' call, not that set added on top of the one left by the previous fetch.
        DbChanges.Columns.Clear()
        ELocal_inicia(DbChanges)
    End Sub
    ''' <summary>
    ''' Print path: fetch pending lines, flag the printers they target, print per printer with audit
    ''' copies, log, then mark the lines 'i' if anything printed.
    ''' </summary>
    Friend Sub EstructurarComandas(ByVal ImprimeSoloCuentaActual As Boolean, ByVal NroPedidoInterno As Integer, ByVal NroPuestoMesaoBarra As Integer, ByVal TipoPuestoSTR As String, ByVal nroCuenta As Integer, ByVal NombreCliente As String, ByVal MesonerNameSTR As String, ByVal WorkAreaSTR As String, ByVal TelefCliente As String)
        ' SiComandas 0 turns the feature off. 1 sends to printers with optional audit copies, and
        ' 2 builds on-screen orders. Any other non-zero value runs the fetch and the log but
        ' prints nothing.
        If SiComandas = 0 Then Exit Sub
        ' The fetch catches its own read errors and reports them as a False return. So this Catch
        ' handles failures from the dialogs onward: the sort, the flag loop, the printer blocks,
        ' the log calls and the final update.
        Try
            ' TipoGenera serves twice: as the account filter of the fetch and as Incta of
            ' SetChangeStateCmds. That keeps the read and the marking on the same accounts.
            ' Example: nroCuenta 3 with ImprimeSoloCuentaActual True reads and marks only account
            ' 3. With False, both steps use 0 and cover every account of the table.
            Dim TipoGenera As Integer = 0
            'Define el tipo de proceso a realizar
            'Si ES FALSO imprime todas las cuentas del servicio de mesa o mostrador
            'Si ES VERDADERO imprime solo la cuenta configurada
            If ImprimeSoloCuentaActual Then
                ' A non-zero TipoGenera limits the final update to this account. 0 marks all
                ' accounts of the table.
                TipoGenera = nroCuenta
            End If
            ' The table number goes in as Nmesa and TipoGenera as nroCuenta. A False return covers
            ' connection failure, read error and an empty result, and ends the method before any
            ' dialog or print.
            If Not GetAllCmdsOrders(NroPuestoMesaoBarra, TipoGenera, TipoPuestoSTR, TipoGenera) Then Exit Sub
            Dim a As Short
            ' There is one flag per printer number: AImp for 1 through JImp for 10. A flag stays
            ' set however many lines target its printer. Each flagged printer then gets exactly
            ' one main ticket, and that call receives the whole grid.
            Dim AImp As Boolean = False
            Dim BImp As Boolean = False
            Dim CImp As Boolean = False
            Dim DImp As Boolean = False
            Dim EImp As Boolean = False
            Dim FImp As Boolean = False
            Dim GImp As Boolean = False
            Dim HImp As Boolean = False
            Dim IImp As Boolean = False
            Dim JImp As Boolean = False
            ' The dialog is modal. Printing starts only after the user closes it.
            ValidandoComanda.Preparar(0)
            ValidandoComanda.ShowDialog()
            ' Column 16 holds npriory. Sorting descending puts higher-priority lines first in the
            ' grid that every printer and the log read from.
            DbChanges.Sort(DbChanges.Columns(16), System.ComponentModel.ListSortDirection.Descending)
            Dim itm As Short = 0
            ' Reads column 10 (lcmd) and column 11 (lcmdr) of the sorted grid. Example: rows with
            ' lcmd "2", "2" and "5" and an empty lcmdr set BImp and EImp. Printer B still gets a
            ' single ticket covering both of its lines.
            For a = 0 To DbChanges.Rows.Count - 1
                ' Only lines with a printer number and not yet printed ('i') raise a flag. An lcmd
                ' outside 1–10 matches no Case, so that line goes to no printer.
                If Val(DbChanges.Item(10, a).Value) > 0 And CStr(DbChanges.Item(11, a).Value) <> "i" Then
                    ' Val followed by CInt turns the column 10 text into the Case value, so "3"
                    ' selects Case 3. Text that Val reads as 0 never reaches here because of the >
                    ' 0 test above.
                    Select Case CInt(Val(DbChanges.Item(10, a).Value))
                        Case 1
                            AImp = True
                            itm += 1
                        Case 2
                            BImp = True
                            itm += 1
                        Case 3
                            CImp = True
                            itm += 1
                        Case 4
                            DImp = True
                            itm += 1
                        Case 5
                            EImp = True
                            itm += 1
                        Case 6
                            FImp = True
                            itm += 1
                        Case 7
                            GImp = True
                            itm += 1
                        Case 8
                            HImp = True
                            itm += 1
                        Case 9
                            IImp = True
                            itm += 1
                        Case 10
                            JImp = True
                            itm += 1
                    End Select
                End If
            Next
            ' With no printer flagged, the method leaves after the first dialog. It shows no
            ' outcome dialog and changes no rows.
            If Not AImp And Not BImp And Not CImp And Not DImp And Not EImp And Not FImp And Not GImp And Not HImp And Not IImp And Not JImp Then
                Exit Sub
            End If
            ' Counts printers, not lines. It rises by one for each flagged printer whose own
            ' result starts with "1|", and it alone decides whether the lines are marked at the
            ' end.
            Dim itms As Short = 0
            Dim MsgStopTime As Integer = 500
            ' One Facturacion instance serves every main ticket and every audit copy in this run.
            Dim ft As New Hotel.Facturacion
            ' Passed as True to every PrintComandas call in this method. The reprint path passes
            ' False in the same position.
            Dim displaynum As Boolean = True
            ' Set to "0|Empty" at the start of each printer block, so a result left over from the
            ' previous printer never counts for the next one.
            Dim TaskResult As String
            If AImp Then
                ' "0|Empty" is the sentinel left when neither print branch runs. Like a failed
                ' ticket ("0|Error"), it does not count toward itms.
                TaskResult = "0|Empty"
                ' NumeroImpresora drives four things: the printer number passed to PrintComandas,
                ' the number passed to the log, the index into the audit arrays, and the value the
                ' log filter compares with column 10.
                Dim NumeroImpresora As Integer = 1
                ' The label is printed on the main ticket and embedded in the audit names. Here
                ' that gives "Auditoría 1 - (Impresora A)" and "Auditoría 2 - (Impresora A)".
                Dim NombreImpresora As String = "Impresora A"
                ' Mode 1 is the only mode with printed tickets, audit copies and pauses. Mode 2
                ' takes the ElseIf branch, and any other non-zero mode skips both branches.
                If SiComandas = 1 Then
                    ' The first argument, 0, leaves the movement number to PrintComandas. The
                    ' returned text is judged by its first two characters for itms and split on
                    ' "|" for the number used by the audit copies.
                    TaskResult = ft.PrintComandas(0, LaImpA.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    ' The pause after each physical print, main or audit, is 500 ms. With two
                    ' audit copies on all ten printers, the UI thread blocks for about 15 seconds.
                    Threading.Thread.Sleep(MsgStopTime)
                    ' Split needs at least one "|" in the result, because arr(1) is read next. A
                    ' result without it raises IndexOutOfRange, which lands in the outer Catch and
                    ' stops the rest of the printers and the database update.
                    Dim arr() As String = Split(TaskResult, "|")
                    ' Val returns 0 for an empty or non-numeric second part, which triggers the
                    ' fetch of a new number below.
                    Dim nmov As Integer = Val(arr(1))
                    ' The PrinterMOnitor arrays are zero-based: printer 1 reads index 0, printer
                    ' 10 reads index 9.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    ' Only the value 1 enables the copy; 0 or any other value skips it. The copies
                    ' do not depend on the main ticket's outcome and also print after a failed
                    ' main ticket. Each printer has its own slot in each array, while the
                    ' TipoImpMOnitoreo1 and TipoImpMOnitoreo2 destinations are shared by all ten
                    ' printers.
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        ' The audit copies print under a movement number. When the main print gave
                        ' none (0, or text that Val cannot read), one "o" number is fetched here
                        ' and kept in nmov, so Auditoría 2 reuses it and does not fetch a second
                        ' one.
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ' The copy goes to the shared first audit destination but keeps
                        ' NumeroImpresora 1, so it carries printer A's number together with the
                        ' audit label. Its return value is not stored anywhere.
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        ' nmov is already non-zero when Auditoría 1 printed, so this fetch runs
                        ' only when Auditoría 2 is the only audit copy enabled for this printer.
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ' Example: a main result of "1|57" gives nmov 57, so both copies print
                        ' under 57 and no number is fetched. A main result of "1|" gives 0, so
                        ' Auditoría 1 fetches one number and Auditoría 2 reuses it.
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' The on-screen mode makes no audit copies and has no pause.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' The log block is written and the lines marked even when the print call returned
                ' the sentinel.
                Reportar_InformedeComandas(LaImpA.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                ' The audit results are not kept in TaskResult, so it holds this printer's own
                ' ticket. The printer counts toward itms only when that ticket printed or showed
                ' ("1|").
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer B repeats A's sequence with number 2. The main ticket goes through LaImpB,
            ' both audit arrays are read at index 1, the label is "Impresora B", and its log block
            ' holds only lines whose column 10 reads 2.
            If BImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 2
                Dim NombreImpresora As String = "Impresora B"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpB.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    ' B's main ticket is followed by the same 500 ms pause, whether the ticket
                    ' printed or failed, before its result is split.
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    ' A bare "1|" yields nmov 0 because Val of the empty second part is 0. B then
                    ' counts toward itms, yet any enabled audit copy has to fetch its own number.
                    Dim nmov As Integer = Val(arr(1))
                    ' 2 - 1 = 1, so B's settings sit in the second slot of PrinterMOnitor1 and
                    ' PrinterMOnitor2.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' In on-screen mode, B's result comes from PreparComandas_OnScreen with
                    ' printer number 2. It is judged by the same "1|" test as a printed ticket.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' Logged under LaImpB as "Preparación". True selects the pending lines and leads
                ' to MarcarComandaEmitida with the column 4 total of B's lines.
                Reportar_InformedeComandas(LaImpB.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                ' B adds to itms only through its own ticket. Example: A returns "1|12" and B
                ' returns "0|Error". itms ends at 1, so the update at the end still runs for every
                ' pending line in scope.
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer C uses number 3, audit slot 2 and LaImpC. It starts only after A and B have
            ' finished, including their pauses, because the blocks run one after another on the
            ' same thread.
            If CImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 3
                Dim NombreImpresora As String = "Impresora C"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpC.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 3 - 1 = 2, the third slot of each audit array.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        ' This gives the label "Auditoría 1 - (Impresora C)" on the copy, while
                        ' the log still names LaImpC.
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' The on-screen result is stored in TaskResult just like a printed one, so C's
                    ' "1|" test works the same way in both modes.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' There is one log call per flagged printer. With A, B and C flagged, the daily
                ' file gets three consecutive blocks, each opened by its own "*" header line and
                ' movement number.
                Reportar_InformedeComandas(LaImpC.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                ' C's contribution to itms is at most 1, however many lines it printed.
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer D uses number 4, audit slot 3 and LaImpD, and its label is "Impresora D".
            If DImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 4
                Dim NombreImpresora As String = "Impresora D"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpD.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    ' With both audit copies enabled, D alone holds the thread for 1.5 seconds:
                    ' three prints at 500 ms each.
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 4 - 1 = 3, so D reads the fourth slot of each audit array.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        ' This fetch runs for D only when Auditoría 1 is off and the main result
                        ' carried no readable number.
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' The log block for D lists only lines with column 10 equal to 4. Their column 4
                ' total goes to MarcarComandaEmitida once the file is closed.
                Reportar_InformedeComandas(LaImpD.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer E uses number 5, audit slot 4 and LaImpE, with the label "Impresora E".
            If EImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 5
                Dim NombreImpresora As String = "Impresora E"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpE.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    ' Example: a result of "1|120" gives nmov 120, shared by E's two audit copies.
                    ' "1|120abc" also gives 120, because Val stops at the first non-digit.
                    Dim nmov As Integer = Val(arr(1))
                    ' 5 - 1 = 4, the fifth slot of PrinterMOnitor1 and PrinterMOnitor2.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' In mode 2, E gets an on-screen order built for printer number 5, with no
                    ' audit copies.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' E's block goes into the same daily file after the blocks of any earlier printers
                ' in this run.
                Reportar_InformedeComandas(LaImpE.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer F uses number 6, audit slot 5 and LaImpF, with the label "Impresora F".
            If FImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 6
                Dim NombreImpresora As String = "Impresora F"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpF.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    ' A result with more bars, such as "1|45|x", still works: only arr(1), here
                    ' "45", is read.
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 6 - 1 = 5 picks F's audit settings.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' The on-screen branch for F passes 0 as the first argument, matching the main
                    ' print call.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' The log header for F carries 6 as numerocmd, so its lines can be matched to
                ' printer F.
                Reportar_InformedeComandas(LaImpF.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                ' Strings.Left returns the whole text when it is shorter than two characters. A
                ' one-character result never equals "1|" and does not count.
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer G uses number 7, audit slot 6 and LaImpG, with the label "Impresora G".
            If GImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 7
                Dim NombreImpresora As String = "Impresora G"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpG.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 7 - 1 = 6 selects G's slot in both audit arrays.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        ' This gives "Auditoría 1 - (Impresora G)". The audit destination is the
                        ' same one that every other printer's first copy uses.
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' Like every printer block on this path, the log call runs even when G's ticket
                ' returned "0|Error", so the file can hold a block for lines that did not print.
                Reportar_InformedeComandas(LaImpG.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer H uses number 8, audit slot 7 and LaImpH, with the label "Impresora H".
            If HImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 8
                Dim NombreImpresora As String = "Impresora H"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpH.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 8 - 1 = 7 picks H's audit settings.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            ' nmov belongs to H's block alone. Each printer starts its own nmov
                            ' from its own main result, so numbers are never carried between
                            ' printers.
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' H's log block lists only lines whose column 10 reads 8.
                Reportar_InformedeComandas(LaImpH.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            If IImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 9
                Dim NombreImpresora As String = "Impresora I"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpI.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 9 - 1 = 8, the ninth slot of each audit array.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    ' I's on-screen order is built for printer number 9.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                Reportar_InformedeComandas(LaImpI.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' Printer J uses number 10 and LaImpJ, and reads slot 9, the last index used in the
            ' audit arrays.
            If JImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 10
                Dim NombreImpresora As String = "Impresora J"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpJ.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Threading.Thread.Sleep(MsgStopTime)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 10 - 1 = 9, so both audit arrays must have at least ten slots for J's block
                    ' to run without an index error.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                        Threading.Thread.Sleep(MsgStopTime)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' J's block is the last to be written to the log, and J is the last chance for
                ' itms to rise before the decision below.
                Reportar_InformedeComandas(LaImpJ.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, True)
                ' Example: A, C and J are flagged and only J returns a result starting with "1|".
                ' itms ends at 1, which is enough for the update to mark every pending line in
                ' scope.
                If Strings.Left(TaskResult, 2) = "1|" Then itms += 1
            End If
            ' The orders are marked as printed only when at least one printer's own ticket printed
            ' or showed. If none did, lcmdr is left as it was, so the same rows are picked up again
            ' on the next run.
            If itms > 0 Then
                ' With TipoGenera 0 every pending row of the table is marked, whatever its
                ' account. Otherwise only the account in nroCuenta is marked. The return value is
                ' not acted on, and dialog state 1 follows either way.
                If SetChangeStateCmds(NroPuestoMesaoBarra, TipoGenera, TipoPuestoSTR) <> 0 Then

                End If
                ' State 1 is shown after the update whether or not the update succeeded.
                ValidandoComanda.Preparar(1)
                ' The method returns only after this second, closing dialog has been dismissed.
                ValidandoComanda.ShowDialog()
            Else
                ' Example: with SiComandas 3, printers are flagged but nothing prints. Every
                ' TaskResult stays "0|Empty", itms stays 0, and the run ends here with state 2 and
                ' the error message.
                ValidandoComanda.Preparar(2)
                ValidandoComanda.ShowDialog()
                ' Reached when no flagged printer's own ticket printed or showed. The lines stay
                ' pending.
                MsgBox("¡No se imprimieron las comandas enviadas!", MsgBoxStyle.Critical, "Error al imprimir comandas")
            End If

        Catch ex As Exception
            ' Any exception ends the whole run here. Printers not yet reached are skipped, and no
            ' rows are marked, so already-printed orders stay pending and are sent again next
            ' time.
            MsgBox("Ha ocurrido un error al preparar las comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
        End Try

    End Sub
    ''' <summary>
    ''' Fills DbChanges with the not-yet-printed lines of table Nmesa. Returns False on connection
    ''' failure, on any read error, or when no rows match, and the caller then stops without a
    ''' dialog.
    ''' </summary>
    Private Function GetAllCmdsOrders(ByVal Nmesa As Integer, ByVal NroPuestoMesaoBarra As Integer, ByVal TipoPuestoSTR As String, ByVal nroCuenta As Integer) As Boolean
        ' Both fetches start here, so DbChanges always holds the result of the latest fetch only.
        PreparaDbChangesGrid()
        ' The grid is emptied before the connection test, so a False return never leaves rows from
        ' an earlier call in it.
        DbChanges.Rows.Clear()
        ' A failed connection returns False without a message; only a read error shows one below.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            GetAllCmdsOrders = False
            Exit Function
        End If
        ' Only the first character of TipoPuestoSTR picks the type. The update functions pass the
        ' whole string to DevTiposPuestosINT.
        Dim tipo As Integer = DevTiposPuestosINT(Strings.Left(TipoPuestoSTR, 1))
        Dim QuienOBQue As String = ""
        ' The type code is compared with 2 and with 0 or 1. Any other code adds no scope filter,
        ' so the table number and ltipoi are then the only limits.
        If tipo = 2 Then
            ' For type 2 the rows are scoped by lempty = YoSoy instead of by account.
            QuienOBQue = " and lempty='" & YoSoy & "'"
        ElseIf tipo = 0 Or tipo = 1 Then
            ' An account filter applies only when nroCuenta is positive. With 0, every account of
            ' the table is read.
            If nroCuenta > 0 Then
                ' Example: nroCuenta 2 adds " and lcuenta=" followed by whatever
                ' DevNumeroCuentaAjustadoInt returns for 2, which need not be 2 itself.
                QuienOBQue = " and lcuenta=" & DevNumeroCuentaAjustadoInt(nroCuenta)
            End If
        End If
        Try
            ' MyData, MyCommand and MyAdapter are not declared in this class. A new DataTable on
            ' each call keeps rows from an earlier fill out of this result.
            MyData = New DataTable
            With MyCommand
                .Connection = CoN
                ' In SQL, a NULL lcmdr fails both "<>'i'" and "='i'". Lines whose state is NULL
                ' are therefore read by neither fetch and changed by neither update. The reset
                ' writes '' rather than NULL, which keeps reset lines visible to this query.
                .CommandText = "select * FROM npedido where lmesa=" & Nmesa & " and ltipoi=" & tipo & QuienOBQue & " and lcmd > 0 and lcmdr <>'i'"
                ' The command text is set on the shared MyCommand just before the fill, so a text
                ' left by an earlier call is replaced first.
                MyAdapter.Fill(MyData)
                Dim ItemsCount As Boolean = False
                If MyData.Rows.Count > 0 Then
                    Dim conta As Integer
                    ' A NULL in lcant, lprecio, lsubtotal or lcosto becomes empty text and makes
                    ' CDbl throw. The Catch then returns False, so one such line stops the whole
                    ' run before any dialog.
                    For conta = 0 To MyData.Rows.Count - 1
                        ' The 17 values are added by position. Later code reads them by index: 0
                        ' quantity, 1 code, 2 description, 4 subtotal as "0.00" text, 10 printer
                        ' number (lcmd), 11 state (lcmdr), 12–14 lcont1–3, 15 message, 16
                        ' priority. The columns built by ELocal_inicia must keep that order.
                        DbChanges.Rows.Add(CDbl(MyData.Rows(conta)("lcant").ToString), MyData.Rows(conta)("lcode").ToString, MyData.Rows(conta)("ldescribe").ToString, Format(CDbl(MyData.Rows(conta)("lprecio").ToString), "0.00"), Format(CDbl(MyData.Rows(conta)("lsubtotal").ToString), "0.00"), DevTaxNameSTR(Val(MyData.Rows(conta)("liva").ToString)), MyData.Rows(conta)("lmedida").ToString, MyData.Rows(conta)("ldeparta").ToString, MyData.Rows(conta)("lden").ToString, CDbl(MyData.Rows(conta)("lcosto").ToString), MyData.Rows(conta)("lcmd").ToString, MyData.Rows(conta)("lcmdr").ToString, MyData.Rows(conta)("lcont1").ToString, MyData.Rows(conta)("lcont2").ToString, MyData.Rows(conta)("lcont3").ToString, MyData.Rows(conta)("lmsg").ToString, Val(MyData.Rows(conta)("npriory").ToString))
                    Next
                    ' Set only after every row has been added. An exception part-way through
                    ' leaves it False, and the caller exits.
                    ItemsCount = True
                End If
                ' The connection is closed before the grid is used, so the printing and the log
                ' that follow hold no open connection from this read.
                CN_Close(CoN)
                ' An empty result returns False, so the caller stops without showing anything.
                GetAllCmdsOrders = ItemsCount
            End With
        Catch ex As Exception
            ' The connection is closed on both paths before returning, because CoN is shared.
            CN_Close(CoN)
            ' The message appears after the connection is closed. The caller then stops quietly
            ' because of the False return.
            MsgBox("Error al recuperar proceso de comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
            GetAllCmdsOrders = False
        End Try
    End Function
    ''' <summary>
    ''' Appends one header line and the lines of printer numerocmd to the daily log. It then passes
    ''' the summed column 4 to the emitted or voided marker, according to NAnulaciones.
    ''' </summary>
    Private Function Reportar_InformedeComandas(ByVal ImpresoraAsignada As String, ByVal numerocmd As Short, ByVal objtt As Object, ByVal ffecha As String, ByVal hhora As String, ByVal tipolugar As String, ByVal ndochere As String, ByVal nummesa As String, ByVal nclinte As String, ByVal nmesonero As String, ByVal AreaMesas As String, ByVal NAnulaciones As Boolean) As Boolean
        ' RutaMain and EmpFolder are joined with no separator, so EmpFolder must bring its own.
        Dim strRutaApp As String = RutaMain.ToString & EmpFolder
        ' The log folder sits under RutaMain plus EmpFolder, in "Data\RcmN\".
        Dim PathFull As String = strRutaApp & "Data\RcmN\"
        'Antes de iniciar se verifica que la carpeta exista; de lo contrario es creada
        If Not My.Computer.FileSystem.DirectoryExists(PathFull) Then
            ' These steps run outside the Try, so a failure to create the folder goes up to the
            ' caller's Catch. CreateDirectory also creates any missing parent folders.
            My.Computer.FileSystem.CreateDirectory(PathFull)
        End If
        'Asigna nombre al archivo en el directorio seleccionado
        Dim NomArchAcces As String = PathFull & "Rpcm" & Replace(Main.lblfecaja.Text, "/", "") & ".Res"

        Try
            ' File number 1 is fixed. Nothing else may hold file number 1 open while this runs,
            ' and the Catch closes number 1 whatever opened it.
            FileOpen(1, NomArchAcces, OpenMode.Append)
            ' True, from the print path, gives "Preparación". False, from the reprint path, gives
            ' "Anulación". The same flag also picks the line filter and the marker below.
            Dim tipmov As String = "Preparación"
            If NAnulaciones = False Then
                tipmov = "Anulación"
            End If
            ' This number is fetched on its own for the log header. It is separate from the nmov
            ' printed on the audit copies.
            Dim NMovX As String = LoadSecuencial_Numbers("o")
            ' The header is 16 tab-separated fields and starts with "*", which sets it apart from
            ' item lines, " *** " lines and "<¡>" lines. The order is date, time, place type,
            ' movement, internal order, table, client, waiter, assigned printer, user, shift
            ' operator, YoSoy, printer number, movement type and area.
            PrintLine(1, "*" & vbTab & ffecha & vbTab & hhora & vbTab & tipolugar & vbTab & NMovX & vbTab & ndochere & vbTab & nummesa & vbTab & nclinte & vbTab & nmesonero & vbTab & ImpresoraAsignada & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & numerocmd & vbTab & tipmov & vbTab & AreaMesas)
            Dim NumRowsQtys As Double = 0
            Dim conta As Integer
            ' objtt is typed Object, so RowCount and Item(column, row) are resolved at run time
            ' against the DataGridView passed in, here always DbChanges.
            For conta = 0 To objtt.RowCount - 1
                ' This is the same filter as the ticket's, plus the printer number, so each
                ' printer's block holds only its own lines: pending lines for a preparation, lines
                ' already sent ('i') for an annulment.
                If (Not Val(objtt.Item(10, conta).Value) = 0) And ((objtt.Item(11, conta).Value <> "i") = NAnulaciones) Then
                    ' Example for numerocmd 3: rows whose column 10 reads 3 are logged here, while
                    ' rows reading 5 wait for printer E's call.
                    If (Val(objtt.Item(10, conta).Value) = numerocmd) Then
                        Dim QtyOrder As Double = 0
                        ' Column 4 is the subtotal text formatted "0.00". Non-numeric text adds
                        ' nothing to the total, but the line is still logged.
                        If IsNumeric(objtt.Item(4, conta).Value) Then
                            ' Example: two lines for printer C with "12.50" and "3.00" bring
                            ' NumRowsQtys to 15.5. That total reaches the marker after the file is
                            ' closed.
                            QtyOrder = objtt.Item(4, conta).Value
                            NumRowsQtys += QtyOrder
                        End If
                        ' Only quantity, code and description are logged, followed by empty tab
                        ' fields. Price, tax and the other grid columns do not appear in the item
                        ' line.
                        PrintLine(1, objtt.Item(0, conta).Value & vbTab & objtt.Item(1, conta).Value & vbTab & objtt.Item(2, conta).Value & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)

                        ' Columns 12 to 14 (lcont1 to lcont3) each hold optional "first|second"
                        ' text. An empty value writes no extra line for that column.
                        If objtt.Item(12, conta).Value <> "" Then
                            Dim arr(5) As String
                            ' Split replaces the six-slot array with however many parts the text
                            ' has. A non-empty first part with no "|" leaves no arr(1), which
                            ' throws. The Catch then closes the file and skips the marking below.
                            arr = Split(objtt.Item(12, conta).Value, "|")
                            ' Example: "Sin sal|x2" logs " *** ", "Sin sal" and "x2". "|x2" has an
                            ' empty first part, so nothing is logged for it.
                            If arr(0) <> "" Then
                                PrintLine(1, " *** " & vbTab & arr(0) & vbTab & arr(1) & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                            End If
                        End If
                        ' lcont2 gets the same handling as lcont1, and its line follows lcont1's.
                        If objtt.Item(13, conta).Value <> "" Then
                            Dim arr(5) As String
                            arr = Split(objtt.Item(13, conta).Value, "|")
                            If arr(0) <> "" Then
                                PrintLine(1, " *** " & vbTab & arr(0) & vbTab & arr(1) & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                            End If
                        End If
                        ' lcont3 is the third and last of these extra lines, all of which come
                        ' after their item line.
                        If objtt.Item(14, conta).Value <> "" Then
                            Dim arr(5) As String
                            arr = Split(objtt.Item(14, conta).Value, "|")
                            If arr(0) <> "" Then
                                PrintLine(1, " *** " & vbTab & arr(0) & vbTab & arr(1) & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                            End If
                        End If
                        ' Column 15 (lmsg) adds at most one message line per item, written after
                        ' any lcont lines.
                        If objtt.Item(15, conta).Value <> "" Then
                            ' The message is wrapped in "<¡- ... -!>" and tagged with "<¡>" in the
                            ' first field, so it can be told apart from item lines.
                            Dim cnt As String = "<¡- "
                            Dim txtend As String = cnt & objtt.Item(15, conta).Value & "-!>"
                            ' The closing "<!>" is joined directly after "-!>" in the same field.
                            ' Example: a message "sin hielo" is written as "<¡- sin hielo-!><!>".
                            PrintLine(1, "<¡>" & vbTab & txtend & "<!>" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
                        End If
                    End If
                End If
            Next
            ' The file is closed before the marker runs, so file number 1 is free again before the
            ' next printer's call opens it.
            FileClose(1)

            ' Marking runs only after the whole block is written and the file is closed. A write
            ' failure returns False without marking anything. The callers ignore that result.
            If NAnulaciones = False Then
                ' Example: an annulment block summing 15.5 passes 15.5 together with the cashier
                ' date label text.
                MarcarComandaAnulada(Main.lblfecaja.Text, NumRowsQtys)
            Else
                ' This runs once per printer block, so a print run over three printers calls it
                ' three times, each time with that printer's own total.
                MarcarComandaEmitida(Main.lblfecaja.Text, NumRowsQtys)
            End If

            ' True is returned only when the whole block was written and the marker call returned
            ' without an exception.
            Reportar_InformedeComandas = True
        Catch ex As Exception
            ' Closing here releases file number 1 after any failure inside the block, so the next
            ' printer's call can open it.
            FileClose(1)
            Reportar_InformedeComandas = False
        End Try
    End Function
    ''' <summary>
    ''' Fills DbChanges with lines already sent to a printer, optionally just one niditem. It
    ''' returns False under the same conditions as GetAllCmdsOrders.
    ''' </summary>
    Private Function GetCmdsAnularOrders(ByVal NitemSignedAfected As String, ByVal Nmesa As Integer, ByVal NroPuestoMesaoBarra As Integer, ByVal TipoPuestoSTR As String, ByVal nroCuenta As Integer) As Boolean
        ' The setup matches GetAllCmdsOrders: fresh columns, an empty grid, then the shared
        ' connection.
        PreparaDbChangesGrid()
        DbChanges.Rows.Clear()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            GetCmdsAnularOrders = False
            Exit Function
        End If
        ' As in the print fetch, only the first character of TipoPuestoSTR selects the type code.
        Dim tipo As Integer = DevTiposPuestosINT(Strings.Left(TipoPuestoSTR, 1))
        Dim QuienOBQue As String = ""
        If tipo = 2 Then
            QuienOBQue = " and lempty='" & YoSoy & "'"
        ElseIf tipo = 0 Or tipo = 1 Then
            If nroCuenta > 0 Then
                QuienOBQue = " and lcuenta=" & DevNumeroCuentaAjustadoInt(nroCuenta)
            End If
        End If
        ' A non-empty niditem limits the read to that one item. The value goes through
        ' MySqlHelper.EscapeString before being placed in quotes.
        If NitemSignedAfected <> "" Then
            ' The niditem condition is added after the scope filter, so it narrows the account or
            ' YoSoy scope rather than replacing it.
            QuienOBQue = QuienOBQue & " and niditem='" & MySqlHelper.EscapeString(NitemSignedAfected) & "'"
        End If
        Try
            MyData = New DataTable
            With MyCommand
                .Connection = CoN
                ' Unlike GetAllCmdsOrders, this reads only rows already marked 'i', meaning ones
                ' that have been sent to a printer.
                .CommandText = "select * FROM npedido where lmesa=" & Nmesa & " and ltipoi=" & tipo & QuienOBQue & " and lcmd > 0 and lcmdr ='i'"
                ' The fill runs the query just set on the shared MyCommand.
                MyAdapter.Fill(MyData)
                Dim ItemsCount As Boolean = False
                If MyData.Rows.Count > 0 Then
                    Dim conta As Integer
                    ' The rows are added with the same 17 positional values as the print fetch, so
                    ' the flag loop, the print calls and the log read the same indexes. NULL
                    ' numeric fields throw in the same way.
                    For conta = 0 To MyData.Rows.Count - 1
                        DbChanges.Rows.Add(CDbl(MyData.Rows(conta)("lcant").ToString), MyData.Rows(conta)("lcode").ToString, MyData.Rows(conta)("ldescribe").ToString, Format(CDbl(MyData.Rows(conta)("lprecio").ToString), "0.00"), Format(CDbl(MyData.Rows(conta)("lsubtotal").ToString), "0.00"), DevTaxNameSTR(Val(MyData.Rows(conta)("liva").ToString)), MyData.Rows(conta)("lmedida").ToString, MyData.Rows(conta)("ldeparta").ToString, MyData.Rows(conta)("lden").ToString, CDbl(MyData.Rows(conta)("lcosto").ToString), MyData.Rows(conta)("lcmd").ToString, MyData.Rows(conta)("lcmdr").ToString, MyData.Rows(conta)("lcont1").ToString, MyData.Rows(conta)("lcont2").ToString, MyData.Rows(conta)("lcont3").ToString, MyData.Rows(conta)("lmsg").ToString, Val(MyData.Rows(conta)("npriory").ToString))
                    Next
                    ItemsCount = True
                End If
                CN_Close(CoN)
                ' When no matching 'i' line exists, this returns False, and the reprint path stops
                ' before any dialog.
                GetCmdsAnularOrders = ItemsCount
            End With
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error al recuperar proceso de comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
            GetCmdsAnularOrders = False
        End Try
    End Function
    ''' <summary>
    ''' Reprint path for lines already sent: prints them again to each flagged printer and logs
    ''' them as an annulment, then resets them to pending.
    ''' </summary>
    Friend Sub EstructurarComandasRemoveAnular(ByVal NitemSignedAfected As String, ByVal ImprimeSoloCuentaActual As Boolean, ByVal NroPedidoInterno As Integer, ByVal NroPuestoMesaoBarra As Integer, ByVal TipoPuestoSTR As String, ByVal nroCuenta As Integer, ByVal NombreCliente As String, ByVal MesonerNameSTR As String, ByVal WorkAreaSTR As String, ByVal TelefCliente As String)
        ' Uses the same mode switch as the print path, where 0 does nothing at all.
        If SiComandas = 0 Then Exit Sub
        Try
            Dim TipoGenera As Integer = 0
            'Define el tipo de proceso a realizar
            'Si ES FALSO imprime todas las cuentas del servicio de mesa o mostrador
            'Si ES VERDADERO imprime solo la cuenta configurada
            If ImprimeSoloCuentaActual Then
                TipoGenera = nroCuenta
            End If
            ' The arguments are the niditem filter, the table as Nmesa and nroCuenta itself as the
            ' account filter. Example: nroCuenta 4 reads only account 4 even when
            ' ImprimeSoloCuentaActual is False, and nroCuenta 0 reads every account of the table.
            If Not GetCmdsAnularOrders(NitemSignedAfected, NroPuestoMesaoBarra, TipoGenera, TipoPuestoSTR, nroCuenta) Then Exit Sub
            Dim a As Short
            Dim AImp As Boolean = False
            Dim BImp As Boolean = False
            Dim CImp As Boolean = False
            Dim DImp As Boolean = False
            Dim EImp As Boolean = False
            Dim FImp As Boolean = False
            Dim GImp As Boolean = False
            Dim HImp As Boolean = False
            Dim IImp As Boolean = False
            Dim JImp As Boolean = False
            ' The opening dialog state matches the print path. This path shows no closing dialog
            ' and no failure message of its own.
            ValidandoComanda.Preparar(0)
            ValidandoComanda.ShowDialog()
            ' The same priority order as the print path.
            DbChanges.Sort(DbChanges.Columns(16), System.ComponentModel.ListSortDirection.Descending)
            ' Every row fetched here carries 'i', so each row with an lcmd from 1 to 10 flags its
            ' printer.
            For a = 0 To DbChanges.Rows.Count - 1
                ' The state test is the reverse of the print path: only 'i' rows flag a printer
                ' here. No count is kept, so the reset at the end runs whenever any printer was
                ' flagged.
                If Val(DbChanges.Item(10, a).Value) > 0 And CStr(DbChanges.Item(11, a).Value) = "i" Then
                    Select Case CInt(Val(DbChanges.Item(10, a).Value))
                        Case 1
                            AImp = True
                        Case 2
                            BImp = True
                        Case 3
                            CImp = True
                        Case 4
                            DImp = True
                        Case 5
                            EImp = True
                        Case 6
                            FImp = True
                        Case 7
                            GImp = True
                        Case 8
                            HImp = True
                        Case 9
                            IImp = True
                        Case 10
                            JImp = True
                    End Select
                End If
            Next
            ' This is reached only when every fetched row has an lcmd outside 1 to 10. Nothing is
            ' reset in that case.
            If Not AImp And Not BImp And Not CImp And Not DImp And Not EImp And Not FImp And Not GImp And Not HImp And Not IImp And Not JImp Then
                Exit Sub
            End If
            ' One instance handles all reprints and audit copies of this run.
            Dim ft As New Hotel.Facturacion
            ' displaynum is False on this path and True on the print path. No pauses follow the
            ' prints here.
            Dim displaynum As Boolean = False
            Dim TaskResult As String
            ' Printer A, number 1, is reprinted through LaImpA with displaynum False. Otherwise
            ' the steps match the print path, except that there are no pauses and no count of
            ' successes.
            If AImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 1
                Dim NombreImpresora As String = "Impresora A"
                If SiComandas = 1 Then
                    ' The main reprint again passes 0 and leaves the movement number to
                    ' PrintComandas.
                    TaskResult = ft.PrintComandas(0, LaImpA.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    ' The same "|" split applies here. A result without a bar throws and lands in
                    ' the Catch, which skips the reset.
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    ' The index 0 audit settings apply on this path too, so a reprint also
                    ' produces the enabled audit copies.
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    ' In mode 2, the reprint is shown on screen for printer 1 through the same
                    ' call as the print path.
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' False logs A's 'i' lines as "Anulación" and passes their column 4 total to
                ' MarcarComandaAnulada.
                Reportar_InformedeComandas(LaImpA.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer B, number 2, reprints through LaImpB and reads audit slot 1.
            If BImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 2
                Dim NombreImpresora As String = "Impresora B"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpB.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    ' 2 - 1 = 1, the same slot the print path reads for B.
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' B's block in the log lists only lines whose column 10 equals 2 and whose lcmdr
                ' is 'i'.
                Reportar_InformedeComandas(LaImpB.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer C, number 3, reprints through LaImpC and reads audit slot 2.
            If CImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 3
                Dim NombreImpresora As String = "Impresora C"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpC.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' C's annulment block gets its own "*" header and movement number.
                Reportar_InformedeComandas(LaImpC.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer D, number 4, reprints through LaImpD and reads audit slot 3.
            If DImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 4
                Dim NombreImpresora As String = "Impresora D"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpD.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' D's 'i' lines are logged, and their total goes to MarcarComandaAnulada.
                Reportar_InformedeComandas(LaImpD.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer E, number 5, reprints through LaImpE and reads audit slot 4.
            If EImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 5
                Dim NombreImpresora As String = "Impresora E"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpE.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' E's annulment block follows any earlier blocks from this reprint run in the
                ' daily file.
                Reportar_InformedeComandas(LaImpE.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer F, number 6, reprints through LaImpF and reads audit slot 5.
            If FImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 6
                Dim NombreImpresora As String = "Impresora F"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpF.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' F's block carries 6 as numerocmd.
                Reportar_InformedeComandas(LaImpF.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer G, number 7, reprints through LaImpG and reads audit slot 6.
            If GImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 7
                Dim NombreImpresora As String = "Impresora G"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpG.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' G's block is logged whether or not its reprint succeeded.
                Reportar_InformedeComandas(LaImpG.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer H, number 8, reprints through LaImpH and reads audit slot 7.
            If HImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 8
                Dim NombreImpresora As String = "Impresora H"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpH.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' H's block lists only lines whose column 10 equals 8.
                Reportar_InformedeComandas(LaImpH.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer I, number 9, reprints through LaImpI and reads audit slot 8.
            If IImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 9
                Dim NombreImpresora As String = "Impresora I"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpI.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' I's block carries 9 as numerocmd.
                Reportar_InformedeComandas(LaImpI.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Printer J, number 10, reprints through LaImpJ and reads audit slot 9.
            If JImp Then
                TaskResult = "0|Empty"
                Dim NumeroImpresora As Integer = 10
                Dim NombreImpresora As String = "Impresora J"
                If SiComandas = 1 Then
                    TaskResult = ft.PrintComandas(0, LaImpJ.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresora, TelefCliente)
                    Dim arr() As String = Split(TaskResult, "|")
                    Dim nmov As Integer = Val(arr(1))
                    Dim nIndex As Integer = NumeroImpresora - 1
                    If PrinterMOnitor1(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 1 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo1.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                    If PrinterMOnitor2(nIndex) = 1 Then
                        Dim NombreImpresoraMonitor As String = "Auditoría 2 - (" & NombreImpresora & ")"
                        If nmov = 0 Then
                            nmov = LoadSecuencial_Numbers("o")
                        End If
                        TaskResult = ft.PrintComandas(nmov, TipoImpMOnitoreo2.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, displaynum, NombreImpresoraMonitor, TelefCliente)
                    End If
                ElseIf SiComandas = 2 Then
                    TaskResult = PreparComandas_OnScreen(0, NumeroImpresora)
                End If
                ' After J's block, every flagged printer has had its reprint and its "Anulación"
                ' block, and control moves on to the reset.
                Reportar_InformedeComandas(LaImpJ.ToString, NumeroImpresora, DbChanges, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), TipoPuestoSTR, NroPedidoInterno, NroPuestoMesaoBarra, NombreCliente, MesonerNameSTR, WorkAreaSTR, False)
            End If
            ' Incta is nroCuenta here, the same account filter the read used. niditem, when given,
            ' narrows the reset further. Matching rows go back to lcmdr '' and become
            ' pending for EstructurarComandas again.
            If SetChangeStateCmdsAnular(NitemSignedAfected, NroPuestoMesaoBarra, nroCuenta, TipoPuestoSTR) <> 0 Then

            End If
        Catch ex As Exception
            ' When this message shows, the reset has not run, so the lines keep their 'i' state.
            ' Any annulment blocks already written stay in the daily file.
            MsgBox("Ha ocurrido un error al preparar las comandas", MsgBoxStyle.Exclamation, "Error al procesar comandas")
        End Try
    End Sub
    ''' <summary>
    ''' Marks pending lines of the table as printed. Returns -1 when CrearVarios reports success and
    ''' 0 otherwise.
    ''' </summary>
    Private Function SetChangeStateCmds(ByVal NroMesa As Integer, ByVal Incta As Integer, ByVal TipoPuestoSTR As String) As Integer
        ' This passes the whole string, while the fetch passes only its first character. Both must
        ' map to the same type code for the update to reach the rows that were read.
        Dim MTipo As Integer = DevTiposPuestosINT(TipoPuestoSTR)
        Dim QuienOBQue As String = ""
        If MTipo = 2 Then
            QuienOBQue = " and lempty='" & YoSoy & "'"
        ElseIf MTipo = 0 Or MTipo = 1 Then
            ' Incta is TipoGenera from the print path. So 0 marks every account of the table, and
            ' 3, for example, marks only account 3.
            If Incta > 0 Then
                QuienOBQue = " and lcuenta=" & DevNumeroCuentaAjustadoInt(Incta)
            End If
        End If
        ' The filter repeats the read's "lcmd > 0 and lcmdr <>'i'", so only lines that were
        ' pending are switched to 'i'.
        Dim SqlSearch As String = "UPDATE npedido SET lcmdr='i' where lmesa=" & NroMesa & " and ltipoi=" & MTipo & " and lcmd > 0 and lcmdr <>'i'" & QuienOBQue
        ' -1 is the Integer value of True in VB. The caller only compares the result with 0.
        If CrearVarios(SqlSearch, 0) Then
            SetChangeStateCmds = -1
        Else
            SetChangeStateCmds = 0
        End If
    End Function
    ''' <summary>
    ''' Turns printed lines back to pending. Returns -1 when CrearVarios reports success and 0
    ''' otherwise.
    ''' </summary>
    Private Function SetChangeStateCmdsAnular(ByVal NitemSignedAfected As String, ByVal NroMesa As Integer, ByVal Incta As Integer, ByVal TipoPuestoSTR As String) As Integer
        ' Uses the same whole-string type mapping as SetChangeStateCmds.
        Dim MTipo As Integer = DevTiposPuestosINT(TipoPuestoSTR)
        Dim QuienOBQue As String = ""
        If MTipo = 2 Then
            QuienOBQue = " and lempty='" & YoSoy & "'"
        ElseIf MTipo = 0 Or MTipo = 1 Then
            ' Incta is nroCuenta from the reprint path, which matches the account filter its read
            ' used.
            If Incta > 0 Then
                QuienOBQue = " and lcuenta=" & DevNumeroCuentaAjustadoInt(Incta)
            End If
        End If
        ' With a niditem given, only that item's 'i' lines go back to pending. With "" every 'i'
        ' line in scope does.
        If NitemSignedAfected <> "" Then
            QuienOBQue = QuienOBQue & " and niditem='" & MySqlHelper.EscapeString(NitemSignedAfected) & "'"
        End If
        ' Only 'i' rows are touched, and they are set to '' so the print path sees them as pending
        ' again.
        Dim SqlSearch As String = "UPDATE npedido SET lcmdr='' where lmesa=" & NroMesa & " and ltipoi=" & MTipo & " and lcmd > 0 and lcmdr ='i'" & QuienOBQue
        ' Uses the same -1 or 0 convention as SetChangeStateCmds, and the reprint path does not
        ' act on the value.
        If CrearVarios(SqlSearch, 0) Then
            SetChangeStateCmdsAnular = -1
        Else
            SetChangeStateCmdsAnular = 0
        End If
    End Function
End Class
