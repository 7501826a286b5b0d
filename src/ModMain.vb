Imports TfhkaNet.IF
Imports InternosInst
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Reflection
Imports DTPDFiscalCOM
Imports System.IO
Imports System.Xml
Imports System.IO.Ports
Imports Vmaxcom
Imports System.Text
Imports System.Drawing.Printing
Module ModMain

#Region "Constantes Propiedades - Versions ActivationAbor"
    '************* Default VERSION ******************
    Friend Const SoftName As String = "Sistemas DordaBex - Hotel "
    Friend Const MyOwnCode As String = "7"
    Friend Const MyDBersion As Short = 66
    Friend Const MyDBersionLastUpdate As Short = 0
    Friend Const Publicity As String = " Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.softvendor.example"
    Friend Const NUnlookey As String = "<UNLOCK_KEY>"
    Friend Const Lomasnuevo As String = "http://www.softvendor.example/ve/productos/hotel_/last_modified10.html"
    Friend Const DateDefault As String = "1999-01-01"
    Friend Const Tidentifica As String = "Hotel"
    'Nro de identificacion de ERP en el Obj eventloger
    Friend Const TnFold As String = "Sede"
    'Constantes a Elaborar Ruta
    Friend Const TnDaBas As String = "DORDABEX_HOTL"
#End Region
#Region "Propiedades de Instalacion en Estacion modo de Trabajo y Rutas"
    Friend Const TnExplico As String = "\Sistemas DordaBex\DordaBex Hotel\"
    Friend Const Tnfileinfo As String = "Center\eLoad.ini"
    Friend WhereIam As Boolean
    Friend Const dataBback As String = "Htl7.sql"
    Friend lAZz As String
    Friend soy_sucursal As Boolean
    'Constantes que definen con que tipo de limitaciones Trabaja la Maquina
    Friend Ltrue As Boolean 'indica q esto aca se ejecuta o no XML

    'Cantidad de Modificaciones Aceptadas par demo
    Friend LdemoX As Byte
    ''' DEL SERV IMPORTANT LeeBack'
    Friend UsarBiometricFingerKey As Integer
    Friend UsarBiometricFingerKeyToMesoneros As Integer
    'Version del programa
    Friend Const Nmayor As String = "1"
    Friend Const Nminor As String = "0"
    Friend Const Nmrev As String = "29"
    Friend Const Nmdate As String = "03NV25"
    Friend Const localVert As String = "1.0.29"
    Friend SopDeclneNot As Boolean = False
    Friend ModoDeveloper As Boolean = False
#End Region
#Region "Propiedades Biometric and Configuration of Access"
    ''' <summary>
    ''' Replaced by the SERVER value of the chosen block, and forced to "LOCALHOST" when LdemoX = 2.
    ''' </summary>
    Friend Ser_localHost As String = "localhost"
    Friend SoyFacturadorPOSCaja As Byte = 1
    Friend LoclAllSystesms As Boolean = False
    ''' <summary>
    ''' Defaults kept unless the settings file supplies both a user and a password.
    ''' </summary>
    Friend UserDordaBexRoot As String = "<DB_ROOT_USER>"
    Friend PassDordaBexRoot As String = "<DB_ROOT_PASSWORD>"
#End Region
#Region "Major VERSION Propreties"

    ''' <summary>
    ''' Shared builders: clear them with Length = 0 before appending, or old text stays in front of
    ''' the new value.
    ''' </summary>
    Friend Suc_localHost As New StringBuilder 'Server Local
    Friend Suc_Global As New StringBuilder 'Server Glodbal
    Friend Suc_rutamain As New StringBuilder  'Ruta de sistema principal para las vistas de Facturas en Pos, que es capturada cuando
    'se especifica Default directoy
    Friend EmpFolder As String = "Sede\" 'Nombre de la Carpeta Sede de Multiempresa

    'Rutas de Directorios para Manejo de Programas (Constantes)
    Friend RutaMain As New StringBuilder
    Friend RoutInCloud As New StringBuilder 'Ruta Física del directorio de Dropbox u otro Cloud 
    Friend RutaLocal As New StringBuilder
    Friend RutaBackup As New StringBuilder
    Friend RutaMysqlS As New StringBuilder
    ''' <summary>
    ''' Default only. LeerInicio replaces it with DBASE plus the PATH4 value.
    ''' </summary>
    Friend DBGlobal As String = "DORDABEX_HOTL"

    'Ruta de Base de datos de Historial
    Friend DBHistory As New StringBuilder
#End Region
#Region "Strings Publicos Que identifican para Saber quien Es el"
    Friend NroInstancias As Boolean = False
    Friend YoSoy As String = ""
    Friend UsuarioWin As String = ""
    Friend UsuarioEnMemoriaTemporal As String = ""
    Friend Quien_es As String = ""
    Friend OperadorDiariodeTurno As String = ""
    Friend EstacionDiarioTurno As String = ""
    Friend Quien_esDiarioOper As String = ""
    Friend TipTon As Boolean = False
#End Region
#Region "Variables Publicas Para generar TASA DE IVA Tres Tasas"
    Friend Const Tasaiva1Const As Double = 16
    Friend Const Tasaiva2Const As Double = 8
    Friend Const Tasaiva3Const As Double = 31
    Friend CantLineasA As Integer 'Variable que guarda el cantidad de lineas que contiene el documento
    Friend CantColumnasA As Integer 'Variable que guarda el cantidad de Columnas que contiene el documento
    Friend AltoColumnasA As Integer 'Variable que guarda el tamaño de Fuente para imprimir documentos
    Friend CantLineasB As Integer 'Variable que guarda el cantidad de lineas que contiene el documento
    Friend CantColumnasB As Integer 'Variable que guarda el cantidad de Columnas que contiene el documento
    Friend AltoColumnasB As Integer 'Variable que guarda el tamaño de Fuente para imprimir documentos
    Friend AnchoEspacioB As Integer 'Variable que guarda el tamaño de Fuente para imprimir documentos
    ''''''
    Friend tmestcorta As Integer 'Tamaño de moneda en estaciones Cortas
    Friend tmestmedia As Integer 'Tamaño de moneda en estaciones Median
#End Region
#Region "Proiedades de Carga de Divisas"
    Friend MonedReserva As Integer 'Moneda de Reserva para Cargo de Divisas
    Friend TipMone1 As Short 'Tipo de Moneda 1
    Friend TipMone2 As Short  'Tipo de Moneda 2
    Friend TipMone3 As Short 'Tipo de Moneda 3
    Friend TipMone4 As Short 'Tipo de Moneda 4
    Friend TipMone5 As Short 'Tipo de Moneda 5
    ''''''''''''''''''''''''''
    Friend IlimiteCredit As Short
    Friend HValorcheckBalB As Short
    Friend HValorcheckBalC As Short
    Friend SucurYes As Short
    Friend FilialEYes As Short
    Friend Vmonexa1 As Double
    Friend Vmonexa2 As Double
    Friend Vmonexa3 As Double
    Friend Vmonexa4 As Double
    Friend Vmonexa5 As Double
    Friend Vmonexb1 As Double
    Friend Vmonexb2 As Double
    Friend Vmonexb3 As Double
    Friend Vmonexb4 As Double
    Friend Vmonexb5 As Double
    Friend VMaxsaldo1 As Double
    Friend VMaxsaldo2 As Double
#End Region
#Region "Parametros de Configuracion del Sistema"
    Friend HRespA As Boolean
    Friend LovenDen As Boolean
    Friend ObligaMes As Boolean
    Friend MyCodeCountry As Short
    Friend MyContribuyentE As Short
    Friend IsContribuyente As Boolean
    Friend IsAgenteRetIva As Boolean
    Friend Iva1 As Double
    Friend Iva2 As Double
    Friend Iva3 As Double
    Friend Unidadtributaria As Double
    Friend d10 As Double
    Friend Max_des As Double
    Friend MeRetienenIVA As Double
    Friend MdescU As Boolean
    Friend YesIva As Boolean
    Friend YesF7 As Boolean
    Friend SiNoF2Ventas As Boolean
    Friend SiNoF4ventas As Boolean
    Friend YesMes As Boolean
    Friend YesBar As Boolean
    Friend YesDeliv As Boolean
    Friend PredBs2 As Boolean
    Friend ClaveParaPrefactura As Boolean
    Friend EnvMail As Boolean
    Friend EnvMail1 As Boolean
    Friend EnvMail2 As Boolean
    Friend prohibirfact As Boolean
    Friend exigecontrolN As Boolean
    Friend NoPedirCard As Boolean
    Friend impfindia As Boolean
    Friend DesactivarCTRS As Boolean
    Friend claveendday As Boolean
    Friend WhitoutSafe As Boolean
    Friend YesSavePedid As Boolean
    Friend claveBeginDay As Boolean
    Friend StartEmpresa As Boolean
    Friend NoBiometricHere As Boolean
    Friend SinImp As Boolean
    Friend PertToMOvePlaces As Boolean
    Friend SiGroupMathProdutcs As Boolean
    Friend YesCupon As Boolean
    Friend UsingDigInvoice As Boolean
    Friend ParkCrlMdl As Boolean
    Friend ExigeAbonoinchkIN As Boolean
    Friend KeepPortFPOpen As Boolean
    Friend NotAliniciar As Boolean
    Friend ComandasSoloAlfacturar As Boolean
    Friend ManejaLicores As Boolean
    Friend TiendaVirtualYes As Boolean
    Friend SiDifPriceXCaja As Boolean
    Friend ClaveAplicarCompra As Boolean
    Friend AplicarCompraalFinalizar As Boolean
    Friend SiTasaCambioxprod As Boolean
    Friend lockerrorinventa As Boolean
    Friend KeyToFactaCredit As Boolean
    Friend VenderSinExiste As Boolean
    Friend BiometroMesaReemplacINT As Boolean
    Friend HcheckBalB As Boolean
    Friend HcheckBalC As Boolean
    Friend OtraMonedaFac As Boolean
    Friend GuiaObli As Boolean
    Friend KeyVueltoCambio As Boolean
    Friend FctToCheckIn As Boolean
    Friend DoNotLockHabToReserv As Boolean
    Friend PermiteSMS As Boolean
    Friend ExigirRefrenciaINDocs As Boolean
    Friend PvpEnOtraMOneda As Boolean
    Friend decTot As Short
    Friend SiComandas As Short
    Friend CuentasEnDivisasShort As Short
    Friend NFacturaGeneral As String
    Friend NCreditoGeneral As String
    Friend NGuiaDespacho As String
    Friend NDebitogeneral As String
    Friend NControlft As String
    Friend NNotadeEntrega As String
    Friend NreciboX As String
    Friend SerieNroUniqueA As String
    Friend SerieNroUniqueB As String
    Friend Pfiscal As Boolean
    Friend PFNerror As Boolean
    Friend Fis1 As Boolean
    Friend Fis2 As Boolean
    Friend Fis3 As Boolean
    Friend Fis4 As Boolean
    Friend Fis5 As Boolean
    Friend Fis8 As Boolean
    Friend SIcodigobarra As Boolean
    Friend SItipCodBar As Integer
    Friend hCodiBool As Boolean
    Friend codiDesde As Short
    Friend CodiHasta As Short
    Friend PesoDesde As Short
    Friend PesoHasta As Short
    Friend CodPartfis As Short
    Friend hCodiBoolQR As Boolean
    Friend codiDesdeQR As Short
    Friend CodiHastaQR As Short
    Friend PesoDesdeQR As Short
    Friend PesoHastaQR As Short
    Friend Hbaldesglose As Boolean
    Friend SobreGiroMax As Short
    Friend DevItemsYes As Short
    Friend SiPlainTextVP As Short
    Friend lremotaBool As Boolean
    Friend NcopiasFacturasAlterna As Integer
    Friend Ncopias1 As Integer
    Friend Ncopias2 As Integer
    Friend NroCopiasGuia As Integer
    Friend NcopiasRemote As Integer
    Friend NroCopiasTraslado As Integer
    Friend eDec As Boolean
    Friend ModVpos As Integer
#End Region
#Region "Datos de la Empresa, IGV, Tasa, Mensaje en las Facturas"
    Friend NombreEmpresa As New StringBuilder
    Friend RifEmpresa As New StringBuilder
    Friend DirEmpresa As New StringBuilder
    Friend TelEmpresa As New StringBuilder
    'Mensaje Entre Facturas
    Friend mensajeOtro As New StringBuilder
    Friend MensajeEnFacturayNotas As New StringBuilder
    Friend mensajePre As New StringBuilder
    Friend MensajeGuiaDespacho As New StringBuilder
    Friend fantasia As New StringBuilder
    Friend MensajeInAlldocsFiscales As New StringBuilder
    Friend MensajeINAlldocs As New StringBuilder
    Friend FisMsgDynamic As New StringBuilder
    Friend stimeinoutel As New StringBuilder
    Friend FraudeRif As New StringBuilder
    Friend IDpais As New StringBuilder
    Friend IVApais As New StringBuilder
    Friend NombrePais As New StringBuilder
    Friend MoneSimb As New StringBuilder
    Friend HuellasTipo As New StringBuilder
    Friend DocSTR As New StringBuilder
    Friend ClienteSTR As New StringBuilder
    Friend PalabraBase As New StringBuilder 'Cuando se clona base debe cambiar DEL SERV IMPORTANT
    'LeeBack'
    Friend MesoneroName As New StringBuilder
    Friend Mone As New StringBuilder
    Friend Monex1 As New StringBuilder
    Friend Monex2 As New StringBuilder
    Friend Monex3 As New StringBuilder
    Friend Monex4 As New StringBuilder
    Friend Monex5 As New StringBuilder
#End Region
#Region "Datos Regionales Varios"
    '#Public Y CODIGO PAIS DEL Telefono al que marcar'
    Friend CodigoCountryMain As Integer = 862
#End Region
#Region "Constantes Publicas para Impresoras Fiscales"
    Friend NdataPrintIPFollow As New StringBuilder
    Friend SerialMaquinaN As New StringBuilder
    Friend Pfdate As New StringBuilder
    Friend pftime As New StringBuilder
    Friend Hoyes As New StringBuilder
    Friend AhoraEs As New StringBuilder
    Friend PFpuerto As New StringBuilder
    Friend GavPuerto As New StringBuilder
    Friend GavTipo As New StringBuilder
    Friend DisPuerto As New StringBuilder
    Friend DisTipo As New StringBuilder
    Friend NBackTimeComp As Byte = 17
    Friend NBackYesHere1 As Boolean = True
    Friend NBackFullYesHere1 As Boolean = True
    '###### Nueva propiedad ImpresoraFiscal COM ###################'
    Friend Impr_thfka As New TfhkaNet.IF.VE.Tfhka
    ''' <summary>
    ''' Stays Nothing until a port is assigned, so callers must check it before use.
    ''' </summary>
    Friend PuertoFiscalPrinter As SerialPort = Nothing
    Friend Dfiscal As New DFiscalCOM.DFiscalCOMClass
    Friend DTPDfiscal As New DTPDFiscalCOMClass
#End Region
#Region "Constantes Propiedades Cantidad de Mesas y Barras"
    Friend MaxMesas As Integer = 20 'Cantidad de Mesas
    Friend MaxBarras As Integer = 20 'Cantidad de Barras
    Friend MaxDelivery As Integer = 10 'Cantidad de Mesas para Take away
    Friend MaxQuickSale As Integer = 8 'Cantidad de Mesas para Quick sale
#End Region
#Region "Constantes Publicas Para Balanza electronica"
    Friend BalPuerto As New StringBuilder 'Puerto de la Balanza
    Friend BalTipo As New StringBuilder 'Tipo de Balanza en uso
    Friend Answer_bal As New StringBuilder
    Friend DesgloseMainSer_bal As New StringBuilder 'Mientras define si es cliente o servidor
    Friend DesgloseMainDatabase_bal As New StringBuilder 'Mientras define si es cliente o servidor
    Friend DesgloseMainPassRoot_bal As New StringBuilder 'Mientras define si es cliente o servidor
#End Region
#Region "Constantes Propiedades y datos de Puertos y conexiones"
    Friend ImpFact As New StringBuilder
    Friend ImpGuia As New StringBuilder
    Friend ImpGuiatr As New StringBuilder
    Friend ImpPedi As New StringBuilder
    Friend ImpPres As New StringBuilder
    Friend ImpNpre As New StringBuilder
    Friend ImpReci As New StringBuilder
    Friend ImpOrdenServicio As New StringBuilder
    Friend LTipoFactuRemoto As New StringBuilder
    Friend Limpreremota As New StringBuilder
    Friend EstacionLocalPredefinida As New StringBuilder
    '''Impresora Alterna Principal'''
    Friend ImpFactAlternative As New StringBuilder
    Friend tipoFactAlternative As New StringBuilder
    Friend PFpuertoAlterno As New StringBuilder
    Friend NdataPrintIPFollowAlterna As New StringBuilder
    '''''''''''''''''''''''''''''
    ''EMAIL PARCEL''        
    Friend ParamEmailSends As New StringBuilder
    '' Número Impresora Facturas 80mm Publica ''
    Friend tipoFact As New StringBuilder
    Friend tipoguia As New StringBuilder
    Friend tipoPres As New StringBuilder
    Friend tipoguiaTr As New StringBuilder
    Friend tipoPedi As New StringBuilder
    Friend tipoRemo As New StringBuilder
    Friend tipoRecibo As New StringBuilder
    Friend TipoOrdenServicio As New StringBuilder
    Friend TipoOrdenCompra As New StringBuilder
    Friend TipoImpMOnitoreo1 As New StringBuilder
    Friend TipoImpMOnitoreo2 As New StringBuilder
    Friend LaImpA As New StringBuilder
    Friend LaImpB As New StringBuilder
    Friend LaImpC As New StringBuilder
    Friend LaImpD As New StringBuilder
    Friend LaImpE As New StringBuilder
    Friend LaImpF As New StringBuilder
    Friend LaImpG As New StringBuilder
    Friend LaImpH As New StringBuilder
    Friend LaImpI As New StringBuilder
    Friend LaImpJ As New StringBuilder
    Friend TipModelCMD As New StringBuilder
    ''' <summary>
    ''' VB arrays are declared by upper bound, so each of these holds 11 values, indices 0 to 10.
    ''' </summary>
    Friend PrinterMOnitor1(10) As Short
    Friend PrinterMOnitor2(10) As Short
    Friend CharacterSeparadorBalQr As String = ""
    Friend RutaPlusFromFilesCSV As New StringBuilder
    'Recibo'
    Friend ImpPreFactura As New StringBuilder
    Friend VipNameArea As New StringBuilder
#End Region
#Region "Propiedades Varias"
    Friend toton As Boolean = False
    Friend NMerchantParam As New StringBuilder
    Friend Ndatamerchant As New StringBuilder

    'COLORES 3XD'
    Friend MyColorDordaBex As System.Drawing.Color = System.Drawing.Color.DarkSlateGray
    Friend MyColorSpace As System.Drawing.Color = System.Drawing.Color.DarkSlateGray
    Friend MyColorFontButDordaBex As System.Drawing.Color = System.Drawing.Color.Yellow

    'Particular global para funcion DiPr
    Friend continuar As Boolean = False
    Private AquiCopiasParam As New StringBuilder
    Friend DFactureAnswerSTR As New StringBuilder
    'TRABAJO DE ROBOTS CON FINGER 1x1Digital
    Friend ModoRobot As Byte = 0
    Friend NombreEquipoDEfaultLocal As String = ""
#End Region
#Region "Lectura e Instalacion"

    ''' Leer Parametros Iniciales '''
    Friend Function LeerInicio() As Boolean

        ' RutaLocal must already be set and end in "\" because the file name is appended directly.
        ' A missing or unreadable file returns False and no setting is changed.
        Dim Ruta As String = RutaLocal.ToString & Tnfileinfo
        If Not My.Computer.FileSystem.FileExists(Ruta) Then
            Return False
        End If
        'Recoge el Resto de los Datos
        Dim Texto As New StringBuilder
        Texto.Length = 0
        Dim Vt() As String
        Try
            ' File number 1 is used for the read. The Catch closes it as well, so the number is
            ' released even when a line fails to read.
            FileOpen(1, Ruta, OpenMode.Input)
            Do While Not EOF(1)
                Dim t As String = Trim(LineInput(1))
                ' Lines starting with "//" and blank lines are skipped, so they never shift the
                ' field indexes of a block.
                If Left$(t, 2) <> "//" Then
                    If t <> "" Then
                        ' The closing marker is kept as is so Split can cut the text into blocks.
                        ' Every other line loses its first character and gets the "/~/" field
                        ' separator, e.g. "xNAME=A" becomes "NAME=A/~/".
                        If t = "[/EMP]" Then
                            Texto.Append(t)
                        Else
                            Texto.Append(Mid$(t, 2) & "/~/")
                        End If
                    End If
                End If

            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
        ' Each block ends at its "[/EMP]" marker, so text after the last marker lands in the final
        ' element. The loop below stops one element short to skip it. With no marker at all, Vt
        ' has one element, the loop does not run, Y stays 0 and Vt(0) is still used.
        Vt = Split(Trim(Texto.ToString), "[/EMP]")
        'Evalua Valores para que Default Directory coloque como Localhost y Numero Menor de Multiempresas

        Dim Y As Integer = 0
        Dim EntrY As Integer = 0

        Dim forend As Integer = UBound(Vt) - 1
        For X As Integer = 0 To forend
            If Trim(Vt(X)) <> "" Then
                Dim VDatos() As String = Split(Vt(X), "/~/")
                'Para saber quien es el que Tiene Prioridad
                If UBound(VDatos) > 13 Then
                    If Val(Replace(VDatos(9), "PREF=", "")) = 1 Then
                        Y = X
                    End If
                End If
            End If
        Next
        'Partiendo del que Tiene Prioridad lo busca en el resto de los Get

        Dim Cifrado As New Correo
        Dim Relleno As String = "/~//~/"

        Dim VDat() As String = Split(Vt(Y) & Relleno, "/~/")
        If UBound(VDat) > 13 Then
            ' Values are matched by position, not by key. The Replace calls only strip the prefix,
            ' so a block with its lines in another order feeds the wrong parameters.
            AsiggDats(Replace(VDat(1), "NAME=", ""), Replace(VDat(3), "SERVER=", ""),
                      Replace(VDat(4), "DBASE=", ""), Replace(VDat(10), "PATH4=", ""),
                      Cifrado.DesEncriptarCadena(Replace(VDat(5), "PASSDB=", "")),
                      Replace(VDat(6), "PATH1=", ""), Replace(VDat(11), "PATH5=", ""),
                      Replace(VDat(7), "PATH2=", ""), Replace(VDat(8), "PATH3=", ""),
                      Replace(VDat(12), "PATH6=", ""), Val(Replace(VDat(13), "TASK=", "")),
                      Val(Replace(VDat(2), "TYPE=", "")), Cifrado.DesEncriptarCadena(Replace(VDat(14), "UDBMN=", "")),
                      Cifrado.DesEncriptarCadena(Replace(VDat(15), "PSDBM=", "")), Replace(VDat(16), "PDFRE=", ""))
        End If
        ' True only means the file was read. If the chosen block has 13 fields or fewer, AsiggDats
        ' is not called and every setting keeps its previous value.
        Return True

    End Function

    ''' <summary>
    ''' Parameter order here must match the call in LeerInicio, which passes DBASE then PATH4,
    ''' PASSDB before PATH1, and TASK and TYPE as numbers.
    ''' </summary>
    Private Sub AsiggDats(ByVal Nfantasi1 As String, ByVal Nserver1 As String, ByVal Ndb1 As String,
                         ByVal Nnumdb1 As String, ByVal Npass1 As String, ByVal NrMain As String,
                         ByVal NrmainFolerNUm As String, ByVal Nrbackup1 As String, ByVal Nrmsyql1 As String, ByVal Nrcloudd1 As String,
                         ByVal Nmtask1 As Short, ByVal Nwhereser1 As Short, ByVal Nusermain As String, ByVal NpassMain As String,
                         ByVal Nfreenow As String)
        'Mientras listado paquete trae valores correspondientes al familiar anterior, lo que sigue se usara para la instalacion
        fantasia.Length = 0
        fantasia.Append(Nfantasi1)

        Ser_localHost = Nserver1
        ' The database name is DBASE with the PATH4 value appended, e.g. DBASE=DORDABEX_HOTL and
        ' PATH4=2 give DORDABEX_HOTL2.
        DBGlobal = Ndb1 & Nnumdb1

        ' These builders are shared by the whole program and are emptied first, so a second call
        ' replaces the paths instead of adding to them.
        RutaMain.Length = 0
        RutaMain.Append(NrMain)
        RutaBackup.Length = 0
        RutaBackup.Append(Nrbackup1)
        RutaMysqlS.Length = 0
        RutaMysqlS.Append(Nrmsyql1)
        RoutInCloud.Length = 0
        RoutInCloud.Append(Nrcloudd1)
        ' Company folder from the PATH5 value, e.g. 3 gives "Sede3\". VerificarINtegrity moves old
        ' folders into this one, so this assignment must run first.
        EmpFolder = TnFold & NrmainFolerNUm & "\"

        NroInstancias = False
        ' Any TASK value above zero turns NroInstancias on, and a Val of an empty field gives 0,
        ' which leaves it off.
        If Nmtask1 > 0 Then NroInstancias = True
        ' Only TYPE=2 sets WhereIam; any other value, including an empty field, clears it.
        If Nwhereser1 = 2 Then
            WhereIam = True
        Else : WhereIam = False
        End If
        ' A trailing "\" is enforced because other paths and file names are joined to these values
        ' without a separator.
        If Right$(RutaMain.ToString, 1) <> "\" Then
            RutaMain.Append("\")
        End If
        If Right$(RutaBackup.ToString, 1) <> "\" Then
            RutaBackup.Append("\")
        End If

        If Right$(RutaMysqlS.ToString, 1) <> "\" Then
            RutaMysqlS.Append("\")
        End If

        ' An empty cloud path stays empty rather than becoming "\", which would point at the root
        ' of the current drive.
        If RoutInCloud.ToString <> "" And Right$(RoutInCloud.ToString, 1) <> "\" Then
            RoutInCloud.Append("\")
        End If

        'Si Se dice lo contrario actualiza datos de Usuario y Pass DordaBex Root
        If Nusermain <> "" And NpassMain <> "" Then
            UserDordaBexRoot = Nusermain
            PassDordaBexRoot = NpassMain
        End If

        ' This check runs last on purpose: with LdemoX = 2 it overrides the server, WhereIam and
        ' NroInstancias taken from the file.
        If LdemoX = 2 Then
            Ser_localHost = "LOCALHOST"
            WhereIam = False
            NroInstancias = False
        End If

    End Sub

    'Copiar Carpeta de DataBase a la Carpeta del Cliente
    Private Sub VerificarINtegrity()
        ' The move starts only when a "Ventas" folder still sits at the root of RutaLocal. Ventas
        ' is moved last, so after it goes the migration does not start again. If an earlier move
        ' throws, Ventas stays and the rest is retried on the next run; the error is shown.
        If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Ventas") Then
            Try
                MsgBox("¡Se Migrará una gran cantidad de Archivos, durante este proceso puede" & vbNewLine _
                    & "que el equipo No responda, tenga Paciencia!", MsgBoxStyle.Information, "Moviendo directorio")

                'Reorganizar Carpeta Clientes
                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Clientes\") Then
                    ' With overwrite set to True, folders are merged into an existing destination
                    ' and same-named files there are replaced.
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Clientes\",
                                                         RutaLocal.ToString & EmpFolder & "Clientes\", True)
                End If
                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Cuentas\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Cuentas",
                                                         RutaLocal.ToString & EmpFolder & "Cuentas\", True)
                End If

                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Servicios\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Servicios",
                                                         RutaLocal.ToString & EmpFolder & "Servicios\", True)
                End If
                'Respaldar Carpetas de Clientes y Cuentas
                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "RCust\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "RCust",
                                                         RutaLocal.ToString & EmpFolder & "RCust\", True)
                End If
                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Data\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Data",
                                                         RutaLocal.ToString & EmpFolder & "Data\", True)
                End If

                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Presupuestos\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Presupuestos",
                                                         RutaLocal.ToString & EmpFolder & "Presupuestos\", True)
                End If
                If My.Computer.FileSystem.DirectoryExists(RutaLocal.ToString & "Ventas\") Then
                    My.Computer.FileSystem.MoveDirectory(RutaLocal.ToString & "Ventas",
                                                         RutaLocal.ToString & EmpFolder & "Ventas\", True)
                End If
            Catch ex As Exception
                MsgBox("¡No se pudo completar la migración de directorios!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Moviendo directorio")
            End Try
        End If
    End Sub
#End Region
#Region "Derechos de Escritura Local y Red Para Productos"
    'Verificación de Rutas'
    Friend Function VerificarPermisosdeRutasyRed() As Boolean

        'Ruta del programa principal

        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString) = False Then
            ' SystemModal keeps this message above other windows so it is seen before startup
            ' stops.
            MsgBox("¡La Ruta principal del programa es incorrecta o No Existe!" & vbNewLine & RutaMain.ToString, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal, "Ruta del programa Incorrecta")
            Return False
        End If
        ' If this check fails, End stops the whole application at once, right after the message is
        ' closed.
        If Not Working_Local() Then
            MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbNewLine & "¡Debe ejecutar este programa como Administrador!")
            End
            Return False
        End If
        ' Read and write access is checked on the main program path itself, after its existence
        ' was confirmed above.
        If Not Working_StNetworks(RutaMain.ToString) Then
            MsgBox("¡No tiene permisos de Lectura y Escritura en la Ruta Principal Especificada!" & vbNewLine _
                   & "¡Verifique los permisos de Archivos Compartidos en el Servidor¡", MsgBoxStyle.Exclamation, "Permiso denegado de Escritura")
            Return False
        End If
        Return True
    End Function
    Friend Function Working_Local() As Boolean
        Dim Permisos As New VlocinfNK
        If (Permisos).CheckRutaWrite Then
            ' Both conditions are needed: the VlocinfNK check and read/write access on RutaLocal.
            If Working_StNetworks(RutaLocal.ToString) Then
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If
    End Function
#End Region




End Module
