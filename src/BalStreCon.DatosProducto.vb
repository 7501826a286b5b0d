' Looks up one product by its code and returns a pipe-delimited text line with its description,
' department, department id, price and measure unit, or an empty string when the connection fails,
' no row matches or an error occurs. The price goes from the product's stored currency to the
' currency shown in lblmoneda, and tax is added when YesIva is False. The query reuses the
' form-level connection, command, adapter and table.
Option Explicit On

Imports System.IO.Ports
Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    Private Function Get_datos_bycode(ByVal bfind As String) As String
        Dim cade As String
        Dim m_moneda, _c_unidad As Integer
        Dim m_valorcambio, nvalorItem As Double

        ' A failed connection returns the same empty string as an unknown code, so callers cannot
        ' tell the two apart.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        End If

        MyData = New Data.DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pventa1, pdepaid, pmoneydif,pmedida,ptasac,piva" _
        & " FROM productos where pcode=@pcode;" 'se puede hacr con order by referencia or ..
        ' The command object is shared, so parameters left from an earlier query must be cleared
        ' before this one is bound.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            cade = ""
            If MyData.Rows.Count > 0 Then


                m_moneda = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                m_valorcambio = DevMonedaValorcambioInternaDBL(DevMonedaSTR(m_moneda))
                Dim ltasaXprod As Double = Reemplazardecimales(MyData.Rows(0).Item("ptasac").ToString)
                ' The product's own rate replaces the currency table rate only when per-product
                ' rates are switched on and the stored rate is positive.
                If SiTasaCambioxprod And ltasaXprod > 0 Then m_valorcambio = ltasaXprod

                nvalorItem = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString)
                nvalorItem = PriceInDifMoneyUPS(nvalorItem, m_valorcambio)
                If lblmoneda.Text <> Mone.ToString Then
                    Dim nmd As Integer = 0
                    ' Any label text that matches neither Monex1 nor Monex2 keeps nmd at 0.
                    If lblmoneda.Text = Monex1.ToString Then nmd = 1
                    If lblmoneda.Text = Monex2.ToString Then nmd = 2
                    nvalorItem = PriceInDifMoneyDownS(nvalorItem, DevMonedaValorcambioInternaDBL(DevMonedaSTR(nmd)))
                End If


                If YesIva = False Then
                    Dim tx As Double = DevTaxNowValorDbl(DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString)))
                    ' The tax rate becomes a multiplier by text: 16 formats as 16.00, the
                    ' separators are stripped to 1600, and Val("1.1600") gives 1.16; 5 gives
                    ' 05.00, then 1.0500.
                    nvalorItem = My_Formati(nvalorItem * Val("1." & Replace(Replace(Format(tx, "00.00"), ",", ""), ".", "")), decTot, 0)
                End If

                ' The double pipe leaves the fifth field empty, so the measure unit is the sixth
                ' field.
                cade = MyData.Rows(0).Item("pdescribe").ToString & "|" & _
                MyData.Rows(0).Item("pdepartamento").ToString & "|" & _
                MyData.Rows(0).Item("pdepaid").ToString & "|" & My_Formati(nvalorItem, decTot, 1) & "|" & _
                "|" & MyData.Rows(0).Item("pmedida").ToString
            End If

            ' The connection is closed on both the success and the exception path.
            CN_Close(CoN)
            Return cade
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try

    End Function
End Class
