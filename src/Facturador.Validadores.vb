Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports DPFP.Capture
Imports DPFP
Imports Microsoft.Office.Interop
Imports zsoft.ZKFinger
Imports System.Data.OleDb

Imports DPFPDevNET

Partial Public Class Facturador
    Inherits System.Windows.Forms.Form

#Region "validadores"

    ''' <summary>
    ''' Hands the form's dbItems table and CostoContornos to ModMain.ListoItemsFin with the order
    ''' number Npedido, and returns that function's answer unchanged.
    ''' </summary>
    Private Function ListoItemsFin(ByVal Npedido As Integer) As Boolean
        Return ModMain.ListoItemsFin(dbItems, Npedido, CostoContornos)
    End Function

#End Region


End Class
