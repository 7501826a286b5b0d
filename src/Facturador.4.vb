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

    Private Function ListoItemsFin(ByVal Npedido As Integer) As Boolean

        Dim SINV As New Stock

        Dim intI As Integer

        Dim dbCantCom As Double = 0
        Dim dbTotalServicios As Double = 0
        Dim intCant As Double = 0

        For intNU = 0 To dbItems.Rows.Count - 1
            ' This is the line value less dbCantCom percent of it. For example, 200 with 10 gives
            ' 180.
            dbTotalServicios = (dbItems.Item(4, intNU).Value - ((dbItems.Item(4, intNU).Value * dbCantCom) / 100))
            intCant = 0
            If IsNumeric(dbItems.Item(9, intNU).Value) Then
                ' This quantity is used only in the error text and stays 0 when not numeric.
                intCant = My_Formati((dbItems.Item(9, intNU).Value), decTot)

            End If
            Dim IntSet As Integer = 0
            ' Column 8 selects how the row is posted: 1 is a combo, 4 a service, 5 a service
            ' report, and anything else a stock sale. Val turns non-numeric text into 0, so such
            ' rows are posted as stock sales.
            Select Case CShort(Val(dbItems.Item(8, intNU).Value))
                Case 1
                    IntSet = SINV.Set_Combo_Vender(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), NFacturaGeneral, 1, Npedido)
                    If IntSet = 1 Then
                        ' Contour cost is added only after the sale reports 1, so failed rows add
                        ' nothing.
                        CostoContornos += Vende_ContorneaR(dbItems, intNU, Npedido)
                    Else
                        intI = intI + 1
                    End If
                Case 4
                    Select Case UCase(dbItems.Item(1, intNU).Value)
                        Case "SERVICIO"  'Si esta instalada la clase que genera las comisiones de servicios el sistema trabajara con esas opciones
                            Dim TaxOk As Double
                            Dim TaxVer As Double
                            TaxOk = DevTaxNowValorDbl(dbItems.Item(5, intNU).Value)
                            ' The tax is the line amount times the rate over 100. For example, 200
                            ' at 16 gives 32.
                            TaxVer = (dbTotalServicios * TaxOk) / 100
                            IntSet = SINV.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbItems.Item(1, intNU).Value, dbItems.Item(2, intNU).Value, "Venta", NFacturaGeneral, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), 0, My_Formati(TaxVer, decTot))
                        Case Else   'De lo contrario sera con el metodo normal de venta
                            IntSet = SINV.Set_VenderIServicios(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, NFacturaGeneral, My_Formati(dbTotalServicios, decTot), Npedido)
                    End Select
                    If IntSet <> 1 Then
                        intI = intI + 1
                    End If
                Case 5
                    Dim TaxOk As Double
                    Dim TaxVer As Double
                    TaxOk = DevTaxNowValorDbl(dbItems.Item(5, intNU).Value)
                    TaxVer = (dbTotalServicios * TaxOk) / 100
                    IntSet = SINV.Reportar_ServiciosCtrls(Main.lblfecaja.Text, dbItems.Item(1, intNU).Value, dbItems.Item(2, intNU).Value, "Venta", NFacturaGeneral, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), 0, My_Formati(TaxVer, decTot))


                    If IntSet <> 1 Then
                        intI = intI + 1
                    End If
                Case Else
                    '--------Reportar Venta
                    IntSet = SINV.Set_Vender(dbItems.Item(1, intNU).Value, dbItems.Item(0, intNU).Value, My_Formati(dbTotalServicios, decTot), NFacturaGeneral, 1, Npedido)

                    If IntSet = 1 Then
                        CostoContornos += Vende_ContorneaR(dbItems, intNU, Npedido)
                    Else
                        intI = intI + 1
                    End If
            End Select




            If intI > 0 Then
                Errores_locales(0, "No se proceso la salida de inventario", "En " & dbItems.Item(1, intNU).Value & "-" & dbItems.Item(0, intNU).Value & "-" & My_Formati(dbTotalServicios, decTot) & "-" & intCant)
            End If
        Next

        ' One failed row makes the result False, but the loop still posts every other row.
        If intI > 0 Then
            ListoItemsFin = False
        Else
            ListoItemsFin = True
        End If

    End Function

#End Region


End Class
