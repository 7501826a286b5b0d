' Prints two non-fiscal slips on the fiscal printer: a delivery dispatch slip built from a
' pre-bill grid, and a tip receipt. Both methods follow the same order: BIO_Iniciopts first, then
' text lines sent through SendCmdToLast with "80$" for the title, "800" for body lines and "810"
' last, then BIO_Closeport. Only the title result and the result of the final "810" command are
' checked. Any exception inside the Try calls BIO_CancelTR and returns False.
Imports System.Text
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports PrtFiscal_DevPrSeElgin
Imports System.Drawing
Imports System.Web
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports System.Security.Cryptography


Partial Public Class FiscalPrinters_TheFactory

#Region "Bio-D0025 "
    ''' <summary>
    ''' detalles is split on "|" and fields 0 (receiver), 2 (address) and 3 (dispatcher) are read,
    ''' so it needs at least four fields; fewer raise an index error that ends in the Catch. isizes
    ''' must be at least 24, because StrDup(isizes - 24) and Space(isizes - 14) throw on negative
    ''' counts. Returns True only when the title and the final "810" command both succeed.
    ''' </summary>
    Friend Function BIO_Delivery(detalles As String, Obji As Object, Totalapagar As Double, fechaemite As String, isizes As Integer) As Boolean
        ' detalles  arrays de datos  de delivery separados por "|"
        ' Obji datagrid (G_Precuenta ) con la venta enviada en delivery 
        ' Totalapagar total fudo en $
        ' fechaemite fecha de emision
        ' isizes ancho de papel de impresora
        BIO_Iniciopts()
        ' This cast runs before the Try, so an Obji that is not a DataGridView throws to the
        ' caller after BIO_Iniciopts has already run.
        Dim detallesproductos As DataGridView = Obji
        Dim xcadena As New StringBuilder
        '=================================================================
        Dim pasox As Boolean = False
        '=================================================================
        Try
            Dim SubDetalles As String() = Split(detalles, "|")
            '--------------------------------------------------------------------------------------------------------------
            pasox = SendCmdToLast("80$" & Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes), 50)
            ' If the title line fails, the port is closed and nothing else is sent.
            If pasox = False Then
                BIO_Closeport()
                Return False
            End If


            ' Each body call overwrites pasox, so a failed line here does not stop printing and is
            ' not reported.
            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            pasox = SendCmdToLast("800" & Left(" Fecha: " & fechaemite, isizes), 50)
            ' "hh:mm tt" gives a 12-hour time with AM/PM marker, for example 03:45 PM.
            pasox = SendCmdToLast("800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes), 50)
            pasox = SendCmdToLast("800" & Left("Recibe: " & SubDetalles(0), isizes), 50)
            ' "Recibe: " is 8 characters. With isizes 40, a name longer than 32 characters gets a
            ' second line starting at character 33.
            If SubDetalles(0).Length > isizes - 8 Then
                pasox = SendCmdToLast("800" & Mid(SubDetalles(0), isizes - 7, isizes), 50)
            End If
            pasox = SendCmdToLast("800" & Left("Despachar en: " & SubDetalles(2), isizes), 50)
            ' "Despachar en: " is 14 characters. With isizes 40, the address continues from
            ' character 27 and then from character 67, so it prints on at most three lines.
            If SubDetalles(2).Length > isizes - 14 Then
                pasox = SendCmdToLast("800" & Mid(SubDetalles(2), isizes - 13, isizes), 50)
            End If
            If SubDetalles(2).Length > isizes - 14 + isizes Then
                pasox = SendCmdToLast("800" & Mid(SubDetalles(2), isizes - 13 + isizes, isizes), 50)
            End If
            '-------------------------------------------------------------------------------------------
            ' lista de los productos 
            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            pasox = SendCmdToLast("800" & Left("[- Productos Despachados en Pedido -]", isizes), 50)
            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            For y = 0 To detallesproductos.Rows.Count - 1
                ' Column 0 and column 2 are joined by "-" and padded with isizes - 14 spaces, then
                ' Left trims to isizes. At width 40, "12-Pizza" plus 26 spaces gives 34
                ' characters, while a longer description is cut at 40.
                pasox = SendCmdToLast("800" & Left(detallesproductos.Item(0, y).Value & "-" & detallesproductos.Item(2, y).Value & Space(isizes - 14), isizes), 50)
                ' Columns 12, 13 and 14 each hold an optional extra, and each non-empty cell
                ' prints one "*** " line.
                If detallesproductos.Item(12, y).Value <> "" Then
                    ' Appending "|" guarantees element 1 exists: "A|Sin cebolla" prints "Sin
                    ' cebolla", and a value with no "|" prints "*** " alone. The text is capped at
                    ' 40 characters whatever isizes is.
                    Dim SubDetallesextras As String() = Split(detallesproductos.Item(12, y).Value & "|", "|")
                    pasox = SendCmdToLast("800" & "*** " & Left(SubDetallesextras(1), 40), 50)
                End If
                If detallesproductos.Item(13, y).Value <> "" Then
                    Dim SubDetallesextras As String() = Split(detallesproductos.Item(13, y).Value & "|", "|")
                    pasox = SendCmdToLast("800" & "*** " & Left(SubDetallesextras(1), 40), 50)
                End If
                If detallesproductos.Item(14, y).Value <> "" Then
                    Dim SubDetallesextras As String() = Split(detallesproductos.Item(14, y).Value & "|", "|")
                    pasox = SendCmdToLast("800" & "*** " & Left(SubDetallesextras(1), 40), 50)
                End If
            Next
            '-------------------------------------------------------------------------------------------
            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ' Totalapagar uses the default Double-to-string conversion, so 12.5 prints as "12.5"
            ' with no fixed decimals.
            pasox = SendCmdToLast("800" & Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes), 50)
            ' "Costo del Despacho " is 19 characters; the currency text plus isizes - 24
            ' underscores (16 at width 40) leave a blank line for the dispatch cost.
            pasox = SendCmdToLast("800" & Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes), 50)
            pasox = SendCmdToLast("800" & Left("Despachado por: " & SubDetalles(3).ToUpper, isizes), 50)
            pasox = SendCmdToLast("800" & "  ", 50)

            ' This command is sent last, and its result alone decides the return value below.
            pasox = SendCmdToLast("810" & "   ", 50)

            Dim banderaxy As Boolean = False
            If pasox = False Then
                ' On failure BIO_GetReadStatus is called before the port is closed.
                BIO_GetReadStatus()
                banderaxy = False
            Else
                banderaxy = True
            End If

            BIO_Closeport()
            Return banderaxy

        Catch ex As Exception
            ' This path shows a message and calls BIO_CancelTR instead of BIO_Closeport.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a tip receipt for nmeson with one amount in Mone, one in Monex1, the total in Mone
    ''' and the document number ndoc. The amounts use default Double formatting. Returns True only
    ''' when the title and the final "810" command succeed.
    ''' </summary>
    Friend Function BIO_Propina(nmeson As String, TotalpropinaA As Double, TotalpropinaB As Double, TotalpropinaMain As Double, fechaemite As String, ndoc As String, isizes As Integer) As Boolean
        BIO_Iniciopts()

        '=================================================================
        Dim pasox As Boolean = False
        '=================================================================
        Try
            ' If the title line fails, the port is closed and nothing else is printed.
            pasox = SendCmdToLast("80$" & Left(":: RECIBI PROPINA ::", isizes), 50)
            If pasox = False Then
                BIO_Closeport()
                Return False
            End If
            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            pasox = SendCmdToLast("800" & Left(" Fecha: " & fechaemite, isizes), 50)
            pasox = SendCmdToLast("800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes), 50)
            pasox = SendCmdToLast("800" & Left("Recibe: " & nmeson, isizes), 50)

            pasox = SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            '-------------------------------------------------------------------------------------------
            pasox = SendCmdToLast("800" & Left("- Propina en " & Mone.ToString & " " & TotalpropinaA, isizes), 50)
            '-------------------------------------------------------------------------------------------
            pasox = SendCmdToLast("800" & Left("- Propina en " & Monex1.ToString & " " & TotalpropinaB, isizes), 50)
            '-------------------------------------------------------------------------------------------
            pasox = SendCmdToLast("800" & Left("Total Propinas " & Mone.ToString & " " & TotalpropinaMain, isizes), 50)
            pasox = SendCmdToLast("800" & Left("Por documento # " & ndoc, isizes), 50)
            pasox = SendCmdToLast("800" & "  ", 50)

            ' The result of this last command alone decides the return value.
            pasox = SendCmdToLast("810" & "   ", 50)

            Dim banderaxy As Boolean = False
            If pasox = False Then
                BIO_GetReadStatus()
                banderaxy = False
            Else
                banderaxy = True
            End If

            BIO_Closeport()
            Return banderaxy

        Catch
            ' Unlike BIO_Delivery, any failure here is silent: no message is shown before
            ' BIO_CancelTR.
            BIO_CancelTR()
            Return False
        End Try
    End Function


#End Region

End Class
