' Warns that storing an unprocessed quick sale needs supervisor authorization, then calls Seguro
' and returns HRespA.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports ZXing
Imports System.Drawing.Printing
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Private Function SalvarQuickSales() As Boolean
        ' Venta Rapida venta sin registrar
        MsgBox("¡Se necesita autoización para almacenar una Quick Sale (venta rápida) sin procesar!", MsgBoxStyle.Exclamation, "Solicite autorización del Supervisor")
        ' The request text passed with code 86 ends with the currency and the displayed sale
        ' total.
        Seguro(86, "Almacenar Quick Sale (venta Rapida) sin facturar por " & Mone.ToString & " " & lbltotalVenta.Text)
        ' HRespA is read only after Seguro returns.
        Return HRespA
    End Function

End Class
