' Helpers for products, prices, staff and orders. Most of them connect through ConectaLe, put a
' query in the shared MyCommand, fill a new MyData through MyAdapter, read the first row, and
' close CoN on both the normal path and the exception path. MyData, MyCommand, MyAdapter and CoN
' are module-level and reused, so each call must finish before another one starts. Prices read
' from productos or servicios are rounded to decTot. When the row's money column is nonzero, the
' price is also converted with that currency's internal rate. The other members build folder
' trees, append lines to files, insert order rows, and map location text to numbers and back.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.IO
Imports TfhkaNet.IF.VE
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports System.Xml

Partial Module ModMain

    ''' <summary>
    ''' Exports every product with a positive first price to a text or xml file and returns whether
    ''' the whole export finished. A failed connection, query or write returns False.
    ''' </summary>
    Friend Function MakeListProdTXTorXML(Ntipel As Integer) As Boolean
        ' Nothing converted to Boolean is False, so type 0 writes no file.
        If Ntipel = 0 Then Return Nothing
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Dim ExtDoc As String = "txt"
        ' Type 2 writes xml. Any other nonzero type writes the pipe-separated text form.
        If Ntipel = 2 Then ExtDoc = "xml"

        ' The file name is RutaLocal plus "PRD", RifEmpresa and the extension, so RutaLocal must
        ' already end in a separator.
        Dim RutaTXT As String = RutaLocal.ToString & "PRD" & RifEmpresa.ToString & "." & ExtDoc
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only rows with pventa1 above zero are listed, sorted alphabetically by description, so
        ' the line numbers follow that order.
        MyCommand.CommandText = "select pcode,pdescribe,pventa1,pmoneydif FROM productos where pventa1>0 order by pdescribe ASC"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Output mode replaces any earlier file. GuardarCambiosForVirtualStore_Append also
            ' uses file number 1, so the two must not hold it open at the same time.
            FileOpen(1, RutaTXT, OpenMode.Output)
            ' The xml variant is a Productos element with one Producto per line, in the encoding
            ' the file is written in.
            If ExtDoc = "xml" Then PrintLine(1, "<?xml version=""1.0"" encoding=""" & System.Text.Encoding.Default.WebName & """?>" & vbCrLf & "<Productos>")
            ' With no priced products, the file is still created with no product in it and the call
            ' returns True.
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' The stored price text goes through Reemplazardecimales before it is rounded
                    ' to decTot places.
                    Dim Nprice As Double = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("pventa1").ToString), decTot, 0)
                    ' pmoneydif holds the currency index of the stored price. Val of an empty or
                    ' non-numeric value gives 0, which takes the first branch.
                    Dim ResP As Integer = Val(MyData.Rows(i).Item("pmoneydif").ToString)
                    Dim PrecioIn As Double
                    ' When the index is 0, the stored pventa1 stays as the Precio field and
                    ' PrecioMoneda gets PriceInDifMoneyDownS at Monex1's internal rate. Otherwise
                    ' the stored value becomes PrecioMoneda and Precio gets PriceInDifMoneyUPS at
                    ' the rate of currency ResP.
                    If ResP = 0 Then
                        PrecioIn = PriceInDifMoneyDownS(Nprice, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    Else
                        PrecioIn = Nprice
                        Nprice = PriceInDifMoneyUPS(Nprice, DevMonedaValorcambioInternaDBL(DevMonedaSTR(ResP)))
                    End If
                    ' Both fields are rounded again and formatted by PrepararMontosDBLparaDB, so
                    ' the text and xml forms carry the same amount strings.
                    Dim PrecioFn As String = PrepararMontosDBLparaDB(My_Formati(Nprice, decTot, 0))
                    Dim Psini As String = PrepararMontosDBLparaDB(My_Formati(PrecioIn, decTot, 0))
                    ' Lines are numbered from 1 and separated by "|", e.g. the first row starts
                    ' with "1|" followed by pcode. The xml variant puts the same five fields in
                    ' elements.
                    Dim XP$ = CStr(i + 1) & "|" & MyData.Rows(i).Item("pcode").ToString & "|" & ReemP(MyData.Rows(i).Item("pdescribe").ToString) & "|" & PrecioFn & "|" & Psini
                    ' SecurityElement.Escape turns markup characters in code and description into
                    ' entities, so the elements stay well formed. The numeric fields need no
                    ' escaping.
                    If ExtDoc = "xml" Then XP$ = "<Producto><Numero>" & CStr(i + 1) & "</Numero><Codigo>" & System.Security.SecurityElement.Escape(MyData.Rows(i).Item("pcode").ToString) & "</Codigo><Descripcion>" & System.Security.SecurityElement.Escape(ReemP(MyData.Rows(i).Item("pdescribe").ToString)) & "</Descripcion><Precio>" & PrecioFn & "</Precio><PrecioMoneda>" & Psini & "</PrecioMoneda></Producto>"
                    PrintLine(1, XP$)
                Next
            End If
            If ExtDoc = "xml" Then PrintLine(1, "</Productos>")
            ' The connection is closed before the file, on both paths, so a failed write does not
            ' leave CoN open.
            CN_Close(CoN)
            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one pseudoprod row has pcodeasoc equal to the given code. An
    ''' empty code returns Nothing, which is False as a Boolean.
    ''' </summary>
    Friend Function GetPseudoCod(Bfind As String) As Boolean
        If Bfind = "" Then Return Nothing
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc='" & EscaparSQL(Bfind) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim Ya As Boolean = False
            If MyData.Rows.Count > 0 Then
                Ya = True
            End If
            CN_Close(CoN)
            Return Ya
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Creates the root folder with Data and Servicios under it, then the subfolders chosen by
    ''' VerProgramEnd. A value outside 0 to 9 gets only the three common folders. CreateDirectory
    ''' also creates missing parents and accepts folders that already exist.
    ''' </summary>
    Friend Function MakeFoldersVersion(Nrutal As String) As Boolean
        My.Computer.FileSystem.CreateDirectory(Nrutal)
        My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data")
        My.Computer.FileSystem.CreateDirectory(Nrutal & "\Servicios")
        ' The branches differ only in their folder lists. For example, 2.0 adds Engines and Serv,
        ' while 3.0 and 7.0 add the RCust\Icount tree on top of the sales folders.
        If VerProgramEnd = 0.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
        ElseIf VerProgramEnd = 1.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\Fotos")
        ElseIf VerProgramEnd = 2.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Engines")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Serv")
        ElseIf VerProgramEnd = 3.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\RCust")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\RCust\Icount")
        ElseIf VerProgramEnd = 4.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Resources")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\Imports")
        ElseIf VerProgramEnd = 5.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
        ElseIf VerProgramEnd = 6.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Resources")
        ElseIf VerProgramEnd = 7.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\RCust")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\RCust\Icount")
        ElseIf VerProgramEnd = 8.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
        ElseIf VerProgramEnd = 9.0 Then
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Clientes")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Cuentas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Ventas")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Presupuestos")
            My.Computer.FileSystem.CreateDirectory(Nrutal & "\Data\inh")
        End If
        ' After a two-second pause, only the root folder is checked. The result does not show
        ' whether any subfolder was created.
        Threading.Thread.Sleep(2000)
        Dim Promp As Boolean = False
        If My.Computer.FileSystem.DirectoryExists(Nrutal) = True Then
            Promp = True
        End If
        Return Promp
    End Function
    ''' <summary>
    ''' Returns the cclassfif text of the customer with this cid. An empty string means either no
    ''' such customer or a failed query.
    ''' </summary>
    Friend Function ClasificaCustomerSTR(NidCust As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim Extra As String = " where cid=" & NidCust
        MyCommand.CommandText = "select cclassfif FROM clientes" & Extra & ";"
        MyAdapter.SelectCommand = MyCommand
        Dim z$ = ""
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                z$ = MyData.Rows(0).Item("cclassfif").ToString
            End If
            CN_Close(CoN)
            Return z$
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Builds "id-name" from the vendedores row, for example id 3 named Ana gives "3-Ana". i is 0,
    ''' so only the first row is read.
    ''' </summary>
    Friend Function RellenarVendedorSTR(idvende As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select vidvende, vnombre from vendedores where vidvende=" & idvende
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim Dueno$
            Dim i As Integer = Nothing
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then Dueno$ = MyData.Rows(i).Item("vidvende").ToString & "-" & MyData.Rows(i).Item("vnombre").ToString
            CN_Close(CoN)
            ' With no matching row, Dueno was never assigned, so the result is Nothing rather than
            ' an empty string. Only a failure returns "".
            Return Dueno
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as RellenarVendedorSTR, but on the mesoneros table keyed by vid, with the same
    ''' Nothing result when no row matches.
    ''' </summary>
    Friend Function RellenarMesonerosSTR(idvende As Integer) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select vid, vnombre from mesoneros where vid=" & idvende
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim Dueno$
            Dim i As Integer = Nothing
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then Dueno$ = MyData.Rows(i).Item("vid").ToString & "-" & MyData.Rows(i).Item("vnombre").ToString
            CN_Close(CoN)
            Return Dueno
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the product's cost rounded to decTot. When pmoneydif is nonzero, the cost is
    ''' converted up with that currency's internal rate. No row, or a failure, gives 0.
    ''' </summary>
    Friend Function DevPcostoProducto(laidenti As String) As Double
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcosto,pmoneydif FROM productos where pcode='" & EscaparSQL(laidenti) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim PrecioE As Double
            Dim moneE As Byte
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The column text is converted to Double implicitly. Text that cannot be converted
                ' throws, and the exception path then returns 0.
                PrecioE = MyData.Rows(0).Item("pcosto").ToString
                moneE = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                DevPcostoProducto = My_Formati(PrecioE, decTot, 0)
                If moneE > 0 Then
                    DevPcostoProducto = PriceInDifMoneyUPS(DevPcostoProducto, DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneE)))
                End If
            End If
            CN_Close(CoN)
            Return DevPcostoProducto
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns one of the product's five sale prices, chosen by NprecioCual, converted like the
    ''' cost.
    ''' </summary>
    Friend Function DevPrecioPVP_Producto(laidenti As String, NprecioCual As Short) As Double
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        End If
        Dim Campo1$
        Dim DevPrec As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' 0 means the first price and anything above 5 means the fifth, so 7 reads pventa5. The
        ' column name is built from this number, not taken from outside text.
        If NprecioCual = 0 Then NprecioCual = 1
        If NprecioCual > 5 Then NprecioCual = 5
        Campo1$ = "pventa" & NprecioCual
        MyCommand.CommandText = "select " & Campo1$ & ",pmoneydif FROM productos where pcode='" & EscaparSQL(laidenti) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim PrecioE As Double = MyData.Rows(0).Item(Campo1$).ToString
                Dim moneE As Byte = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                DevPrec = My_Formati(PrecioE, decTot, 0)
                If moneE > 0 Then
                    DevPrec = PriceInDifMoneyUPS(DevPrec, DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneE)))
                End If
            End If
            CN_Close(CoN)
            Return DevPrec
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Service version of DevPcostoProducto: reads scosto and smoneydif from servicios by scode.
    ''' </summary>
    Friend Function DevPcostoServicio(laidenti As String) As Double
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scosto,smoneydif FROM servicios where scode='" & EscaparSQL(laidenti) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            Dim Precios As Double
            Dim moneP As Byte
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Precios = MyData.Rows(0).Item("scosto").ToString
                moneP = Val(MyData.Rows(0).Item("smoneydif").ToString)
                DevPcostoServicio = My_Formati(Precios, decTot, 0)
                If moneP > 0 Then
                    DevPcostoServicio = PriceInDifMoneyUPS(DevPcostoServicio, DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneP)))
                End If
            End If
            CN_Close(CoN)
            Return DevPcostoServicio
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Service version of the sale-price lookup. Services have four price columns, so the index is
    ''' capped at 4 instead of 5.
    ''' </summary>
    Friend Function DevPrecioPVP_Servicio(laidenti As String, NprecioCual As Short) As Double
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return Nothing
        End If
        Dim Campo1$
        Dim DevPrec As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        If NprecioCual = 0 Then NprecioCual = 1
        If NprecioCual > 4 Then NprecioCual = 4
        Campo1$ = "sventa" & NprecioCual
        MyCommand.CommandText = "select " & Campo1$ & ",smoneydif FROM servicios where scode='" & EscaparSQL(laidenti) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim PrecioE As Double = MyData.Rows(0).Item(Campo1$).ToString
                Dim moneE As Byte = Val(MyData.Rows(0).Item("smoneydif").ToString)
                DevPrec = My_Formati(PrecioE, decTot, 0)
                If moneE > 0 Then
                    DevPrec = PriceInDifMoneyUPS(DevPrec, DevMonedaValorcambioInternaDBL(DevMonedaSTR(moneE)))
                End If
            End If
            CN_Close(CoN)
            Return DevPrec
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Appends one line to vstmainProdChange.inf in the company's Servicios folder. Append mode
    ''' creates the file if it is missing.
    ''' </summary>
    Friend Function GuardarCambiosForVirtualStore_Append(XCosaTosave As String) As Boolean
        Dim RutaBck As String = RutaMain.ToString & EmpFolder & "Servicios\vstmainProdChange.inf"
        Try
            FileOpen(1, RutaBck, OpenMode.Append)
            PrintLine(1, XCosaTosave)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one npide order row and, only when that insert succeeds, calls MarcarPuestoAbierto
    ''' for the type and date. The insert values are built as SQL text.
    ''' </summary>
    Friend Function Inst_Add_PedidoInPlaces(nmesa As Integer, ntipoi As Integer, ncuenta As Integer, nmeso As String,
                                            nidcust As Integer, nname As String, nfecha As String, ndcto As Double, ndcto1 As Double,
                                            nprserv As Double, nprserv1 As Double, ndir As String, ndespa As String, nici As String,
                                            ntel As String, ntime As String, nst As Boolean, npedpago As Integer,
                                            NmarkaMesasDone As Boolean, nthirds As Integer, nemail As String) As Boolean
        ' Text values are cut to column widths (50, 150, 255, 50, 20 and 50 characters) and
        ' escaped. The amounts use PrepararMontosDBLparaDB, the date uses FechaFormatedYMD, and
        ' the Booleans are written as True or False literals.
        Dim x$ = "insert into npide(nmesa,ntipoi,ncuenta,nmeso,nidcust,nname,nfecha,ndcto,ndcto1,nprserv,nprserv1,ndir,ndespa,nici,ntel,ntime,st,npedpago,nmark,nthirds,nemail) values(" &
                nmesa & "," & ntipoi & "," & ncuenta & ",'" & EscaparSQL(Left(nmeso, 50)) & "'," & nidcust & ",'" & EscaparSQL(Left(nname, 150)) & "','" & FechaFormatedYMD(nfecha) & "'," &
                PrepararMontosDBLparaDB(ndcto) & "," & PrepararMontosDBLparaDB(ndcto1) & "," & PrepararMontosDBLparaDB(nprserv) & "," & PrepararMontosDBLparaDB(nprserv1) & ",'" &
                EscaparSQL(Left(ndir, 255)) & "','" & EscaparSQL(Left(ndespa, 50)) &
                "','" & EscaparSQL(Left(nici, 20)) & "','" & EscaparSQL(Left(ntel, 50)) & "','" & PrepararFormatoTimeFree(ntime) & "'," & nst & "," & npedpago & "," & NmarkaMesasDone & "," & nthirds & ",'" & EscaparSQL(nemail) & "')"
        If CrearVarios(x$, 0) = True Then
            MarcarPuestoAbierto(ntipoi, nfecha)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sets nmark on every npide row with this table and type, not only the newest one.
    ''' </summary>
    Friend Function Inst_MarcarCuentaComoImborrable(nmesa As Integer, ntipoi As Integer) As Boolean
        Dim x$ = "update npide Set nmark=true where nmesa=" & nmesa & " and ntipoi=" & ntipoi
        If CrearVarios(x$, 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the bin folder of MySql Server 8.0 under Nrut, or else that of 5.6, or "" when
    ''' neither exists. Nrut must end in a separator.
    ''' </summary>
    Friend Function ApropiateMysqlVersions(Nrut As String) As String
        Dim RutaMysql$ = "MySql Server 8.0\bin\"
        Dim RutaTotal As String = Nrut & RutaMysql$
        If My.Computer.FileSystem.DirectoryExists(RutaTotal) = True Then
            Return RutaTotal
        Else
            RutaMysql$ = "MySql Server 5.6\bin\"
            RutaTotal = Nrut & RutaMysql$
            If My.Computer.FileSystem.DirectoryExists(RutaTotal) = True Then
                Return RutaTotal
            Else
                Return ""
            End If
        End If
    End Function
    ''' <summary>
    ''' Appends one pipe-separated line to a per-month file named from the year, the month and
    ''' YoSoy. The month is not padded, so month 3 adds a single digit.
    ''' </summary>
    Private Sub AuditoriadeFacturacionredactar(Epor As String, Ntipodoc As String, Npedido As Integer, Nresultado As Boolean)
        ' The date comes from the text of the main form's date label, so that text must convert to
        ' a Date or the call throws.
        Dim vi As Date = CType(Main.lblfecaja.Text, Date)
        Dim RefB$ = RutaMain.ToString & EmpFolder & "Servicios\iprocs" & vi.Year & vi.Month & YoSoy & ".jpg"
        Dim Conteo$ = "Ok"
        If Nresultado = False Then Conteo$ = "Error"
        GuardarCualquierDato_Append(RefB$, Main.lblfecaja.Text & "|" & PrepararFormatoTimeFree(Main.LblHora.Text) & "|" &
                                    Epor & "|" & Ntipodoc & "|" & Npedido & "|" & Nresultado)
    End Sub
    ''' <summary>
    ''' Removes line feeds, carriage returns, character 2 and single quotes. Nothing is replaced by
    ''' a space, so the text on each side of a break joins together.
    ''' </summary>
    Friend Function LimpiarCaracterStrangeSTR(Nclear As String) As String
        Nclear = Replace(Nclear, Chr(10), "")
        Nclear = Replace(Nclear, Chr(13), "")
        Nclear = Replace(Nclear, Chr(2), "")
        Nclear = Replace(Nclear, "'", "")
        Return Nclear
    End Function
    ''' <summary>
    ''' Builds a text line with the total converted at an exchange rate and the rate itself, both
    ''' formatted to decTot places.
    ''' </summary>
    Friend Function ColetillaTasaCambioFiscal(NmontoTotal As Double, Optional NtaxA As Double = 0) As String
        ColetillaTasaCambioFiscal = ""
        ' A rate of 0, the default, means the current collection rate of Monex1 is used.
        If NtaxA = 0.0 Then NtaxA = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Dim ytaxP As Double = PriceInDifMoneyDownS(NmontoTotal, NtaxA)
        Dim NmsgPrecio$ = "Cambio"
        ' For country code 862 the rate is labelled "BCV " instead of "Cambio".
        If MyCodeCountry = 862 Then NmsgPrecio$ = "BCV "
        ColetillaTasaCambioFiscal = "Monto " & Monex1.ToString & " " & My_Formati(ytaxP, decTot, 1) & " Tasa " & NmsgPrecio$ & My_Formati(NtaxA, decTot, 1)
    End Function
    ''' <summary>
    ''' Reads a depot number from text starting with "Deposito" using its last two characters, so
    ''' "Deposito 7" gives 7 and "Deposito 10" gives 10. Any other text gives 0.
    ''' </summary>
    Friend Function DevGlobalUbicationINT(Nubica As String) As Integer
        Dim ResuConver As Integer = 0
        If Left(Nubica, 8) = "Deposito" Then
            Dim XRet$ = Trim(Right(Nubica, 2))
            ResuConver = Val(XRet$)
        End If
        Return ResuConver
    End Function
    ''' <summary>
    ''' Reverse of DevGlobalUbicationINT for 1 to 10. Any other number, 0 included, gives the
    ''' local-stock label.
    ''' </summary>
    Friend Function DevGlobalUbicationSTR(Nubica As Integer) As String
        Dim Devuelvo$ = "Existencia Local"
        If Nubica > 0 And Nubica < 11 Then
            Devuelvo$ = "Deposito " & Nubica
        End If
        Return Devuelvo$
    End Function
    ''' <summary>
    ''' Drops the last character of an all-numeric code longer than 11 characters, so 13 digits
    ''' become 12. Shorter or non-numeric codes come back unchanged.
    ''' </summary>
    Friend Function RemoverCbarLast(Nlen As String) As String
        Try
            If Nlen.Length > 11 Then
                If IsNumeric(Nlen) = True Then
                    Nlen = Left(Nlen, Nlen.Length - 1)
                End If
            End If
            Return Nlen
        Catch ex As Exception
            Return Nlen
        End Try
    End Function
    ''' <summary>
    ''' Escapes text for the quoted literals in the queries above with MySqlHelper.EscapeString.
    ''' Nothing becomes an empty string.
    ''' </summary>
    Private Function EscaparSQL(Ntexto As String) As String
        If Ntexto Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(Ntexto)
    End Function
End Module
