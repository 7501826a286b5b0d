' Formats numbers and times for the database, writes grid contents to a delimited text file,
' builds order notifications, checks e-mail input, resizes images and imports or reads product and
' combo data. The database helpers share the module-level connection CoN, command MyCommand,
' adapter MyAdapter and table MyData. Each of them opens through ConectaLe, replaces MyData, sets
' the command, fills and calls CN_Close on both the success and the error path, so their calls
' must not overlap. MigradorCombos drives aBuscaComb, which builds inserts with NumeroSQL and
' CrearVarios; ExportarReporteS passes each cell through CampoExportado; PreparComandas_OnScreen
' hands its text to CrearNoti.
Partial Module ModMain

    '---> LAS VARIABLES A UTILIZAR PARA LAS CONEXIONES IP
    '--variables para el servidor (la del nombre del IP de nuestro servidor

    '--variable con el nombre del usuario con que vamos a estar trabajando
    '--variable de la clave de acceso al root


    Friend Function Reemplazardecimales(ByVal montolon As String) As String


        ' eDec picks the direction of the swap: when True, "12,5" becomes "12.5"; when False,
        ' "12.5" becomes "12,5".
        If eDec = True Then

            Return Replace(montolon, ",", ".")

        Else

            Return Replace(montolon, ".", ",")

        End If

    End Function


    ''' <summary>
    ''' The Double is first turned into a string in the current culture, so under a comma culture
    ''' 12.5 gives "12,5", and the replace then yields "12.5" for SQL.
    ''' </summary>
    Friend Function PrepararMontosDBLparaDB(ByVal montolon As Double) As String
        '' preparar los montos en formato database
        Return Replace(montolon, ",", ".")

    End Function
    Friend Function PrepararFormatoTimeFree(ByVal ntimel As String) As String
        ' Removes slashes, non-breaking spaces and tabs, trims, and keeps at most 10 characters,
        ' so "10:30:15 a.m." becomes "10:30:15 a".
        Return Strings.Left(Trim(ntimel.Replace("/", "").Replace(ChrW(160), "").Replace(Chr(9), "")), 10)
    End Function
    Function ObtenerUltimoIDdeloqueSEACreado(ncampot As String, ntablat As String) As Integer
        ' Returns 0 when the connection cannot be opened, so callers cannot tell a failed
        ' connection from an empty table.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' On an empty table max() gives one row holding NULL; its ToString is empty and Val turns
        ' it into 0.
        Dim tSQL = "select max(" & ncampot & ") as id from " & ntablat & ";"
        MyCommand.CommandText = tSQL
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)
            Dim tMyData As Integer
            If MyData.Rows.Count > 0 Then
                tMyData = Val(MyData.Rows(0).Item(0).ToString)
            Else
                tMyData = 0
            End If
            CN_Close(CoN)
            Return tMyData
        Catch ex As Exception
            ' Any error while filling also closes the shared connection and reports 0.
            CN_Close(CoN)

            Return 0
        End Try

    End Function

    Friend Function EF_fechas(ByVal chip As String) As Boolean
        Try
            ' Assigning the text to a Date converts it under the current culture; if that
            ' conversion throws, the outer Catch returns True.
            Dim y As Date : y = chip
            ' Checks whether the first two characters were read as the month and characters 4-5 as
            ' the day, meaning the text was taken as month-first.
            If CDbl(Strings.Left(chip, 2)) = y.Month And CDbl(Mid(chip, 4, 2)) = y.Day Then
                Try
                    ' This literal converts only when the culture accepts month-first text, since
                    ' 28 cannot be a month; a failure returns False.
                    y = "12/28/2011"
                Catch ex As Exception
                    Return False
                End Try
                Return True
            End If
            Try
                ' Whether or not this day-first literal converts, this path ends in False.
                y = "30/12/2011"
            Catch ex As Exception
                Return False
            End Try
            Return False
        Catch ex As Exception
            Dim tfor = Mid(chip, 4, 2) & "/" & Strings.Left(chip, 2) & "/" & Mid(chip, 7, 4)
            Return True
        End Try
    End Function

    Friend Sub Grid_Autoscrolling(ByVal dataPull As Object)
        Try
            Dim datax As DataGridView
            datax = dataPull
            If datax.RowCount = 0 Then Exit Sub
            datax.ClearSelection()
            ' Moving the current cell to the first cell of the last row scrolls the grid to the
            ' bottom; the selection is cleared before and after so no row stays highlighted. A
            ' non-grid argument or any other error is ignored.
            datax.CurrentCell = datax.Rows(datax.Rows.Count - 1).Cells(0)
            datax.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub

    Function CrearNoti(ByVal nMesa1 As String, ByVal nCuenta1 As String, ByVal norden1 As String, ByVal detallas As String, desda As String, ByVal nequipo As String) As Boolean
        Dim tfecha As String : tfecha = FechaFormatedYMD(Today.Date) ''----> Poner esto al formtato DB.
        ' Every text value has backslashes doubled and single quotes doubled, except detallas,
        ' whose quotes are removed. notros is stored as 0 and ncmd as an empty string; the result
        ' is whatever CrearVarios reports.
        If CrearVarios("INSERT INTO Notificaciones(nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes, ncmd) values('" & tfecha & "','" & Strings.Left(TimeOfDay, 10) & "', '" & Replace(Replace(nMesa1, "\", "\\"), "'", "''") & "', '" & Replace(Replace(nCuenta1, "\", "\\"), "'", "''") & "', '" & Replace(Replace(norden1, "\", "\\"), "'", "''") & "', '" & Replace(Replace(detallas, "\", "\\"), "'", "") & "', '" & Replace(Replace(desda, "\", "\\"), "'", "''") & "', '" & Replace(Replace(nequipo, "\", "\\"), "'", "''") & "',0,'')", 0) Then Return True

        Return False
    End Function

    Function PreparComandas_OnScreen(ByVal Norden As String, Enumer1 As Short) As String
        Dim strFormat As New StringFormat()
        strFormat.Alignment = StringAlignment.Far

        Dim dyni As Short, ssxt As New System.Text.StringBuilder
        ' Column 10 holds the group number of a line and column 11 a status; only lines with a
        ' positive group equal to Enumer1 and a status other than "i" are taken.
        For dyni = 0 To ventas.dbcuenta.RowCount - 1
            If Val(ventas.dbcuenta.Item(10, dyni).Value) > 0 And CStr(ventas.dbcuenta.Item(11, dyni).Value) <> "i" Then 'TRAER EL RENGLON EXACTO
                If Val(ventas.dbcuenta.Item(10, dyni).Value) = Enumer1 Then

                    ' Each line starts as "qty X (col1) col2", e.g. 2, "M", "Pasta" gives "2 X (M)
                    ' Pasta".
                    ssxt.Append(ventas.dbcuenta.Item(0, dyni).Value & " X (" & ventas.dbcuenta.Item(1, dyni).Value & ") " & ventas.dbcuenta.Item(2, dyni).Value & ControlChars.CrLf)



                    ' Columns 12 to 14 hold "name|detail" pairs, shown as "  *** (name)detail" and
                    ' cut to 30 characters; a pair with an empty name is skipped.
                    If ventas.dbcuenta.Item(12, dyni).Value <> "" Then ''-- el subdetalle
                        Dim lal(5) As String
                        lal = Split(ventas.dbcuenta.Item(12, dyni).Value, "|")

                        If lal(0) <> "" Then ssxt.Append("  *** " & Strings.Left("(" & lal(0) & ")" & lal(1), 30) & ControlChars.CrLf)

                    End If


                    If ventas.dbcuenta.Item(13, dyni).Value <> "" Then ''-- el subdetalle
                        Dim lal(5) As String
                        lal = Split(ventas.dbcuenta.Item(13, dyni).Value, "|")
                        If lal(0) <> "" Then ssxt.Append("  *** " & Strings.Left("(" & lal(0) & ")" & lal(1), 30) & ControlChars.CrLf)

                    End If

                    If ventas.dbcuenta.Item(14, dyni).Value <> "" Then ''-- el subdetalle
                        Dim lal(5) As String
                        lal = Split(ventas.dbcuenta.Item(14, dyni).Value, "|")
                        If lal(0) <> "" Then ssxt.Append("  *** " & Strings.Left("(" & lal(0) & ")" & lal(1), 30) & ControlChars.CrLf)

                    End If

                    If ventas.dbcuenta.Item(15, dyni).Value <> "" Then ''-- el subdetalle
                        ' Column 15 is free text placed between fixed markers on its own line.
                        Dim cadena As String = "<¡- " & ventas.dbcuenta.Item(15, dyni).Value & " -!>"
                        ssxt.Append(cadena & ControlChars.CrLf)

                    End If

                End If


            End If

        Next

        ' The place is the type label joined to its number; the group number is passed as the
        ' order and YoSoy as the station.
        If CrearNoti(ventas.lblTipoPlace.Text & ventas.lblNroPlace.Text, ventas.lblcuenta.Text, Enumer1, ssxt.ToString, ventas.LblAreaMesas.Text.ToUpper, YoSoy) = True Then
            ' Success returns "1|" plus the group number, failure returns "0|Error", so callers
            ' split on the pipe.
            Return "1|" & Enumer1
        End If

        Return "0|Error"

    End Function

    Friend Function ExportarReporteS(ByVal subji As Object, ByVal titulos As String, ByVal nfile As String, ByVal FinalLine As String, ByVal Separador As String, ByVal NoMostrarCabezeras As Boolean) As Boolean
        Dim sSubReportGrid As DataGridView
        sSubReportGrid = subji
        Dim linea As String
        Try
            '' este es para ver porque casi todos abren el csv con el office
            If Separador = "" Then Separador = ";"
            '-- condition para detectar
            If Strings.Right(nfile, 4).ToUpper = ".CSV" Then Separador = ";"

            ' The file is overwritten, not appended to, and written as UTF-8; any I/O error falls
            ' to the Catch and returns False.
            Using file As New System.IO.StreamWriter(nfile, append:=False, encoding:=System.Text.Encoding.UTF8)
                ' A non-empty title adds a block with the quoted company name, the tax id and the
                ' quoted title; WriteLine of CrLf writes two line breaks, leaving blank lines
                ' between them.
                If titulos <> "" Then
                    file.WriteLine("""" & NombreEmpresa.ToString & """")
                    file.WriteLine(RifEmpresa.ToString)
                    file.WriteLine(ControlChars.CrLf)
                    file.WriteLine("""" & titulos & """")
                    file.WriteLine(ControlChars.CrLf)
                End If
                ' The header row lists only visible columns and, like every data row, ends with a
                ' trailing separator.
                If NoMostrarCabezeras = False Then
                    linea = ""
                    Dim idl As Integer
                    For idl = 0 To sSubReportGrid.Columns.Count - 1
                        If sSubReportGrid.Columns(idl).Visible = True Then
                            linea &= sSubReportGrid.Columns(idl).HeaderText & Separador
                        End If
                    Next
                    file.WriteLine(linea)
                End If
                For l = 0 To sSubReportGrid.Rows.Count - 1
                    Dim linea_columnas As String = ""
                    For c = 0 To sSubReportGrid.Columns.Count - 1
                        If sSubReportGrid.Columns(c).Visible = True Then
                            Try
                                ' Each visible cell goes through CampoExportado; if reading a cell
                                ' throws, only the separator is written so later columns stay
                                ' aligned.
                                linea_columnas &= CampoExportado(CStr(sSubReportGrid.Item(c, l).Value), Separador) & Separador
                            Catch ex As Exception
                                linea_columnas &= Separador

                            End Try

                        End If

                    Next
                    file.WriteLine(linea_columnas)
                Next
                ' FinalLine is written unchanged, without quoting, after all rows.
                If FinalLine <> "" Then
                    file.WriteLine(FinalLine)
                End If
                ' cerramos el Stream de datos 
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function checkMail(ByVal OB As Object) As Boolean
        Dim localb As New TextBox
        localb = OB
        ' Rejects text under 7 characters, text without "@" and text containing a comma, showing a
        ' message and focusing the box each time.
        If localb.Text.Length < 7 Then

            MsgBox("¡El correo Electrónico es Obligatorio!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            localb.Focus()
            Return False
        End If

        If InStr(localb.Text, "@") = 0 Then

            MsgBox("¡El correo Electrónico escrito esta Incorrecto!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            localb.Focus()
            Return False
        End If

        If InStr(localb.Text, ",") > 0 Then
            MsgBox("¡El caracter " & Chr(34) & "," & Chr(34) & " No esta permitido, para separar utilice " & Chr(34) & ";" & Chr(34) & "!", MsgBoxStyle.Exclamation, "Caracter No Valido")
            localb.Focus() : Return False
        End If

        localb.Text = Replace(Replace(localb.Text.ToLower.ToLower, " ", ""), "'", "")
        Return True
    End Function

    Friend Sub Sayjello()
        Try
            ' The second file in the Data folder is deleted only when the first one existed; any
            ' file-system error is ignored.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\isoafS077.tmp") Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\isoafS077.tmp")
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\rdmclobis2377.dll") Then My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\rdmclobis2377.dll")
            End If

        Catch ex As Exception
        End Try

    End Sub


    Friend Function RecibosGenerales(ByVal NroRecibo As Integer, ByVal alldata As Object) As String
        ''----- esta funcion nos ayuda a los recibos tanto de el pago de cuentas como los que generaremos para la devolucion de conpras.
        Dim pagop As Boolean = False

        ' pagop only becomes True when Pfiscal is set; then the receipt goes through Fiscales with
        ' ImpFact, otherwise through Facturacion with tipoRecibo.
        If ImpReci.ToString = "Selección de Impresoras Instaladas" Then pagop = False
        If Pfiscal = True Then pagop = True

        If pagop = False Then
            Dim nrecibo As New Facturacion
            Return nrecibo.RecibosAll(tipoRecibo.ToString, NroRecibo, alldata)
        Else
            Dim nrecibo As New Fiscales
            Return nrecibo.Set_ReciboAll(ImpFact.ToString, NroRecibo, alldata)
        End If

    End Function

    Friend Sub Showhelp1(ByVal dima As String, Optional ByVal anclaje As String = "")
        '---- mostrarayuda
        '---- para mostrar el html en esta aplicacion (si esta disponible)

        If dima = "LoNuevo" Then
            ' The "LoNuevo" topic opens the Lomasnuevo address only when a network is available,
            ' and in every case returns without looking for a local file.
            If My.Computer.Network.IsAvailable Then

                Try
                    web1.Text = "Ultimas modificaciones del Producto"
                    web1.EsconderBarra(False)
                    web1.wbro1.Navigate(Lomasnuevo)
                    web1.Show()
                    Exit Sub
                Catch ex As Exception
                    Exit Sub
                End Try

            End If
            Exit Sub
        End If

        Dim nfile As String
        ' Other topics map to Ayuda\<topic>.htm under RutaMain; anclaje is appended to the path,
        ' so it should carry its own "#".
        nfile = RutaMain.ToString & "Ayuda\" & dima & ".htm"
        If My.Computer.FileSystem.FileExists(nfile) Then

            web1.Text = "Ayuda Sistemas DordaBex - Hotel  Vers. 1.0.29 Tema (" & dima & ")" : web1.EsconderBarra(False) ''cambiamos el titulo
            web1.wbro1.Navigate(nfile & anclaje)
            web1.Show()

        Else
            MsgBox("¡No se ha encontrado el Indice de Ayuda!", MsgBoxStyle.Exclamation, "Ayuda Local")
        End If

    End Sub

    Friend Function CambiarImagePr(ByVal IMGNAME As String, ByVal ancho As Integer, ByVal alto As Integer, ByVal UBICACIONsAVED As String) As Boolean
        ''CARGAR IMAGENES EN EL TODOS Y CONVERTIRLO A JPG.
        CambiarImagePr = False
        ' A string compared with Nothing through = also matches an empty string, so an empty path
        ' or destination returns False as well.
        If IMGNAME = Nothing Or UBICACIONsAVED = Nothing Then Exit Function

        '' SI TODOS LOS PARAMETROS ESTAN CORRECTOS, HACEMOS LO SIGUIENTE
        Dim imagenx As System.Drawing.Bitmap = CargarImagenSinBloqueo(IMGNAME)
        Dim ancho_imag As Integer = ancho
        Dim alto_imag As Integer = alto
        'Creamos la imágen nueva
        Dim imagen As New System.Drawing.Bitmap(ancho_imag, alto_imag)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(imagen)

        Try
            Dim new_width As Integer
            Dim new_height As Integer
            Dim y As Integer
            Dim x As Integer
            ' Si la imagen es proporcionalmente mas ancha que el destino entonces...
            Dim x_y As Double
            ' The cross products compare aspect ratios without division, and CLng keeps them from
            ' overflowing Integer. A source of 800x400 into 200x200 gives 160000 > 80000, so it is
            ' wider: height 200*400/800 = 100, width 200, y = 100-50 = 50, x = 0.
            If CLng(imagenx.Width) * alto > CLng(imagenx.Height) * ancho Then
                '' First we calculate de ratio by the width of the image...
                x_y = ancho * imagenx.Height / imagenx.Width
                ' Then new height is equal to desired height (or lower) and the factor or the formula (new_height * imagen.height) / imagen.Width
                new_height = (x_y)
                new_width = ancho
                y = (alto / 2) - (new_height / 2)
                x = 0
            Else
                'New width es la altura ideal, en función con la altura.
                new_width = alto * imagenx.Width / imagenx.Height
                ' Then new height is equal to desired height (or lower) and the factor or the formula (new_height * imagen.height) / (imagen.Width)
                new_height = alto
                ' A taller source such as 400x800 into 200x200 gets width 200*400/800 = 100 and is
                ' centred at x = 100-50 = 50.
                x = (ancho / 2) - (new_width / 2)
                y = 0
            End If
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            ' The white clear fills the bars left around the fitted image before it is drawn.
            g.Clear(Color.White)
            g.DrawImage(imagenx, New Rectangle(x, y, new_width, new_height), New Rectangle(0, 0, imagenx.Width, imagenx.Height), GraphicsUnit.Pixel)
            imagen.Save(UBICACIONsAVED, System.Drawing.Imaging.ImageFormat.Jpeg)

            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' The source bitmap, the graphics object and the new bitmap are released on success
            ' and on error alike.
            imagenx.Dispose()
            g.Dispose()
            imagen.Dispose()
        End Try

    End Function

    Friend Function MigradorCombos() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode FROM productos where pden ='1';"
        Dim imgyd As Integer

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then

                Dim Re As Integer

                For Re = 0 To MyData.Rows.Count - 1

                    ' Each product with pden '1' that has a Data\CB<code>.lss file is imported
                    ' through aBuscaComb.
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\CB" & MyData.Rows(Re).Item("pcode").ToString & ".lss") Then
                        '----resulta que me calzo que el archivo existe
                        If aBuscaComb(MyData.Rows(Re).Item("pcode").ToString) = True Then ''---- volvio y abrio si resulto
                            ' The file is deleted only after a successful import, so a failed file
                            ' stays for the next run.
                            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\CB" & MyData.Rows(Re).Item("pcode").ToString & ".lss") Then My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\CB" & MyData.Rows(Re).Item("pcode").ToString & ".lss") ''-- borramos el archivo

                            imgyd = imgyd + 1
                        End If
                    End If
                Next
            End If
            CN_Close(CoN)
            ' True only when at least one file was imported.
            If imgyd > 0 Then
                Return True
            Else
                Return False

            End If

        Catch ex As Exception
            CN_Close(CoN)

            Return False
        End Try


    End Function

    Private Function aBuscaComb(ByVal ante As String) As Boolean
        Dim nfile As String
        nfile = RutaMain.ToString & EmpFolder & "Data\CB" & ante & ".lss"

        Try
            Dim cont As Integer
            ' Abrimos el archivo para lectura 
            FileOpen(1, nfile, OpenMode.Input)
            While Not EOF(1)  ' Bucle para leer todas las líneas del archivo 
                Dim vS(13) As String
                ' Lines are tab-separated, and only those whose first field is "º" become inserts;
                ' such lines need at least 8 fields.
                vS = Split(LineInput(1), Chr(9))
                If vS(0) = "º" Then ''crear en la base standar el datos.
                    ' Field 3 is the description, the file's code is ccode1, field 2 ccode2, field
                    ' 6 the department id, field 7 the department name, fields 4, 5 and 1 the
                    ' cost, price and percentage; cventa2 is 0 and the date comes from
                    ' Main.lblfecaja.
                    If CrearVarios("INSERT INTO CombosS(cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechaV) VALUES('" & Replace(Replace(vS(3), "\", "\\"), "'", "''") & "', '" & Replace(Replace(ante, "\", "\\"), "'", "") & "', '" & Replace(Replace(vS(2), "\", "\\"), "'", "") & "', '" & Val(vS(6)) & "', '" & Replace(Replace(vS(7), "\", "\\"), "'", "''") & "', " & NumeroSQL(vS(4)) & ", " & NumeroSQL(vS(5)) & ", " & NumeroSQL(vS(1)) & ", " & Replace(0, ",", ".") & ", '" & FechaFormatedYMD(Main.lblfecaja.Text) & "');", 0) Then
                        cont = cont + 1
                    End If
                End If
            End While
            FileClose(1)
            ' True once the whole file has been read; an error while opening or reading returns
            ' False.
            Return True
        Catch exj As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Function NumeroSQL(ByVal valor As String) As String
        ' Commas become dots before Val, and Val reads up to the first character it cannot use, so
        ' "12,50" gives "12.5" and text with no number gives "0".
        Return Val(Replace(valor, ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function CampoExportado(ByVal valor As String, ByVal Separador As String) As String
        ' Encierra entre comillas el valor que contiene el separador o un salto de línea.
        If InStr(valor, Separador) > 0 Or InStr(valor, ControlChars.Cr) > 0 Or InStr(valor, ControlChars.Lf) > 0 Then
            ' Embedded quotes are doubled inside the wrapping quotes, so a;b"c becomes "a;b""c"; a
            ' value without the separator or a line break is returned as is, even with quotes.
            Return """" & Replace(valor, """", """""") & """"
        End If
        Return valor
    End Function

    Public Function UpdatePriceCosto(ByVal bfind As String, ByVal deadonde As Integer) As Double

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' When deadonde is 4 the command text is not set here, so the shared MyCommand keeps its
        ' current text and the value is read from column scosto.
        If deadonde <> "4" Then MyCommand.CommandText = "select pcosto from productos where pcode ='" & Replace(Replace(bfind, "\", "\\"), "'", "''") & "';"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim tMyData As Double

            If MyData.Rows.Count > 0 Then
                If deadonde = "4" Then
                    ' The cost text is adjusted to the decimal character chosen by eDec and then
                    ' converted to Double; a missing row, a failed connection or an error gives 0.
                    tMyData = Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString)
                Else
                    tMyData = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString)
                End If

            Else
                tMyData = 0
            End If
            CN_Close(CoN)
            Return tMyData
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    Friend Function TraerComTorno(ByVal bfind As String) As String

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pdescribe, pdepartamento from productos where pcode ='" & Replace(Replace(bfind, "\", "\\"), "'", "''") & "';"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return ""
            End If
            Dim nusuario As String
            ' Returns "description|department", cut to 58 and 22 characters; an unknown code or an
            ' error gives an empty string.
            nusuario = Strings.Left(MyData.Rows(0).Item("pdescribe").ToString, 58) & "|" & Strings.Left(MyData.Rows(0).Item("pdepartamento").ToString, 22)
            CN_Close(CoN)
            Return nusuario
        Catch ex As Exception

            CN_Close(CoN)
            Return ""
        End Try
    End Function


    Friend Function devolvercont(ByVal linea As String, ByVal quant As Double) As Boolean


        ' An empty line leaves the function without a value, which for Boolean is False.
        If linea = "" Then Exit Function
        Dim line(5) As String
        ' Only the first pipe field is used, as the product code passed to Stock.
        line = Split(linea, "|")
        If line(0) = "" Then Return False
        Dim strinoc As New Stock
        Dim tketr As Integer = strinoc.Des_ComprometeProducts(line(0), quant, 0)
        ' Des_ComprometeProducts returning 1 is the only success; any other code gives False.
        If tketr = 1 Then Return True
        Return False

    End Function

    Friend Function AplicarCont(ByVal linea As String, ByVal quant As Double) As Boolean
        If linea = "" Then Exit Function
        Dim line(5) As String
        line = Split(linea, "|")
        If line(0) = "" Then Return False
        Dim strinoc As New Stock
        ' Set_ComprometeProducts codes: 1 is success, 2 shows a low-stock message, 3 a data-error
        ' message; those and any other code end in False.
        Dim tketr As Integer = strinoc.Set_ComprometeProducts(line(0), quant, 0, False)

        If tketr = 1 Then Return True
        If tketr = 2 Then MsgBox("¡No hay existencia suficiente de contornos para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente") : Exit Function
        If tketr = 3 Then MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos") : Return False
    End Function
End Module
