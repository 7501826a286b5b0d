' Fills the shared payment dialog PagoCtrlNew for money coming in (PrepararDocsIngresosNew) or
' going out (PrepararDocsEgresosNew), then shows it modally. Both routines pass their whole
' context through label Text and Tag values, and LblEntraoSale carries the direction as 0 or 1.
' The other members are standalone helpers: loading a background image without keeping its file
' open, rounding and percentage arithmetic, saving and restoring one menu check state in a local
' file, a balloon tooltip, the licence gate, product-type code mapping, a monthly check of sales
' rows missing a tax value, appending label text to files, and month and year boundary dates. The
' file routines share VB file number 1.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Runtime.InteropServices.Marshal
Imports ZXing
Imports ZXing.Common
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Web


Partial Module ModMain



    ''' <summary>
    ''' The dialog reads its inputs from its labels, so every argument is written into a label Text
    ''' or Tag before ShowDialog. Amounts are written already formatted.
    ''' </summary>
    Friend Sub PrepararDocsIngresosNew(itransaccion As Integer, iunica As Integer,
                                   iTotalPagar As Double, ititulo As String, intercoding As String,
                                   indoc As String, ifecha As String, itpagagado As Double,
                                   ideudainicial As Double, itafavorA As Double, itafavorB As Double, itafavorC As Double, itactbuttafavor As Boolean,
                                    idcustomer As Integer, cedulaTambien As String, idMonedaPay As Byte, nusuario As String, Ncaja As String, NtasaCambio As Double, CondicionarMOneda As Boolean)

        'itransaccion  Ventas=0 /Abono=1/Saldo a Favor=2/Pago deuda Empleado=3 /FondoInicial=4 

        If iunica = 1 Then
            ' An iunica of 1 means a single document, and any other value means several. The same
            ' flag is also kept in LblNrodoc.Tag.
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim NmonedaTxt As String = DevMonedaSTR(idMonedaPay)
        PagoCtrlNew.Lbl1.Text = "Total Deuda"
        PagoCtrlNew.Lbl2.Text = "Total Ingreso"

        PagoCtrlNew.LblTipo.Tag = itransaccion
        ' A 0 here marks an inflow. PrepararDocsEgresosNew writes 1 instead.
        PagoCtrlNew.LblEntraoSale.Text = 0
        PagoCtrlNew.LblTipoDoc.Text = "COB"

        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        Dim Nbyt As Byte = 0
        ' The Boolean is turned into a 0 or 1 byte, so the label holds a digit rather than True or
        ' False.
        If CondicionarMOneda Then Nbyt = 1
        PagoCtrlNew.LblCondicionarMonedas.Text = Nbyt


        ' A rate of exactly 0 means none was passed. The rate for currency id 1 is then looked up
        ' through its text name.
        If NtasaCambio = 0.0R Then
            NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        End If
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio

        ' Each transaction code sets the heading, and codes 2, 5 and 7 also relabel Lbl1. Codes 6
        ' and 7 share the same heading. Any code outside 0 to 7 leaves LblTipo.Text as the form
        ' last had it.
        If itransaccion = 0 Then
            PagoCtrlNew.LblTipo.Text = "Pagos de Clientes"
        ElseIf itransaccion = 1 Then
            PagoCtrlNew.LblTipo.Text = "Pagos de Apartados"
        ElseIf itransaccion = 2 Then
            PagoCtrlNew.LblTipo.Text = "Saldo a Favor Cliente"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 3 Then
            PagoCtrlNew.LblTipo.Text = "Pago deuda Empleado"
        ElseIf itransaccion = 4 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja"
        ElseIf itransaccion = 5 Then
            PagoCtrlNew.LblTipo.Text = "Aumento de fondo de Caja Chica"
            PagoCtrlNew.LblTipoDoc.Text = "ADM"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 6 Then
            PagoCtrlNew.LblTipo.Text = "Reintegro de Saldo a Proveedor"
        ElseIf itransaccion = 7 Then
            PagoCtrlNew.LblTipo.Text = "Reintegro de Saldo a Proveedor"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        End If
        PagoCtrlNew.Text = ititulo
        ' The amount is formatted with decTot decimals and thousand separators. With decTot = 2,
        ' 1234.5 shows as 1,234.50 in the current culture's separators.
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, decTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, decTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, decTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja

        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, decTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, decTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, decTot, 1)
        ' The three balances are summed, and the total is written unformatted only when it is
        ' positive. For example, 10 + 0 + 5.5 writes 15.5, while a zero total leaves the label
        ' untouched.
        Dim Ntotafavor As Double = itafavorA + itafavorB + itafavorC
        If Ntotafavor > 0.0R Then PagoCtrlNew.LblTotSaldoAFavor.Text = Ntotafavor
        PagoCtrlNew.lbllocalid.Text = idcustomer
        ' Execution blocks here until the dialog closes.
        PagoCtrlNew.ShowDialog()
    End Sub


    ''' <summary>
    ''' Works like PrepararDocsIngresosNew, but marks an outflow. It also passes the new order
    ''' number in LblPedidoE and empties LblNewParametrosX.
    ''' </summary>
    Friend Sub PrepararDocsEgresosNew(nropedidoNuevo As Integer, itransaccion As Integer, iunica As Integer,
                                   iTotalPagar As Double, ititulo As String, intercoding As String,
                                   indoc As String, ifecha As String, itpagagado As Double,
                                   ideudainicial As Double, itafavorA As Double, itafavorB As Double, itafavorC As Double, itactbuttafavor As Boolean,
                                    idcustomer As Integer, cedulaTambien As String, idMonedaPay As Short, nusuario As String, Ncaja As String, NtasaCambio As Double, CondicionarMOneda As Boolean)

        If iunica = 1 Then
            PagoCtrlNew.LblAmbito.Text = "Documento Unico"
        Else
            PagoCtrlNew.LblAmbito.Text = "Varios Documentos"
        End If
        Dim NmonedaTxt As String = DevMonedaSTR(idMonedaPay)
        ' These two captions are the defaults. Codes 1, 3 and 4 below replace one or both of them.
        PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        PagoCtrlNew.Lbl2.Text = "Total Egreso"

        PagoCtrlNew.LblTipo.Tag = itransaccion
        ' A 1 marks an outflow for the dialog. The inflow routine writes 0.
        PagoCtrlNew.LblEntraoSale.Text = 1
        PagoCtrlNew.LblTipoDoc.Text = "ADM"
        PagoCtrlNew.LblNewParametrosX.Text = ""
        PagoCtrlNew.LblPedidoE.Text = nropedidoNuevo
        PagoCtrlNew.LblCedulaNro.Text = cedulaTambien
        Dim Nbyt As Byte = 0
        If CondicionarMOneda Then Nbyt = 1
        PagoCtrlNew.LblCondicionarMonedas.Text = Nbyt

        ' A zero rate falls back to the collection rate of currency id 1, the same as in the
        ' inflow routine.
        If NtasaCambio = 0.0R Then
            NtasaCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
        End If
        PagoCtrlNew.LblTasaCambio.Text = NtasaCambio

        If itransaccion = 0 Then
            PagoCtrlNew.LblTipo.Text = "Egreso de saldo a Favor"
        ElseIf itransaccion = 1 Then
            PagoCtrlNew.LblTipo.Text = "Egreso de Saldo Apartado"
            PagoCtrlNew.Lbl1.Text = "Total Pagado"
            PagoCtrlNew.Lbl2.Text = "Total a Devolver"
        ElseIf itransaccion = 2 Then
            PagoCtrlNew.LblTipo.Text = "Pago Documento Proveedor"
        ElseIf itransaccion = 3 Then
            PagoCtrlNew.LblTipo.Text = "Ingreso de Saldo a Proveedor"
            PagoCtrlNew.Lbl2.Text = "Total Ingreso"
        ElseIf itransaccion = 4 Then
            PagoCtrlNew.LblTipo.Text = "Prestamo a Empleados"
            PagoCtrlNew.Lbl1.Text = "Maximo Prestamo"
            PagoCtrlNew.Lbl2.Text = "Total Prestamo"
        ElseIf itransaccion = 5 Then
            PagoCtrlNew.LblTipo.Text = "Disminuir fondo de Caja"
        ElseIf itransaccion = 6 Then
            PagoCtrlNew.LblTipo.Text = "Disminuir fondo de Caja Chica"
            PagoCtrlNew.LblTipoDoc.Text = "ADM"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        ElseIf itransaccion = 7 Then
            PagoCtrlNew.LblTipo.Text = "Disminuir abono de reserva"
            PagoCtrlNew.LblTipoDoc.Text = "ADM"
            PagoCtrlNew.Lbl1.Text = "Saldo Actual"
        End If
        PagoCtrlNew.Text = ititulo
        PagoCtrlNew.LblFinal.Text = My_Formati(iTotalPagar, decTot, 1)
        PagoCtrlNew.lblcodigoclass.Text = intercoding
        PagoCtrlNew.LblNrodoc.Text = indoc
        PagoCtrlNew.LblNrodoc.Tag = iunica
        PagoCtrlNew.LblFechaInicio.Text = ifecha
        PagoCtrlNew.LblPagosPrevios.Text = My_Formati(itpagagado, decTot, 1)
        PagoCtrlNew.LblDeudaInicial.Text = My_Formati(ideudainicial, decTot, 1)
        PagoCtrlNew.LblRegistarenMOneda.Text = idMonedaPay
        PagoCtrlNew.LblOperador.Text = nusuario
        PagoCtrlNew.LblEstation.Text = Ncaja

        PagoCtrlNew.lblafavorA.Text = My_Formati(itafavorA, decTot, 1)
        PagoCtrlNew.lblafavorB.Text = My_Formati(itafavorB, decTot, 1)
        PagoCtrlNew.lblafavorC.Text = My_Formati(itafavorC, decTot, 1)
        Dim Ntotafavor As Double = itafavorA + itafavorB + itafavorC
        If Ntotafavor > 0.0R Then PagoCtrlNew.LblTotSaldoAFavor.Text = Ntotafavor
        PagoCtrlNew.lbllocalid.Text = idcustomer
        PagoCtrlNew.ShowDialog()
    End Sub
    ''' <summary>
    ''' A copy of the picture in a file, so that the file is closed at once and can be replaced.
    ''' </summary>
    Friend Function CargarImagenSinBloqueo(ruta As String) As Bitmap
        ' The copy is made before Using disposes the file-backed image, so the returned Bitmap
        ' keeps no hold on the file and belongs to the caller. If FromFile throws, the exception
        ' reaches the caller.
        Using img As Image = Image.FromFile(ruta)
            Return New Bitmap(img)
        End Using
    End Function
    'agrega imagen mediante un archivo
    Friend Sub MyFondoImagen(oli As Short)
        ' With LdemoX equal to 2, no background is loaded at all.
        If LdemoX = 2 Then
            Exit Sub
        End If
        Dim Nruta1 As String, Nruta2 As String, nf As Boolean
        Nruta1 = RutaMain.ToString + EmpFolder + "Servicios\" + "pctitemp.png"
        Nruta2 = RutaMain.ToString + EmpFolder + "Servicios\" + "main_full.png"

        ' A pending pctitemp.png takes the place of main_full.png: the old file is deleted and the
        ' new one renamed. Any failure is ignored, so the earlier file stays in use.
        If My.Computer.FileSystem.FileExists(Nruta1) Then
            Try
                If My.Computer.FileSystem.FileExists(Nruta2) Then
                    My.Computer.FileSystem.DeleteFile(Nruta2)
                End If
                My.Computer.FileSystem.RenameFile(Nruta1, "main_full.png")
            Catch ex As Exception

            End Try
        End If
        nf = False
        ' main_full.png is preferred, and main_full.jpg is only tried when the png is absent. nf
        ' records whether either one exists.
        If My.Computer.FileSystem.FileExists(Nruta2) = True Then
            nf = True
        Else
            Nruta2 = RutaMain.ToString + EmpFolder + "Servicios\" + "main_full.jpg"
            If My.Computer.FileSystem.FileExists(Nruta2) = True Then
                nf = True
            End If

        End If
        If nf = True Then
            Try
                ' oli picks the target: 0 is TabPage1, 1 is TabPage2 and 2 is the Main form. Other
                ' values load nothing.
                If oli = 0 Then
                    ' The image is copied into memory so the file is not kept open, and the
                    ' previous background is released.
                    Dim viejo As Image = Restaurantset.TabPage1.BackgroundImage
                    Restaurantset.TabPage1.BackgroundImage = CargarImagenSinBloqueo(Nruta2)
                    If viejo IsNot Nothing Then viejo.Dispose()
                ElseIf oli = 1 Then
                    Dim viejo As Image = Restaurantset.TabPage2.BackgroundImage
                    Restaurantset.TabPage2.BackgroundImage = CargarImagenSinBloqueo(Nruta2)
                    If viejo IsNot Nothing Then viejo.Dispose()
                ElseIf oli = 2 Then
                    Dim viejo As Image = Main.BackgroundImage
                    Main.BackgroundImage = CargarImagenSinBloqueo(Nruta2)
                    If viejo IsNot Nothing Then viejo.Dispose()
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' The value is rounded away from zero before formatting. For example, 7.125 with enumdec 2
    ''' becomes 7.13, whereas the default banker's rounding would give 7.12. With ef = 0 the pattern
    ''' is "0.00"; any other ef adds thousand separators.
    ''' </summary>
    Friend Function My_Formati(ByVal elvalor As Double, Optional ByVal enumdec As Short = 0, Optional ef As Short = 0) As String
        Dim numero_temp As Double
        Dim numero_real As String, texto As String
        numero_temp = Math.Round(elvalor, enumdec, MidpointRounding.AwayFromZero)
        If ef = 0 Then
            texto = "0." & StrDup(enumdec, "0")
        Else
            texto = "#,##0." & StrDup(enumdec, "0")
        End If

        numero_real = Format(numero_temp, texto)
        Return numero_real
    End Function
    ''' <summary>
    ''' This gives the percentage change from basecAL to aMonto, rounded to two decimals through the
    ''' "00.00" format string. The string is then converted back to Double on return. For example, a
    ''' base of 80 and an amount of 100 give x = 20 and return 25. If either value is not positive,
    ''' the result is 0.
    ''' </summary>
    Friend Function DevPorcent(basecAL As Double, aMonto As Double) As Double
        Dim x As Double, cM As String

        If basecAL > 0 And aMonto > 0 Then
            x = aMonto - basecAL
            cM = Format(((x / basecAL) * 100), "00.00")
            Return cM
        End If
        Return 0
    End Function
    ''' <summary>
    ''' This applies aMonto as a percentage of basecAL: it adds for "+" and subtracts for any other
    ''' character. The result is rounded to two decimals by formatting. For example, 200 and 15 give
    ''' 230 with "+" and 170 otherwise. A zero base or a non-positive amount returns 0.
    ''' </summary>
    Friend Function DevPrecioVal(basecAL As Double, aMonto As Double, Optional cc As Char = "+") As Double
        Dim cM As Double

        If basecAL = 0 Then
        Else
            If aMonto > 0 And basecAL > 0 Then
                If cc = "+" Then
                    cM = Format(basecAL + ((aMonto * basecAL) / 100), "0.00")
                Else
                    cM = Format(basecAL - ((aMonto * basecAL) / 100), "0.00")
                End If
            Else
                cM = 0
            End If
        End If
        Return cM
    End Function


    Public Sub Ventas_inicia_Conf()
        ' The file is written by Ventas_Cierra_Conf. When it is absent, the menu item keeps its
        ' current state.
        Dim Nfile As String = RutaLocal.ToString + "COVLOCAL.DAT"
        If Not My.Computer.FileSystem.FileExists(Nfile) Then Exit Sub
        Dim Lregs(5) As String, Lcont As Integer
        Try
            FileOpen(1, Nfile, OpenMode.Input)
            While EOF(1) = False
                Lregs(Lcont) = LineInput(1)
                Lcont += 1
            End While
            ' Only the first line is used. Mid drops its one-character prefix, and Val reads the
            ' number, so "x1" gives 1, the Checked state.
            Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState = Math.Round(Val(Mid(Lregs(0), 2)))
            FileClose(1)
        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Output mode overwrites the file with five lines: an "x" line and then four "y" lines, each
    ''' followed by the CheckState number. Ventas_inicia_Conf reads back only the "x" line.
    ''' </summary>
    Friend Sub Ventas_Cierra_Conf()
        Dim Nfile As String = RutaLocal.ToString + "COVLOCAL.DAT"
        Try
            FileOpen(1, Nfile, OpenMode.Output)
            PrintLine(1, "x" & Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            PrintLine(1, "y" & Ventas.PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            FileClose(1)
        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' The Static tooltip is created once and reused on every call. A duration of 0 means 20000 ms,
    ''' and any error while showing is ignored.
    ''' </summary>
    Friend Sub TopText(ByVal msg As String, lugar As Object, duration As Integer)
        Static t As New ToolTip()
        If duration = 0 Then duration = 20000
        Try
            t.IsBalloon = True
            t.ToolTipIcon = ToolTipIcon.Info
            t.Show(msg, lugar, duration)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This returns True when Ltrue is set. Otherwise, LdemoX values 1 and 2 show a warning and
    ''' still allow the action. Any other value shows RperoMain modally and returns False.
    ''' </summary>
    Friend Function Legaliza() As Boolean
        Dim Llerg As Boolean = False
        If Ltrue = True Then
            Llerg = True
        End If
        If Llerg = False Then
            If LdemoX = 1 Then
                MsgBox("¡Versión Demostrativa del producto por 30 días!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")
                Llerg = True
            ElseIf LdemoX = 2 Then
                MsgBox("¡Versión LIMITADA del producto para EMPRENDEDORES!", MsgBoxStyle.Exclamation, "Licencia en modo EMPRENDEDOR")
                Llerg = True
            Else
                MsgBox("¡Función No disponible hasta activar el Programa!", MsgBoxStyle.Exclamation, "Licencia en modo Demostrativo")
                RperoMain.ShowDialog()
                Llerg = False
            End If
        End If
        Return Llerg
    End Function
    Friend Function DemMensajeTipo(Nlen As Byte) As String
        ' Nlen values 1 and 2 select their own messages. Any other value returns this default
        ' text.
        Dim NdemoM As String = "Usted está usando Sistemas DordaBex - Hotel  en versión Evaluación"
        If Nlen = 1 Then
            NdemoM = "Usted está disfrutando de Sistemas DordaBex - Hotel  en versión DEMOSTRATIVA de 30 días."
        ElseIf Nlen = 2 Then
            NdemoM = "Usted está disfrutando de Sistemas DordaBex - Hotel  en su versión LIMITADA para Emprendedores"
        End If
        Return NdemoM
    End Function
    '15/03/2014  
    Friend Function FindInvalidCharacters(ncadena As String) As Integer
        ' This counts how many distinct characters from the list appear, not how often they
        ' appear: "a/b/c" gives 1 and "a/b\c" gives 2. InStr returns 0 when a character is absent,
        ' which the If treats as False.
        Dim NoKcar As Short
        If InStr(1, ncadena, "/") Then NoKcar += 1
        If InStr(1, ncadena, "\") Then NoKcar += 1
        If InStr(1, ncadena, "*") Then NoKcar += 1
        If InStr(1, ncadena, """") Then NoKcar += 1
        If InStr(1, ncadena, "?") Then NoKcar += 1
        If InStr(1, ncadena, "¿") Then NoKcar += 1
        If InStr(1, ncadena, ":") Then NoKcar += 1
        If InStr(1, ncadena, "<") Then NoKcar += 1
        If InStr(1, ncadena, ">") Then NoKcar += 1
        If InStr(1, ncadena, "|") Then NoKcar += 1
        If InStr(1, ncadena, ",") Then NoKcar += 1
        Return NoKcar
    End Function
    Friend Function DevTipoProdSTR(cipo As Integer) As String
        ' This is the inverse of DevTipoProdINT for codes 1 to 5. Every other code, including 0,
        ' shows as "Producto".
        If cipo = 1 Then
            Return "Compuesto"
        ElseIf cipo = 2 Then
            Return "Materia Prima"
        ElseIf cipo = 3 Then
            Return "Contorno"
        ElseIf cipo = 4 Then
            Return "Servicio"
        ElseIf cipo = 5 Then
            Return "ServicioEx"
        Else
            Return "Producto"
        End If
    End Function
    Friend Function DevTipoProdINT(cipo As String) As Integer
        ' Only the five exact names map to 1 through 5. Any other text, including "Producto",
        ' gives 0, so DevTipoProdSTR of 0 round-trips.
        If cipo = "Compuesto" Then
            Return 1
        ElseIf cipo = "Materia Prima" Then
            Return 2
        ElseIf cipo = "Contorno" Then
            Return 3
        ElseIf cipo = "Servicio" Then
            Return 4
        ElseIf cipo = "ServicioEx" Then
            Return 5
        Else
            Return 0
        End If
    End Function

    '10/04/2020
    Friend Sub UpdateTasasIva(nfile As String)
        ' If the connection fails, the routine returns silently. nfile is month and year text, and
        ' "01/" is prepended to make the first day of that month.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Dim Pdate As String = "01/" & nfile
        ' Fin_del_Mes supplies the last day, so the BETWEEN range covers the whole month.
        Dim Un_date As String = Fin_del_Mes(Pdate)
        Dim rango As String = "fdate BETWEEN @fini and @ffin"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select fpedid from ventas where " & rango & " and fvaliv1 is null;"
        ' MyCommand, MyAdapter and MyData are shared, so old parameters are cleared before @fini
        ' and @ffin are added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fini", FechaFormatedYMD(Pdate))
        MyCommand.Parameters.AddWithValue("@ffin", FechaFormatedYMD(Un_date))
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Any sale in the month with fvaliv1 unset opens AjustIva for that month. The
            ' connection is closed first on every path, including errors.
            If MyData.Rows.Count > 0 Then
                CN_Close(CoN)

                AjustIva.lblmonth.Text = nfile
                AjustIva.Label1.Text = "Defina el valor del " & IVApais.ToString & " del mes " & nfile

                AjustIva.ShowDialog()
            Else
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Friend Function EtiquetaGuarda(Whoruta As String, queTeguardo As String, pltos As String) As Boolean
        ' In VB, comparing a String with Nothing is also True for an empty string, so empty
        ' content writes nothing and returns False.
        If queTeguardo = Nothing Then Return False
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Servicios\cde\") Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Servicios\cde\")
        End If
        ' Without a name, one is built from Whoruta with slashes turned into dashes. For example,
        ' "12/05" gives "Etiqueta CB 12-05".
        If pltos = Nothing Then pltos = "Etiqueta CB " & Replace(Whoruta, "/", "-")

        Try
            ' Append mode creates the .prc file or adds a line to it. True is returned before
            ' Finally closes file number 1.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Servicios\cde\" & Replace(pltos, "/", "-") & ".prc", OpenMode.Append)
            PrintLine(1, queTeguardo)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inicio_del_Mes(Fecha As String) As Date
        ' When the text is not a valid date, the function ends without Return and so gives the
        ' default Date value. The other three boundary functions behave the same way.
        If IsDate(Fecha) Then
            Dim fe As Date = Fecha
            Return DateSerial(Year(fe), Month(fe), 1)
        End If
    End Function
    Friend Function Fin_del_Mes(Fecha As String) As Date
        Dim Er As Date
        If IsDate(Fecha) Then
            ' This adds one month, snaps to day 1, then steps back one day. For example, 10 Feb
            ' 2024 becomes 10 Mar 2024, then 1 Mar, then 29 Feb 2024. 31 Jan becomes 29 Feb in a
            ' leap year, then 1 Feb, then 31 Jan.
            Er = DateAdd("m", 1, Fecha)
            Er = DateSerial(Year(Er), Month(Er), 1)
            Return DateAdd("d", -1, Er)
        End If
    End Function
    Friend Function Inicio_del_Año(Fecha As String) As Date
        ' Only the year of the parsed date is kept. Any date in 2020 gives 1 Jan 2020.
        If IsDate(Fecha) Then
            Dim fe As Date = Fecha
            Return DateSerial(Year(fe), 1, 1)
        End If
    End Function
    Friend Function Fin_del_Año(Fecha As String) As Date
        ' Only the year is kept, and the result is always 31 December of that year.
        If IsDate(Fecha) Then
            Dim fe As Date = Fecha
            Return DateSerial(Year(fe), 12, 31)
        End If
    End Function

End Module
