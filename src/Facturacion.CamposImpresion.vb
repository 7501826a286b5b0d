' Declares the instance fields of the Facturacion class: string builders, doubles, fixed-size
' arrays and a constant Spanish notice. No methods appear here, so these fields hold state that
' lasts as long as the instance does.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Data.Common

Partial Public Class Facturacion

    Dim aleCMD As Short

    'Contenidos a imprimir 
    Dim det_pago1 As New System.Text.StringBuilder, clinti1 As New System.Text.StringBuilder, cii1 As New System.Text.StringBuilder, diri1 As New System.Text.StringBuilder, diri2 As New System.Text.StringBuilder, tili1 As New System.Text.StringBuilder, icorreo1 As New System.Text.StringBuilder, FechaEmite1 As New System.Text.StringBuilder, FechaVence1 As New System.Text.StringBuilder, FechaAfecta1 As New System.Text.StringBuilder, Lahora1 As New System.Text.StringBuilder, itipocon1 As New System.Text.StringBuilder, Vendedor1 As New System.Text.StringBuilder, MontosPagos1 As New System.Text.StringBuilder, NdetallesExtras As New System.Text.StringBuilder, NdocAfectado1 As New System.Text.StringBuilder, mensajeNuevo1 As New System.Text.StringBuilder, Transportes1 As New System.Text.StringBuilder
    ''' <summary>
    ''' Every builder is created along with the instance and starts empty.
    ''' </summary>
    Dim cajasbulticos1 As New System.Text.StringBuilder, MonedaSe As New System.Text.StringBuilder, CuponDesco As New System.Text.StringBuilder

    Dim clintiTercerosSTR As New System.Text.StringBuilder, ciiTercerosStr As New System.Text.StringBuilder
    Dim NserieLocal As New System.Text.StringBuilder

    Dim retIva As Double
    Dim retIslr As Double

    ''' <summary>
    ''' This field is given an explicit starting value of zero.
    ''' </summary>
    Dim LocalVmoneda1 As Double = 0

    Dim VarIstrD As New System.Text.StringBuilder
    Dim Cuufe1 As String = ""
    ''' <summary>
    ''' With no initializer this field is Nothing until it is assigned, whereas Cuufe1 starts as an
    ''' empty string.
    ''' </summary>
    Dim NlocalDoc1 As String
    Private supersquiba As Boolean = False
    ''' <summary>
    ''' A separate object is created for each Facturacion instance.
    ''' </summary>
    Dim esther As New Prod_listados
    Dim page1 As Integer
    ''' <summary>
    ''' An upper bound of 12 gives 13 slots, indexes 0 through 12, and both arrays have that same
    ''' length.
    ''' </summary>
    Dim iValorPagoMontos(12) As Double
    Dim iValorPagoDetalles(12) As String
    Dim Localcopias As Short = 0
    'MODULO DE DATOS DE LA IMPRESORA FISCAL 
    Friend Plt_Opciones(90) As Short, Plt_Datos(3) As String
    Dim ax As New CodigosBarraAll
    ''' <summary>
    ''' As a Const, this notice is fixed when compiled and cannot change at run time.
    ''' </summary>
    Private Const nmensajeterceros As String = "Este documento se emite de conformidad con lo dispuesto en el artículo 10 de la Ley de IVA."
End Class
