' Produces HTML output for the daily workflow: a notice page for the limited edition that is
' written at most once per file name, a tally of status codes per type read from the npide table
' into VirtualGrid, and the daily report email body. The two HTML builders use HTM_print in order:
' StarHTM, then PrintHTM calls, then EndtHTM. When EndtHTM succeeds, they load the file into the
' shared web1 form as an MDI child of Main. The email builder either hands its body to Correo or
' writes it to a preview file shown the same way. Dates and state are read from labels on Main.
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class Espreports

    ''' <summary>
    ''' Builds and shows the limited-edition notice page: a greeting, licence text, date warnings
    ''' and tutorial links.
    ''' </summary>
    Friend Sub RepNoticiasfindDemoFree()
        Dim linea As Integer = 0
        Dim ImpHTM As New HTM_print
        ' The name joins RifEmpresa, a space and the first two characters of the date label, then
        ' strips "/" and "-". For example, "J-123" and "05/03/..." give "J-123 05", then "J123
        ' 05", so the file is Update\tdnwfreeJ123 05.htm.
        Dim myrep As String = RutaLocal.ToString & "Update\tdnwfree" & Replace(Replace(RifEmpresa.ToString & " " & Microsoft.VisualBasic.Left(Main.lblfecaja.Text, 2), "/", ""), "-", "") & ".htm"
        ' If a file with this name already exists, nothing is written or shown, so each name is
        ' produced only once.
        If My.Computer.FileSystem.FileExists(myrep) Then
            'reporte del dia ya fue generado
            Exit Sub
        End If

        'comienza la informacion del encabezado
        If ImpHTM.StarHTM(myrep) = False Then Exit Sub

        ImpHTM.PrintHTM("Saludos cordiales estimado emprendedor, hoy es " & Main.lblfecaja.Text, "span", 1, True, "<br />")
        ImpHTM.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi7.png"" align=""top"">", "span", 3, True)


        ImpHTM.PrintHTM("Usted está disfrutando de Sistemas DordaBex - Hotel  en versión LIMITADA para Emprendedores.", "span", 3)
        ImpHTM.PrintHTM("Adquiera su Licencia Original Completa de Sistemas DordaBex - Hotel  al mejor precio.", "span", 3)
        ImpHTM.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.vendor.example"">www.vendor.example</a>", "span", 5, True, "<br />")
        'VERIFICAR FECHAS
        If Main.lblfecaja.Text <> Main.LblFecat.Text Then
            ' Warnings are added only when the program date label differs from LblFecat.
            ImpHTM.PrintHTM("<br />Lo primero al usar este sistema en Modo Gratuito es tener la fecha del PC iniciada correctamente", "span", 2, True, "<br />")
            ImpHTM.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True)
            ' The status label picks the advice. If it reads "Iniciado", the user must end and
            ' restart the day; any other value means the day still has to be started.
            If Main.lblestado.Text = "Iniciado" Then
                ImpHTM.PrintHTM("La fecha de la computadora no coincide con la fecha del programa, debe finalizar e iniciar el día", "span", 3, True, "<br />")
            Else
                ImpHTM.PrintHTM("Debe iniciar el día, para poder comenzar con los demas procesos", "span", 3, True, "<br />")
            End If
        End If

        ImpHTM.PrintHTM("Copie los enlaces de YouTube en su Navegador y aprenda como usar este producto de manera productiva y eficiente....", "span", 3, True)


        ImpHTM.PrintHTM("<br />Aprenda a crear productos en el inventario", "span", 1, True, "<br />")
        ImpHTM.PrintHTM("<a href=""https://www.youtube.com/watch?v=3AfWBBQnrWk"">https://www.youtube.com/watch?v=3AfWBBQnrWk</a>", "span", 2, False, "<br />")

        ImpHTM.PrintHTM("<br />Aprenda a hacer ventas de los productos previamente creados", "span", 1, True, "<br />")
        ImpHTM.PrintHTM("<a href=""https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s"">https://www.youtube.com/watch?v=6Cm_rNIl2yI&t=3s</a>", "span", 2, False, "<br />")

        ImpHTM.PrintHTM("<br />Aprenda a Vender un Servicios previamente creados", "span", 1, True, "<br />")
        ImpHTM.PrintHTM("<a href=""https://www.youtube.com/watch?v=BjzKRPfqwGE"">https://www.youtube.com/watch?v=BjzKRPfqwGE</a>", "span", 2, False, "<br />")

        ImpHTM.PrintHTM("<br />Aprenda a disminuir las existencias del Inventario por ajustes", "span", 1, True, "<br />")
        ImpHTM.PrintHTM("<a href=""https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s"">https://www.youtube.com/watch?v=8Sbf9P676Io&t=5s</a>", "span", 2, False, "<br />")

        ' The page is shown only if EndtHTM reports success; otherwise the method ends silently.
        If ImpHTM.EndtHTM() = True Then
            web1.Text = "Notificaciones y Alertas"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(myrep)
            web1.MdiParent = Main
            web1.Show()

        End If
    End Sub

    ''' <summary>
    ''' Counts the npide rows whose ntipoi matches the type number for eup. Each status gets its own
    ''' counter, and VirtualGrid ends with one row (count, eup, code) for every status that was
    ''' found. Returns True only if at least one row was added, and False on a connection failure,
    ''' no matching rows or an exception.
    ''' </summary>
    Private Function StatusMesasyBarras(ByVal eup As Char) As Boolean
        ' Nothing is cleared or queried when the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim contador As Integer
        Dim tipo As Integer = DevTiposPuestosINT(eup)
        ' The grid is cleared before the query, so it never keeps rows from an earlier call.
        VirtualGrid.Rows.Clear()
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN

            MyCommand.CommandText = "select nmesa, ncuenta FROM npide where ntipoi=" & tipo
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)


            Dim [lib], ocu, hue, res As Integer
            [lib] = 0 : ocu = 0 : hue = 0 : res = 0
            If MyData.Rows.Count > 0 Then
                For contador = 0 To MyData.Rows.Count - 1
                    Dim NMESA As Integer = Val(MyData.Rows(contador).Item("nmesa").ToString)
                    ' ncuenta 1 counts as code 1, 2 as code 2 and 3 as code 3. Any other value
                    ' counts as code 0, including text that Val turns into 0.
                    If Val(MyData.Rows(contador).Item("ncuenta").ToString) = 1 Then
                        [lib] += 1
                    ElseIf Val(MyData.Rows(contador).Item("ncuenta").ToString) = 2 Then
                        hue += 1
                    ElseIf Val(MyData.Rows(contador).Item("ncuenta").ToString) = 3 Then
                        res += 1
                    Else
                        ocu += 1
                    End If
                Next
            End If
            ' The connection is closed before the grid is filled. The Catch closes it too, so
            ' every path that opened it closes it.
            CN_Close(CoN)
            ' Rows are added in the order 1, 0, 2, 3, and zero counts are skipped. For example,
            ' ncuenta values 1, 1, 3, 0 give the rows (2, eup, 1), (1, eup, 0) and (1, eup, 3).
            If [lib] > 0 Then VirtualGrid.Rows.Add([lib], eup, 1)
            If ocu > 0 Then VirtualGrid.Rows.Add(ocu, eup, 0)
            If hue > 0 Then VirtualGrid.Rows.Add(hue, eup, 2)
            If res > 0 Then VirtualGrid.Rows.Add(res, eup, 3)
            If VirtualGrid.Rows.Count > 0 Then Return True Else Return False

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the HTML body of the daily report email. When nenviar is True the body is sent;
    ''' otherwise it is written to Update\TestMail.htm and previewed in web1.
    ''' </summary>
    Friend Sub PrepararelCorreoaEnviar(ByVal nenviar As Boolean)
        Dim write_Corre As New StringBuilder()

        'comienza la preparacion del Correo
        write_Corre.Length = 0 'clear write_Corre
        write_Corre.Append("<h1>Reportes Requeridos del " & Main.lblfecaja.Text & "</h1>")
        write_Corre.Append("<h2>" & NombreEmpresa.ToString & "</h2>")

        write_Corre.Append("<p>" & IDpais.ToString & ": <strong>" & RifEmpresa.ToString & "</strong> <br>")
        write_Corre.Append("Dirección: <strong>" & DirEmpresa.ToString & "</strong> <br>")
        write_Corre.Append("Fecha:<strong>" & Main.lblfecaja.Text & "</strong> <br>")
        write_Corre.Append("EQUIPOS: <strong>" & "Todos" & "</strong> <br>")
        write_Corre.Append("USUARIOS: <strong>" & "Todos" & "</strong> <br>")
        write_Corre.Append("Hora: <strong>" & Main.LblHora.Text & "</strong> <br></strong>")

        ' An exchange-rate line is added only when the currency name is not empty, and each of the
        ' two currencies is checked separately.
        If Monex1.ToString = "" Then

        Else
            write_Corre.Append("Valor de Cambio de " & Monex1.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(Vmonexa1, decTot, 1) & "</strong> <br></strong>")
        End If
        If Monex2.ToString = "" Then

        Else
            write_Corre.Append("Valor de Cambio de " & Monex2.ToString & " en " & Mone.ToString & ": <strong>" & My_Formati(Vmonexa2.ToString, decTot, 1) & "</strong> <br></strong>")
        End If

        write_Corre.Append("</p>")

        ' Each section is added when position n of ParamEmailSends maps to 1. All seven share one
        ' Try. If one section throws, the sections after it are skipped, but the text already
        ' appended is kept and the mail is still built.
        Try

            If DevuelveParametroEmailstoSend(1, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_MovimientosDiarios())
            End If

            If DevuelveParametroEmailstoSend(2, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_Administrativo())
            End If

            If DevuelveParametroEmailstoSend(3, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_MovimientosDepart())
            End If

            If DevuelveParametroEmailstoSend(4, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_ProdAgotados())

            End If

            If DevuelveParametroEmailstoSend(5, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_MesBarDel())

            End If

            If DevuelveParametroEmailstoSend(6, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_ctasPorCobrar())
            End If

            If DevuelveParametroEmailstoSend(7, ParamEmailSends.ToString) = 1 Then
                write_Corre.Append(RepWeb_security())
            End If

        Catch ex As Exception

        End Try

        write_Corre.Append("<span>Versión del Programa Sistemas DordaBex - Hotel </span><span><strong>" & "1.0.29" & "</strong><br /></span>")
        ' With Ltrue, the footer only points to the changes page. Otherwise LdemoX above 1 adds
        ' the message from DemMensajeTipo before the licence text.
        If Ltrue Then
            write_Corre.Append("<span>" & "Para conocer los ultimos cambios de esta versión visite <a href=""http://www.vendor.example"">www.vendor.example</a>" & "</span><br />")
        Else

            If LdemoX > 1 Then
                write_Corre.Append("<span>" & "<img src=""http://vendor.example/ve/productos/pi7.png"" align=""top"">" & "</span><br />")
                write_Corre.Append("<span>" & DemMensajeTipo(LdemoX) & "</span><br />")
                write_Corre.Append("<span>" & "Adquiera su Licencia Original de Sistemas DordaBex - Hotel  al mejor precio." & "</span><br />")
                write_Corre.Append("<span>" & "Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.vendor.example"">www.vendor.example</a>" & "</span><br />")
            Else
                write_Corre.Append("<span>" & "<img src=""http://vendor.example/ve/productos/pi7.png"" align=""top"">" & "</span><br />")
                write_Corre.Append("<span>" & "Adquiera su Licencia Original de Sistemas DordaBex - Hotel  al mejor precio." & "</span><br />")
                write_Corre.Append("<span>" & "Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.vendor.example"">www.vendor.example</a>" & "</span><br />")
            End If

        End If

        ' A non-empty Tag on lblcaptions is added as an important notice.
        If Main.lblcaptions.Tag <> "" Then
            write_Corre.Append("<span>" & "<br />Notificación Importante" & "<br /></span>")
            write_Corre.Append("<span>" & Main.lblcaptions.Tag & "<br /></span>")

        End If
        write_Corre.Append("<span style=""font-size:10px"">" & "</br>" & "Sistemas DordaBex - Hotel  Versión " & "1.0.29" & " Soluciones Profesionales en Software Administrativo Comercial y Especializado. " & " Visitenos en www.vendor.example" & "</span>" & "</br>")
        If nenviar = True Then
            Dim send As New Correo()
            ' The subject is "Informe <date> (<company> - <YoSoy>)". The body is the whole builder
            ' text, and the other arguments are empty strings.
            send.Enviar_correo("", "Informe " & Main.lblfecaja.Text & " (" & NombreEmpresa.ToString & " - " & YoSoy & ")", write_Corre.ToString, "", "")
        Else
            Dim impre As New HTM_print
            Dim listado As String = RutaLocal.ToString & "Update\TestMail.htm"
            ' If the preview file cannot be started, the method ends without showing anything.
            If impre.StarHTM(listado) = False Then Exit Sub
            ' The whole body is passed in a single PrintHTM call.
            impre.PrintHTM(write_Corre.ToString, "span", 1)

            If impre.EndtHTM() = True Then
                web1.Text = "Vista previa del Correo a enviar"
                web1.EsconderBarra(False)
                web1.wbro1.Navigate(listado)
                web1.MdiParent = Main
                web1.Show()
            End If

        End If

    End Sub

End Class
