Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports TfhkaNet
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbla2T As Label
    Friend WithEvents lbla1T As Label
    Friend WithEvents lblTotalNotaThirds As Label
    Friend WithEvents LblNombreTerceros As Label
    Friend WithEvents LblRifTerceros As Label
    Friend WithEvents lblidterceros As Label

    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so Slrow1, Slrow2 and Slrow3 are all
    ''' Integer and each starts at 0.
    ''' </summary>
    Private Slrow1, Slrow2, Slrow3 As Integer
    ''' <summary>
    ''' Totalfact, totalpag and CostoContornos are Double and start at 0 until assigned. Comparing
    ''' them for exact equality can fail after arithmetic because of binary rounding, e.g. 0.1 + 0.2
    ''' is not exactly 0.3.
    ''' </summary>
    Private Totalfact As Double
    Private totalpag As Double
    Private CostoContornos As Double

    Private Esther As New Prod_listados
    ''' <summary>
    ''' MotivoNota starts at 0 until assigned, so 0 is what the form holds before any value is set.
    ''' </summary>
    Private MotivoNota As Integer
    ''' <summary>
    ''' MostrarReconvertido starts False until code sets it.
    ''' </summary>
    Private MostrarReconvertido As Boolean
    ''' <summary>
    ''' The amounts and details of the payments in the printed payment slots (0 to 14), as
    ''' EsquemadePagoFacturar lays them out.
    ''' </summary>
    Private ElValorMontosDBL(14) As Double
    Private ElValorPagoDetallesSTR(14) As String
    ''' <summary>
    ''' Byte holds only 0 to 255 and starts at 0. With the default overflow checking, assigning or
    ''' computing a value outside that range raises an OverflowException instead of wrapping.
    ''' </summary>
    Private MetodoFacturaUNooDos As Byte

End Class
