' Sends cancellation tickets for the rows of the dbcomandasanul grid to up to ten printer slots,
' optionally with audit copies. EstructurarComandasdeAnulacion first scans the grid and raises one
' flag per slot, 1 to 10, from column 10. It then handles each raised slot in fixed order A to J.
' In print mode it prints through one shared Facturacion instance and reuses the comanda number it
' gets back for up to two audit copies. In screen mode it builds an on-screen version instead.
' Every raised slot is then logged with Reportar_InformedeComandas, and the place's state is
' updated once at the end.
Imports MySql.Data.MySqlClient
Imports ZXing

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NroPedidoInterno is passed unchanged to every print, audit and report call, so all tickets
    ''' produced by one call carry the same internal order number. Ticket content comes from
    ''' dbcomandasanul plus labels on this form and on Main, read at the moment of each call.
    ''' </summary>
    Public Sub EstructurarComandasdeAnulacion(ImprimeSoloCuentaActual As Boolean, NroPedidoInterno As Integer)
        ' SiComandas selects the mode: 0 returns here before the grid is read, 1 prints, and 2
        ' builds the comanda on screen. Any other non-zero value skips both output paths but still
        ' reaches the report calls.
        If SiComandas = 0 Then Exit Sub '═══ NO IMPRIMIR COMANDAS ═══
        Dim i As Int16
        ' One flag per printer slot, in letter order: A is slot 1, B slot 2, and so on to J as
        ' slot 10. A flag only records that at least one row targets that slot, so each slot is
        ' handled at most once per call however many rows point to it.
        Dim printA As Boolean = False
        Dim printB As Boolean = False
        Dim printC As Boolean = False
        Dim printD As Boolean = False
        Dim printE As Boolean = False
        Dim printF As Boolean = False
        Dim printG As Boolean = False
        Dim printH As Boolean = False
        Dim printI As Boolean = False
        Dim printJ As Boolean = False
        ' Created only after the early exit below, so no Facturacion object is built when nothing
        ' needs printing.
        Dim fact As Facturacion
        ' Passed to every PrintComandas call in this method.
        Dim ImprimioDirecto As Boolean

        ' Every grid row is checked. Each row can raise at most one flag, the one named by its
        ' column 10.
        For i = 0 To dbcomandasanul.Rows.Count - 1
            ' A row counts only when column 10 holds a positive number and column 11 is not "i".
            ' Val turns empty or non-numeric text into 0, so such rows are ignored.
            If (Val(dbcomandasanul.Item(10, i).Value) > 0) And (dbcomandasanul.Item(11, i).Value <> "i") Then

                ' CInt rounds the Val result, so "2.6" becomes 3 and raises printC. A value such
                ' as 12 passes the check above but matches no case, so it raises no flag.
                Select Case CInt(Val(dbcomandasanul.Item(10, i).Value))
                    Case 1
                        printA = True
                    Case 2
                        printB = True
                    Case 3
                        printC = True
                    Case 4
                        printD = True
                    Case 5
                        printE = True
                    Case 6
                        printF = True
                    Case 7
                        printG = True
                    Case 8
                        printH = True
                    Case 9
                        printI = True
                    Case 10
                        printJ = True

                End Select

            End If
        Next
        ' Leaves without printing, reporting or touching the place state when no row qualified.
        If (Not printA) And (Not printB) And (Not printC) And (Not printD) And (Not printE) And (Not printF) And (Not printG) And (Not printH) And (Not printI) And (Not printJ) Then Exit Sub
        ' A single instance serves every slot and every audit copy below.
        fact = New Facturacion()
        ' Set once before the first slot and not reset between slots.
        ImprimioDirecto = False
        ' Each slot block follows the same order: first print, then audit copy 1, then audit copy
        ' 2, then the report. Only the slot number, printer name and LaImp value differ between
        ' blocks.
        If printA Then
            ' Kept as the value when SiComandas is neither 1 nor 2, since neither output call runs
            ' then.
            Dim result As String = "0|Empty"
            ' The slot number is passed 1-based to PrintComandas, PreparComandas_OnScreen and the
            ' report. It is reduced by one to index the PrinterMOnitor1 and PrinterMOnitor2
            ' arrays.
            Dim LapuertaImp As Integer = 1
            ' Used as the legend on the normal ticket and embedded in both audit legends.
            Dim NombreImpresora As String = "Impresora A"
            If SiComandas = 1 Then
                ' The first print is requested with number 0 and sent to the printer type LaImpA.
                result = fact.PrintComandas(0, LaImpA.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                ' PrintComandas is expected to return text with at least one "|" separator,
                ' because the second field is read next.
                Dim result_split As String() = Split(result, "|")
                ' Val reads the leading digits of the second field. With the default "0|Empty" the
                ' field is "Empty", so Val gives 0 and a number is fetched below before any audit
                ' copy.
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' Slot A reads index 0 of the monitor array; a value of 1 there turns on the first
                ' audit copy.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    ' For this slot the legend reads "Auditoría 1 - (Impresora A)", so the audit
                    ' ticket names the printer it mirrors.
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    ' The sequential series "o" is drawn from only when the first print returned
                    ' no number. A returned number is reused so the audit copy matches the
                    ' original ticket.
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    ' The same grid rows are printed again, this time to the printer type
                    ' TipoImpMOnitoreo1, carrying the comanda number and the audit legend.
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                ' Checked independently of monitor 1, so a slot can produce zero, one or two audit
                ' copies.
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    ' When monitor 1 already fetched a number, NumeroComanda is no longer 0. Both
                    ' audit copies therefore share one number and the series is advanced at most
                    ' once per slot.
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    ' Same arguments as the first audit copy except the printer type
                    ' TipoImpMOnitoreo2 and the "Auditoría 2" legend.
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If

            Else
                ' Screen mode produces no audit copies, and the on-screen build always starts with
                ' number 0.
                If SiComandas = 2 Then
                    ' Only the slot number is passed, so the on-screen build gets its rows from
                    ' elsewhere rather than from these arguments.
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Runs for every raised slot in any non-zero mode, after that slot's output. It gets
            ' the same LaImpA value as the first print and True as its last argument.
            Reportar_InformedeComandas(LaImpA.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Same sequence as slot A for slot 2. The first print goes to LaImpB and the monitor
        ' arrays are read at index 1.
        If printB Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 2
            Dim NombreImpresora As String = "Impresora B"

            If SiComandas = 1 Then
                ' NumeroComanda starts fresh in each slot block, so a number fetched for slot A
                ' never carries over to B.
                result = fact.PrintComandas(0, LaImpB.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' The second entry of PrinterMOnitor1 decides B's first audit copy.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    ' A fallback number drawn here comes from the same "o" series used for slot A,
                    ' so each slot that needs one advances it again.
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                ' The second entry of PrinterMOnitor2 decides B's second audit copy.
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    ' In screen mode slot B is built with slot number 2.
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' B is reported after A because the blocks run in fixed order, so report entries
            ' follow slot order rather than row order.
            Reportar_InformedeComandas(LaImpB.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 3, printer type LaImpC, monitor index 2.
        If printC Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 3
            Dim NombreImpresora As String = "Impresora C"
            If SiComandas = 1 Then
                result = fact.PrintComandas(0, LaImpC.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                ' Same rule as above: a second field such as "Empty" yields 0, and 0 triggers the
                ' fallback fetch before an audit copy.
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' If the monitor entry holds anything other than 1, no audit copy is made for this
                ' monitor.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    ' The shared number keeps both audit copies of slot C consistent with each
                    ' other.
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Logs slot C with the hour freshly formatted from Main.LblHora, so each report
            ' reflects that label at call time.
            Reportar_InformedeComandas(LaImpC.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 4, printer type LaImpD, monitor index 3.
        If printD Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 4
            Dim NombreImpresora As String = "Impresora D"
            If SiComandas = 1 Then
                ' The hour text is formatted again for every call here rather than once for the
                ' whole method.
                result = fact.PrintComandas(0, LaImpD.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' The fourth entry of PrinterMOnitor1 decides D's first audit copy.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                ' The fourth entry of PrinterMOnitor2 decides D's second audit copy.
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' The report is written even when the on-screen path was taken instead of printing.
            Reportar_InformedeComandas(LaImpD.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 5, printer type LaImpE, monitor index 4.
        If printE Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 5
            Dim NombreImpresora As String = "Impresora E"
            If SiComandas = 1 Then
                ' The place, customer, table, area and phone labels are read fresh for this call,
                ' as in every slot.
                result = fact.PrintComandas(0, LaImpE.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' Audit copies depend only on the monitor arrays, not on which rows raised the
                ' flag.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    ' The fallback number is drawn only inside an enabled audit branch, so a slot
                    ' without audit copies never uses the "o" series.
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Logs slot E with the LaImpE value used for its first print.
            Reportar_InformedeComandas(LaImpE.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 6, printer type LaImpF, monitor index 5.
        If printF Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 6
            Dim NombreImpresora As String = "Impresora F"
            If SiComandas = 1 Then
                result = fact.PrintComandas(0, LaImpF.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                ' The result of the first print feeds both audit branches below.
                Dim NumeroComanda As Integer = Val(result_split(1))
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    ' The audit copy goes to TipoImpMOnitoreo1 for every slot, so one monitor
                    ' printer can receive copies from several slots in one call.
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Logs slot F after all of its output has been sent.
            Reportar_InformedeComandas(LaImpF.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 7, printer type LaImpG, monitor index 6.
        If printG Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 7
            Dim NombreImpresora As String = "Impresora G"
            If SiComandas = 1 Then
                result = fact.PrintComandas(0, LaImpG.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' The seventh entry of PrinterMOnitor1 decides G's first audit copy.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    ' The second audit copy reuses the number from the first print, or the
                    ' fallback already drawn for monitor 1.
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Logs slot G after all of its output has been sent.
            Reportar_InformedeComandas(LaImpG.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 8, printer type LaImpH, monitor index 7.
        If printH Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 8
            Dim NombreImpresora As String = "Impresora H"
            If SiComandas = 1 Then
                result = fact.PrintComandas(0, LaImpH.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                ' Each slot reads its own first-print result, so an empty result on one slot does
                ' not change the numbering of others.
                Dim NumeroComanda As Integer = Val(result_split(1))
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                ' Monitor 2 for slot H is read from index 7.
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' Logs slot H after all of its output has been sent.
            Reportar_InformedeComandas(LaImpH.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' Slot 9, printer type LaImpI, monitor index 8.
        If printI Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 9
            Dim NombreImpresora As String = "Impresora I"
            If SiComandas = 1 Then
                result = fact.PrintComandas(0, LaImpI.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' The ninth entry of PrinterMOnitor1 decides I's first audit copy.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            Reportar_InformedeComandas(LaImpI.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        ' The last slot, 10, reads the monitor arrays at index 9, so both arrays must hold at
        ' least ten entries.
        If printJ Then
            Dim result As String = "0|Empty"
            Dim LapuertaImp As Integer = 10
            Dim NombreImpresora As String = "Impresora J"
            If SiComandas = 1 Then
                ' Sent with the legend "Impresora J" and number 0, like every first print.
                result = fact.PrintComandas(0, LaImpJ.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, NombreImpresora, LblTelCL.Text)
                Dim result_split As String() = Split(result, "|")
                Dim NumeroComanda As Integer = Val(result_split(1))
                ' Index 9 is the highest monitor entry read by this method.
                If (PrinterMOnitor1(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 1 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo1.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
                ' The second audit copy is the last print of the whole method when it is enabled.
                If (PrinterMOnitor2(LapuertaImp - 1) = 1) Then
                    Dim leyenda As String = "Auditoría 2 - (" + NombreImpresora + ")"
                    If NumeroComanda = 0 Then NumeroComanda = LoadSecuencial_Numbers("o") 'obtener un nuevo numero de impresion para el antes impreso
                    result = fact.PrintComandas(NumeroComanda, TipoImpMOnitoreo2.ToString, LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, ImprimioDirecto, leyenda, LblTelCL.Text)
                End If
            Else
                If SiComandas = 2 Then
                    ' In screen mode slot J is built with slot number 10.
                    result = PreparComandas_OnScreen(0, LapuertaImp)
                End If
            End If
            ' The last report call. After it, SetChangeStateCmds runs once with the numeric value
            ' of lblNroPlace and 0, whatever number of slots were handled.
            Reportar_InformedeComandas(LaImpJ.ToString(), LapuertaImp, dbcomandasanul, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), lblTipoPlace.Text, NroPedidoInterno, lblNroPlace.Text, lblncliente.Text, LblMesname.Text, LblAreaMesas.Text, True)
        End If

        'si imprimio todo el pedido del pedido interno se genera aqui
        If SetChangeStateCmds(Val(lblNroPlace.Text), 0) <> 0 Then
        End If

    End Sub


End Class
