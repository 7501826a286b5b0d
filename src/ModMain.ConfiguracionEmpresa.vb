' Startup and lookup routines for a hotel program backed by MySQL. ReinicioEmpresa drives startup:
' VerificarVerDB checks the schema version, then CargarSetupValues copies the settings row into
' module-level fields. The settings load then runs format, exchange-rate and pending-migration
' steps. Both functions read the single fijos row where hdecov=10, each over its own connection.
' The mlinea and proveedores lookups share the module connection CoN opened by ConectaLe and the
' shared MyCommand, MyAdapter and MyData objects, so each call replaces the previous result table
' and closes CoN through CN_Close before returning. Working_StNetworks and ArchivoClon both write
' text files through file number 1.
Imports Hotel.Module1
Imports Hotel.Fiscales
Imports TfhkaNet.IF
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Mail

Imports System.Drawing.Printing
Imports System.Threading

Imports System.Web.HttpServerUtility
Imports System.Data.Common
Imports System.Web.Script.Serialization
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' Tests whether the folder mdruta can be written to by creating a probe file, writing one line
    ''' and deleting it. Only a successful delete returns True. If the file is missing after
    ''' writing, the function ends without a Return and yields the Boolean default False.
    ''' </summary>
    Friend Function Working_StNetworks(mdruta As String) As Boolean
        Dim wPath As String = ""
        Try
            Dim wMachine As String = NombreEmpresa.ToString
            wPath = mdruta & "1.0.29.txt"
            ' File number 1 is fixed and also used by ArchivoClon. If that number is already open,
            ' FileOpen throws and the Catch below returns False.
            FileOpen(1, wPath, OpenMode.Output)
            PrintLine(1, wMachine.ToString & " " & Today.Date & "  " & mdruta & " 1.0.29")
            FileClose(1)
            If (My.Computer.FileSystem.FileExists(wPath)) Then
                Try
                    My.Computer.FileSystem.DeleteFile(wPath)
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End If
        Catch ex As Exception
            ' Releases file number 1 if the failure happened after the file was opened, so a later
            ' FileOpen(1, ...) does not fail.
            FileClose(1)
            Return False
        End Try
    End Function
    

    ''' <summary>
    ''' OpenMode.Output overwrites the file at Otrose with a header line (company name and today's
    ''' date) followed by errormsg. Any error is swallowed after closing file number 1.
    ''' </summary>
    Public Sub ArchivoClon(Otrose As String, errormsg As String)
        Try
            FileOpen(1, Otrose, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString & "     " & Today.Date)
            PrintLine(1, errormsg)
            FileClose(1)

        Catch ex As Exception
            FileClose(1)
        End Try
        

    End Sub

    ''' <summary>
    ''' Reads hdbmysqlversion from the settings row and compares it with 66. Below 66 the schema is
    ''' upgraded, above 66 or at zero or less the program terminates, and exactly 66 returns True.
    ''' </summary>
    Friend Function VerificarVerDB() As Boolean
        Dim connectionStringBuilderA As New MySqlConnectionStringBuilder
        With connectionStringBuilderA
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            ' &HF0 is 240; MySqlConnectionStringBuilder takes this timeout in seconds.
            .ConnectionTimeout = &HF0
        End With

        With connectionStringBuilderA
            Dim insertRecord As Boolean = False
            Dim cantversionDB As Integer = 0
            Dim iContRepeater As Int16 = 0

            ' Makes at most two attempts. The first exception calls TestConecctions and retries; a
            ' second exception returns False before any version check.
            While True
                Try

                    Using CONN = New MySqlConnection(connectionStringBuilderA.ToString)
                        CONN.Open()

                        Dim s = "select hdbmysqlversion from fijos where hdecov=10"
                        Dim cmd As New MySqlCommand(s, CONN)

                        Using dr As MySqlDataReader = cmd.ExecuteReader()
                            ' When several rows match, the last one wins. When no row matches,
                            ' cantversionDB stays 0 and falls into the no-database branch below.
                            While dr.Read
                                cantversionDB = dr.GetInt32("hdbmysqlversion")

                            End While

                            CONN.Close()
                            CONN.Dispose()

                        End Using

                    End Using


                Catch ex As Exception
                    If iContRepeater = 0 Then
                        TestConecctions()
                        iContRepeater += 1
                        Continue While
                    Else
                        Return False
                    End If
                End Try
                ' Leaves the retry loop after a successful read so the version checks run once.
                Exit While

            End While

            ' Example: an empty fijos table leaves the version at 0, so the message is shown and
            ' End terminates the whole process instead of returning to the caller.
            If cantversionDB <= 0 Then
                MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, "No existe Base de datos")
                End
                Return False
            ElseIf cantversionDB > 66 Then
                ' A stored version above 66 means the schema is newer than this program expects,
                ' so the program terminates after the warning.
                MsgBox("¡Debe tener una Versión Superior del Programa a 1.0.29!", MsgBoxStyle.Exclamation, "Incompatibilidad de Base de Datos")
                End
                Return False
            Else
                insertRecord = True
                ' A version equal to 66 skips this block and returns True without any upgrade.
                If cantversionDB < 66 Then
                    If cantversionDB < 0 Then
                        MsgBox("Para Actualizar a esta Versión 1.0 es necesario haber actualizado previamente a la versión 1.1.29 o superior", MsgBoxStyle.Exclamation, "Versión incompatible para actualizar a 1.1")
                        insertRecord = False
                        End
                        Return False
                    Else
                        ' Example: a stored version of 60 calls ActualizarBasedeDatos(60), and its
                        ' Boolean result becomes the return value.
                        If ActualizarBasedeDatos(cantversionDB) Then
                            insertRecord = True
                        Else
                            insertRecord = False
                        End If
                    End If
                End If

                Return insertRecord
            End If
        End With
    End Function

    ''' <summary>
    ''' Copies every column of the hdecov=10 row into module-level settings. Returns True only if at
    ''' least one row was read; a missing row gives False without an error message. Any exception
    ''' shows the message and returns False.
    ''' </summary>
    Function CargarSetupValues() As Boolean

        Dim connectionStringBuilderA As New MySqlConnectionStringBuilder
        With connectionStringBuilderA
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = &HF0
        End With

        With connectionStringBuilderA
            Dim iRecover As Boolean = False
            Dim HolDdBnaMe As String = ""
            Try

                Using CONN = New MySqlConnection(connectionStringBuilderA.ToString)
                    CONN.Open()

                    Dim s = "select * from fijos where hdecov=10"
                    Dim cmd As New MySqlCommand(s, CONN)

                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        While dr.Read

                            ' Each row overwrites all settings, so with several matching rows the
                            ' last one is the one kept.
                            decTot = dr.GetInt16("hndect")
                            CoContribuy(dr.GetInt32("htipocontribuye"))

                            Iva1 = dr.GetDouble("hiva1")
                            Iva2 = dr.GetDouble("hiva2")
                            Iva3 = dr.GetDouble("hiva3")
                            Unidadtributaria = dr.GetDouble("hiva4")
                            d10 = dr.GetDouble("hservicio")
                            ' Shared StringBuilder fields are cleared with Length = 0 and then
                            ' appended to. A reload therefore replaces the text instead of adding
                            ' to it, while keeping the same instance that other code holds.
                            Mone.Length = 0
                            Mone.Append(dr.GetString("hfmone1"))
                            MeRetienenIVA = dr.GetDouble("hivareten")
                            VMaxsaldo1 = dr.GetDouble("hvmone2")
                            VMaxsaldo2 = dr.GetDouble("hvmone3")
                            Max_des = dr.GetDouble("hmasdesc")



                            MdescU = dr.GetBoolean("hse2")
                            lockerrorinventa = dr.GetBoolean("hse3")
                            PertToMOvePlaces = dr.GetBoolean("hse4")
                            PermiteSMS = dr.GetBoolean("hpor")
                            ParkCrlMdl = dr.GetBoolean("hvacio2")
                            LovenDen = dr.GetBoolean("hvende")

                            SiDifPriceXCaja = dr.GetBoolean("hinv26")
                            SinImp = dr.GetBoolean("hinv32")
                            ExigeAbonoinchkIN = dr.GetBoolean("hinv2")


                            FctToCheckIn = dr.GetBoolean("hback4")
                            DoNotLockHabToReserv = dr.GetBoolean("hback3")
                            ObligaMes = dr.GetBoolean("hvacio1")
                            PvpEnOtraMOneda = dr.GetBoolean("hinv22")
                            ExigeAbonoinchkIN = dr.GetBoolean("hinv2")

                            impfindia = dr.GetBoolean("himprire")

                            YesIva = CBool(dr.GetBoolean("hinv1").ToString())
                            YesMes = dr.GetBoolean("hinv4")
                            YesBar = dr.GetBoolean("hinv5")
                            YesDeliv = dr.GetBoolean("hinv13")
                            DesactivarCTRS = dr.GetBoolean("hinv6")
                            VenderSinExiste = dr.GetBoolean("hinv9")
                            TiendaVirtualYes = dr.GetBoolean("hndecr")

                            PredBs2 = dr.GetBoolean("hinv10")
                            ClaveParaPrefactura = dr.GetBoolean("hinv11")

                            claveendday = dr.GetBoolean("hinv15")
                            YesCupon = dr.GetBoolean("hinv16")

                            SiGroupMathProdutcs = dr.GetBoolean("hinv21")
                            AplicarCompraalFinalizar = dr.GetBoolean("hinv23")
                            ClaveAplicarCompra = dr.GetBoolean("hinv24")
                            SiTasaCambioxprod = dr.GetBoolean("hinv25")
                            KeyToFactaCredit = dr.GetBoolean("hinv20")

                            OtraMonedaFac = dr.GetBoolean("hinv31")
                            YesSavePedid = dr.GetBoolean("hinv27")
                            EnvMail = dr.GetBoolean("hinter")

                            EnvMail1 = dr.GetBoolean("hinter2")
                            EnvMail2 = dr.GetBoolean("hinter3")

                            ManejaLicores = dr.GetBoolean("hinv3")
                            KeyVueltoCambio = dr.GetBoolean("hback1")

                            DevItemsYes = dr.GetInt32("hse1")
                            ModVpos = dr.GetInt32("hse5")
                            MonedReserva = dr.GetInt32("hinv19")
                            SobreGiroMax = dr.GetInt32("hinv7")
                            IlimiteCredit = dr.GetInt32("hinv8")
                            MaxDelivery = dr.GetInt32("hinv12")
                            SucurYes = dr.GetInt32("hinv14")

                            UsarBiometricFingerKey = dr.GetInt32("hinv35")
                            UsarBiometricFingerKeyToMesoneros = dr.GetInt32("hinv28")
                            MaxQuickSale = dr.GetInt32("hinv33")
                            CuentasEnDivisasShort = dr.GetInt32("hinv30")

                            ' Check-in and check-out values are kept in one string, joined by a
                            ' "|" separator.
                            stimeinoutel.Length = 0
                            stimeinoutel.Append(dr.GetString("chinel") & "|" & dr.GetString("choutel"))

                            tmestcorta = dr.GetInt32("chinec")
                            tmestmedia = dr.GetInt32("chinem")
                            ParamEmailSends.Length = 0
                            ParamEmailSends.Append(dr.GetString("hmonsim"))

                            MaxMesas = dr.GetInt32("hmesas")
                            MaxBarras = dr.GetInt32("hbarras")
                            CantColumnasA = dr.GetInt32("hse6")
                            CantLineasA = dr.GetInt32("hse7")

                            AltoColumnasA = dr.GetInt32("hse8")
                            ' Zero is treated as "not configured". Example: hse6 = 0 gives 6
                            ' columns, hse7 = 0 gives 10 lines and hse8 = 0 gives a height of 100;
                            ' nonzero values are kept as read.
                            If CantColumnasA = 0 Then
                                CantColumnasA = 6
                            End If
                            If CantLineasA = 0 Then
                                CantLineasA = 10
                            End If
                            If AltoColumnasA = 0 Then
                                AltoColumnasA = 100
                            End If

                            CantColumnasB = dr.GetInt32("hse9")
                            CantLineasB = dr.GetInt32("hse10")


                            AltoColumnasB = dr.GetInt32("hinv17")
                            AnchoEspacioB = dr.GetInt32("hinv18")

                            ' The second layout uses its own defaults: 7 columns, 1 line, a height
                            ' of 40 and a spacing of 48 whenever the stored value is 0.
                            If CantColumnasB = 0 Then
                                CantColumnasB = 7
                            End If
                            If CantLineasB = 0 Then
                                CantLineasB = 1
                            End If
                            If AltoColumnasB = 0 Then
                                AltoColumnasB = 40
                            End If
                            If AnchoEspacioB = 0 Then
                                AnchoEspacioB = 48
                            End If

                            FilialEYes = dr.GetInt32("hinv34")

                            NombreEmpresa.Length = 0
                            ' Question marks are removed from the stored company name before it is
                            ' kept.
                            NombreEmpresa.Append(Replace(dr.GetString("hempresaf").ToString, "?", ""))
                            RifEmpresa.Length = 0

                            ' A registry value that starts with "%" is stored encrypted. The
                            ' prefix is removed and the rest is decrypted through
                            ' Correo.DesEncriptarCadena; any other value is used as stored.
                            If Left(dr.GetString("hregistro").ToString, 1) = "%" Then
                                Dim wCorreo As Correo = New Correo()
                                RifEmpresa.Append(wCorreo.DesEncriptarCadena(dr.GetString("hregistro").ToString.Remove(0, 1)))
                            Else
                                RifEmpresa.Append(dr.GetString("hregistro"))
                            End If

                            DirEmpresa.Length = 0
                            DirEmpresa.Append(dr.GetString("hdireccion"))
                            TelEmpresa.Length = 0
                            TelEmpresa.Append(dr.GetString("htelefono"))
                            mensajeOtro.Length = 0
                            mensajeOtro.Append(dr.GetString("hotros"))

                            MensajeEnFacturayNotas.Length = 0
                            MensajeEnFacturayNotas.Append(dr.GetString("hmensaje1"))
                            mensajePre.Length = 0
                            mensajePre.Append(dr.GetString("hmensaje2"))
                            MensajeGuiaDespacho.Length = 0
                            MensajeGuiaDespacho.Append(dr.GetString("hmensaje3"))
                            MensajeInAlldocsFiscales.Length = 0
                            MensajeInAlldocsFiscales.Append(dr.GetString("hmensaje4"))
                            MensajeINAlldocs.Length = 0
                            MensajeINAlldocs.Append(dr.GetString("hmensaje5"))

                            If NombreEmpresa.ToString <> dr.GetString("hempresaf").ToString Then
                                NombreEmpresa.Length = 0
                                NombreEmpresa.Append(Replace(dr.GetString("hempresaf"), "?", ""))
                            End If

                            CodigoCountryMain = dr.GetInt32("hback2")
                            ' hback3 is read here as an integer, so any nonzero value makes
                            ' ExigirRefrenciaINDocs True.
                            ExigirRefrenciaINDocs = CBool(dr.GetInt32("hback3"))

                            Dim itxCountry As String = ""
                            itxCountry = dr.GetString("hcountry")

                            ' A country code of 0 or 1 is replaced by the code that Prod_listados
                            ' resolves from the hcountry text.
                            If CodigoCountryMain <= 1 Then
                                Dim ds As New Prod_listados
                                CodigoCountryMain = ds.Dev_Code_Countries_IntegratedINT(itxCountry)

                            End If

                            ' The three columns are packed ARGB integers used to set the module's
                            ' main, space and button-font colors.
                            Definecolor(dr.GetInt32("hcolormain"), dr.GetInt32("hcolorspace"), dr.GetInt32("hinv29"))
                            ' holddbname is carried out of the reader loop so that RePararCositas
                            ' can act on it after the connection is closed.
                            HolDdBnaMe = dr.GetString("holddbname")

                            iRecover = True

                        End While
                        CONN.Close()

                    End Using
                End Using

                ' These steps run only when the read raised no exception, and they run even when
                ' no row was found. The pending migrations in holddbname run last, after formats
                ' and exchange rates are prepared.
                PrepararFormatosdePaises()
                ReCargarTasasdeCambio()
                RePararCositas(HolDdBnaMe)
                Return iRecover

            Catch ex As Exception
                ' Uses the legacy Err object, which holds the description and number of the caught
                ' exception.
                MessageBox.Show(Err.Description, "Error " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try
        End With
    End Function

    ''' <summary>
    ''' noptp is a list of step codes separated by "x". Example: "01x02" runs
    ''' MigrarCuentasxPagarAnteriores and then MigrarPassswordSettings; empty pieces and unknown
    ''' codes are ignored. An empty noptp exits before the column is cleared.
    ''' </summary>
    Public Sub RePararCositas(noptp As String)
        If noptp = "" Then Exit Sub
        Dim dSplit() As String = Split(noptp, "x", -1)
        Dim i As Integer
        For i = 0 To UBound(dSplit)
            Select Case dSplit(i)
                Case ""
                Case "01"
                    Call MigrarCuentasxPagarAnteriores()

                Case "02"
                    MigrarPassswordSettings()
            End Select
        Next

        ' Clears holddbname once the steps have run, so the same migrations are not run again at
        ' the next startup. The 3-second pause happens only when CrearVarios reports success.
        If CrearVarios("UPDATE fijos SET holddbname='' where hdecov=10", 0) Then
            Thread.Sleep(3000)
            i = i + 1

        End If
    End Sub

    ''' <summary>
    ''' Ensures an mlinea row exists for the type and code pair. Returns 1 when a nonempty name
    ''' already exists or the insert succeeds, and 0 otherwise. An existing row with an empty name
    ''' counts as missing, so an insert is attempted.
    ''' </summary>
    Friend Function CrearLineasyMarcas(itiopo As Short, lcodigo As Integer, llinea As String, lcodvinculo As Integer) As Short
        Dim wTraerFidCode As String = ""
        wTraerFidCode = DevolverDepartayMarcaSTR(itiopo, lcodigo)

        If wTraerFidCode <> "" Then Return 1

        ' Single quotes are removed from the name and the remainder is escaped before it is placed
        ' in the SQL text.
        Dim winsertcode1 = "INSERT INTO mlinea(ltipolinea,lcodigo,llinea,lcodigosub) VALUES(" & itiopo & "," & lcodigo & ",'" & MySqlHelper.EscapeString(Replace(llinea, "'", "")) & "'," & lcodvinculo & ");"
        If CrearVarios(winsertcode1, 1) Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns the highest lcodigo stored for type iSec. Nothing for an Integer is 0, so a
    ''' connection failure, an error or a type with no rows all give 0. MAX over no rows returns
    ''' NULL, whose empty text Val turns into 0.
    ''' </summary>
    Friend Function VerificarEstabilidadNumberDeparta(iSec As Short) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return Nothing
        End If
        Dim wCodAutoMarcas As String = "select max(lcodigo) as id from mlinea where ltipolinea=" & iSec & ";"
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = wCodAutoMarcas
        MyAdapter.SelectCommand = MyCommand
        Dim responseID As Integer = Nothing

        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                responseID = Val(MyData.Rows(0)(0).ToString)
            End If
            CN_Close(CoN)
            Return responseID

        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the name for the type and code pair in upper case. Returns an empty string when
    ''' there is no match, the connection fails or the query throws.
    ''' </summary>
    Friend Function DevolverDepartayMarcaSTR(itipo As Short, idcode As Integer) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim snoEsta = ""
            ' snoEsta is always empty here, so it adds nothing to the filter.
            Dim dSqlBus As String = "select llinea from mlinea where ltipolinea=" & itipo & " and lcodigo=" & idcode & snoEsta & ";"
            MyCommand.CommandText = dSqlBus
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim sDatareturn As String = ""
            If MyData.Rows.Count > 0 Then
                sDatareturn = MyData.Rows(0).Item("llinea").ToString.ToUpper
            End If
            CN_Close(CoN)
            Return sDatareturn
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverse lookup from a name to its code within a type. Matching is done by the database on
    ''' the escaped name, and 0 is returned when there is no match or a failure occurs.
    ''' </summary>
    Friend Function DevolverDepartayMarcaINT(itipo As Short, idcode As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return Nothing
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim dSqlBus As String = "select lcodigo from mlinea where ltipolinea=" & itipo & " and llinea='" & MySqlHelper.EscapeString(idcode) & "';"
            MyCommand.CommandText = dSqlBus
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim sDatareturn As Integer = 0
            If MyData.Rows.Count > 0 Then
                sDatareturn = Val(MyData.Rows(0).Item("lcodigo").ToString)
            End If
            CN_Close(CoN)
            Return sDatareturn
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' idorif chooses the key: 1 matches scodeint, 2 matches srif with its dashes removed, and any
    ''' other value matches sproid. Val turns non-numeric text into 0 for the numeric keys. Returns
    ''' an empty string when nothing matches.
    ''' </summary>
    Friend Function DevolverNombreProveedorSTR(bfind As String, idorif As Short) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return ""
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim dsSel As String = ""
            dsSel = " where sproid=" & Val(bfind) & ""
            If idorif = 1 Then
                dsSel = " where scodeint=" & Val(bfind) & ""
            ElseIf idorif = 2 Then
                ' Only the stored value loses its dashes. Example: a stored "A-12" matches a bfind
                ' of "A12" but not a bfind of "A-12".
                dsSel = " where replace(srif,'-','') ='" & MySqlHelper.EscapeString(bfind) & "'"
            End If
            Dim dSqlBus As String = "select snombre from proveedores" & dsSel & ";"
            MyCommand.CommandText = dSqlBus
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim sDatareturn As String = ""
            If MyData.Rows.Count > 0 Then
                sDatareturn = MyData.Rows(0).Item("snombre").ToString
            End If
            CN_Close(CoN)
            Return sDatareturn
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Finds a supplier id by exact name. When several suppliers share the name, the first row
    ''' returned is used; 0 is returned when nothing matches or the connection fails.
    ''' </summary>
    Friend Function DevolverIdProveedorINT(bfind As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim dsSel As String = ""
            dsSel = " where snombre='" & MySqlHelper.EscapeString(bfind) & "'"
            Dim dSqlBus As String = "select sproid from proveedores" & dsSel & ";"
            MyCommand.CommandText = dSqlBus
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim sDatareturn As Integer = 0
            If MyData.Rows.Count > 0 Then
                sDatareturn = Val(MyData.Rows(0).Item("sproid").ToString)
            End If
            CN_Close(CoN)
            Return CInt(sDatareturn)
        Catch ex As Exception
            CN_Close(CoN)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each argument is treated as a packed ARGB value passed to Color.FromArgb. Example: -16777216
    ''' (&amp;HFF000000) gives opaque black.
    ''' </summary>
    Public Sub Definecolor(alu1 As Integer, alu2 As Integer, alu3 As Integer)
        If IsNumeric(alu1) Then
            Dim newColor As Color = Color.FromArgb(alu1)
            MyColorDordaBex = newColor
        Else
            MyColorDordaBex = Color.DarkSlateGray
        End If

        If IsNumeric(alu2) Then
            Dim newColor As Color = Color.FromArgb(alu2)
            MyColorSpace = newColor
        Else
            MyColorSpace = Color.DarkGray
        End If

        If IsNumeric(alu3) Then
            Dim newColor As Color = Color.FromArgb(alu3)
            MyColorFontButDordaBex = newColor
        Else
            MyColorFontButDordaBex = Color.Yellow
        End If

    End Sub

    ''' <summary>
    ''' Runs the startup sequence. The program terminates if the version check or the settings load
    ''' fails; only after both succeed is the local configuration opened and the main window
    ''' updated.
    ''' </summary>
    Friend Sub ReinicioEmpresa()
        If VerificarVerDB() Then
            If CargarSetupValues() Then
                CONF_LOCAL_open()

            Else
                End
            End If

        Else
            End
        End If

        Main.UpdateHeres()
        ' MyColorDordaBex is set by Definecolor during CargarSetupValues, so this must follow the
        ' settings load.
        Main.ToolStrip1.BackColor = MyColorDordaBex
        Main.MainMenu1.BackColor = MyColorDordaBex

        MyFondoImagen(2)

        DisplayLCD(" Ver. 1.0.29", SoftName)

        ' When the MySQL path ends in "\MySQL\", the subfolder chosen by ApropiateMysqlVersions is
        ' appended to it.
        If Right(RutaMysqlS.ToString, 7) = "\MySQL\" Then
            RutaMysqlS.Append(ApropiateMysqlVersions(RutaMysqlS.ToString))
        End If

        HideLMenus(False)

        ' The result of the path and network permission check decides whether operations are
        ' locked. Module verification runs only when the check passes.
        If VerificarPermisosdeRutasyRed() = True Then
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If

        ' Any printer name whose first 16 characters are "Impresora Fiscal" starts the fiscal
        ' printer with that name and sets Pfiscal; every other name clears Pfiscal.
        If Left(ImpFact.ToString, 16) = "Impresora Fiscal" Then
            Dim wFiscal As New Fiscales
            wFiscal.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        Else
            Pfiscal = False
        End If

        ' The remote-server message is shown once in either case: here when LdemoX is 2, or in the
        ' Else branch otherwise. Only the Else branch calls Cobremos.
        If WhereIam AndAlso LdemoX = 2 Then
            MsgBox("¡Conectado Satisfactoriamente con Servidor Remoto!", MsgBoxStyle.Information, "Servidor: " & Ser_localHost)
        End If

        If LdemoX = 2 Then
            LimitedLMenus(False)

        Else
            If WhereIam Then
                MsgBox("¡Conectado Satisfactoriamente con Servidor Remoto!", MsgBoxStyle.Information, "Servidor: " & Ser_localHost)
            End If

            Cobremos()
        End If


        ' Clears the shift operator, station and cached user, so the title built below shows
        ' whatever OperadorDiariodeTurno holds once the calls in between have run.
        OperadorDiariodeTurno = ""
        EstacionDiarioTurno = ""
        UsuarioEnMemoriaTemporal = ""

        ' The Windows user name is kept only when NroInstancias is True.
        If NroInstancias = True Then
            UsuarioWin = System.Environment.UserName.ToString
        Else
            UsuarioWin = ""
        End If

        TipTon = False

        Dim frmx As New ParamOnlyDordaBex
        ' The activation check uses RifEmpresa, which CargarSetupValues filled earlier in this
        ' sequence. The menu caption reflects the result of that check.
        If frmx.YesIniciarParamDataD3All(RifEmpresa.ToString, True) Then
            Main.mnuactivarSofware.Text = "Acerca de.."
        Else
            Main.mnuactivarSofware.Text = "Activar Programa"
        End If

        Main.mnucomisiones.Text = MesoneroName.ToString
        ElprotoMilaloncito()

        Main.IniciaFlagData()
        ' Only the first 70 characters of the company name are placed in the window title.
        Main.Text = "Sistemas DordaBex - Hotel  Ver.  1.0.29  " & Left(NombreEmpresa.ToString, 70) & ".. Usuario: (" & OperadorDiariodeTurno & ").."

        ' Developer mode replaces the whole title, dropping both the company name and the
        ' operator.
        If ModoDeveloper = True Then
            MsgBox("¡Modo Desarrollador Activado!", MsgBoxStyle.Exclamation, "Programa en Modo de Pruebas")
            Main.Text = "Sistemas DordaBex - Hotel  Ver.  1.0.29  Modo Desarrollador Activado  "
        End If
    End Sub
End Module
