Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one block to a per-day text file. The block is a header line starting with "*" that
    ''' holds the tab-separated arguments plus a sequence number, followed by lines for each grid
    ''' row of order numerocmd. When NAnulaciones is True the block is labelled "Preparación" and
    ''' the method finishes with MarcarComandaEmitida; when it is False it is labelled "Anulación"
    ''' and finishes with MarcarComandaAnulada. Any exception closes the file and returns False.
    ''' </summary>
    Private Function Reportar_InformedeComandas(ImpresoraAsignada As String, numerocmd As Int16, objtt As Object, ffecha As String, hhora As String, tipolugar As String, ndochere As String, nummesa As String, nclinte As String, nmesonero As String, AreaMesas As String, NAnulaciones As Boolean) As Boolean
        ' The folder is created on demand so FileOpen in append mode does not fail on a missing
        ' directory.
        Dim BaseLocal2 As String = RutaMain.ToString & EmpFolder & "Data\RcmN\"
        If My.Computer.FileSystem.DirectoryExists(BaseLocal2) = False Then
            My.Computer.FileSystem.CreateDirectory(BaseLocal2)
        End If
        ' Slashes are removed from the date text in Main.lblfecaja to form the file name, so every
        ' call made under the same date appends to the same file.
        Dim fileName As String = BaseLocal2 & "Rpcm" & Replace(Main.lblfecaja.Text, "/", "") & ".Res"
        Try
            ' File number 1 is hard-coded and closed both after the loop and in Catch, so no other
            ' code may hold number 1 open while this runs.
            FileOpen(1, fileName, OpenMode.Append)
            Dim Tipos As String = "Preparación"
            If NAnulaciones = False Then
                Tipos = "Anulación"
            End If
            ' The 'o' sequence value becomes the fifth field of the header line.
            Dim NroOperacionTEMP As String = LoadSecuencial_Numbers("o"c)
            PrintLine(1, "*" & Chr(9) & ffecha & Chr(9) & hhora & Chr(9) & tipolugar & Chr(9) & NroOperacionTEMP & Chr(9) & ndochere & Chr(9) & nummesa & Chr(9) & nclinte & Chr(9) & nmesonero & Chr(9) & ImpresoraAsignada & Chr(9) & UsuarioEnMemoriaTemporal & Chr(9) & OperadorDiariodeTurno & Chr(9) & YoSoy & Chr(9) & numerocmd & Chr(9) & Tipos & Chr(9) & AreaMesas)
            Dim BJota As Integer
            Dim AnulacionTotal As Double = 0
            For BJota = 0 To objtt.RowCount - 1
                ' Val yields 0 for blank or non-numeric cells, so rows without an order number in
                ' column 10 are excluded.
                Dim varesSelect As Object = Not (Val(objtt.Item(10, BJota).Value) = 0)
                ' Rows whose column 11 holds "i" are skipped here, while GetCmdsAnularOrders
                ' selects exactly those rows.
                If varesSelect And objtt.Item(11, BJota).Value <> "i" Then
                    ' Only rows of this order are written; for example, numerocmd 3 matches a cell
                    ' "3" but not "4".
                    If Val(objtt.Item(10, BJota).Value) = numerocmd Then
                        Dim Varr1 As Double = 0
                        ' Column 4 is added only when numeric, so a blank amount contributes
                        ' nothing to the total passed to the marking call.
                        If IsNumeric(objtt.Item(4, BJota).Value) = True Then
                            Varr1 = objtt.Item(4, BJota).Value
                            AnulacionTotal = AnulacionTotal + Varr1
                        End If
                        ' Each item line carries columns 0 to 2 followed by trailing empty tab
                        ' fields.
                        PrintLine(1, objtt.Item(0, BJota).Value & Chr(9) & objtt.Item(1, BJota).Value & Chr(9) & objtt.Item(2, BJota).Value & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9))

                        ' Columns 12 to 14 each hold an optional "a|b" pair, and a " *** "
                        ' sub-line with both parts is written when the first part is non-empty.
                        ' Text without "|" makes TProducto(1) throw, which ends the method with
                        ' False.
                        If objtt.Item(12, BJota).Value <> "" Then
                            Dim TProducto As String() = New String(5) {}
                            TProducto = Split(objtt.Item(12, BJota).Value, "|")
                            If TProducto(0) <> "" Then
                                PrintLine(1, " *** " & Chr(9) & TProducto(0) & Chr(9) & TProducto(1) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9))
                            End If
                        End If
                        If objtt.Item(13, BJota).Value <> "" Then
                            Dim TProducto As String() = New String(5) {}
                            TProducto = Split(objtt.Item(13, BJota).Value, "|")
                            If TProducto(0) <> "" Then
                                PrintLine(1, " *** " & Chr(9) & TProducto(0) & Chr(9) & TProducto(1) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9))
                            End If
                        End If
                        If objtt.Item(14, BJota).Value <> "" Then
                            Dim TProducto As String() = New String(5) {}
                            TProducto = Split(objtt.Item(14, BJota).Value, "|")
                            If TProducto(0) <> "" Then
                                PrintLine(1, " *** " & Chr(9) & TProducto(0) & Chr(9) & TProducto(1) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9))
                            End If
                        End If
                        ' Column 15 is written inside "<¡- ... -!>" on a line starting "<¡>",
                        ' which sets it apart from item and " *** " lines.
                        If objtt.Item(15, BJota).Value <> "" Then
                            Dim TProducto As String = "<¡- "
                            TProducto = TProducto & objtt.Item(15, BJota).Value & "-!>"
                            PrintLine(1, "<¡>" & Chr(9) & TProducto & "<!>" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9))
                        End If

                    End If
                End If
            Next
            FileClose(1)
            ' Marking happens only after FileClose; an exception raised by the marking call still
            ' reaches Catch and returns False.
            If NAnulaciones = False Then
                MarcarComandaAnulada(Main.lblfecaja.Text, AnulacionTotal)
            Else
                MarcarComandaEmitida(Main.lblfecaja.Text, AnulacionTotal)
            End If
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills dbcomandasanul with copies of dbcuenta rows that have a positive order number in
    ''' column 10 and "i" in column 11, then returns whether any rows were copied. With Nall True
    ''' every matching row is taken; otherwise only row Nrow is considered, with column 0 replaced
    ''' by Ncanti. An out-of-range Nrow, or a row that fails the test, returns False.
    ''' </summary>
    Private Function GetCmdsAnularOrders(Nrow As Integer, Ncanti As Double, Nall As Boolean) As Boolean
        ELocal_inicia(dbcomandasanul)
        ' Clearing first keeps rows from an earlier call from mixing into this result.
        dbcomandasanul.Rows.Clear()
        Try
            If Nall = True Then
                Dim varr As Integer
                For varr = 0 To dbcuenta.Rows.Count - 1
                    If Val(dbcuenta.Item(10, varr).Value) > 0 And CStr(dbcuenta.Item(11, varr).Value) = "i" Then
                        ' VB array bounds are inclusive, so datos has one element more than the
                        ' column count, and that last element is left unset.
                        Dim datos(dbcuenta.Columns.Count) As String
                        Dim NhhC As Integer
                        For NhhC = 0 To dbcuenta.Columns.Count - 1
                            datos(NhhC) = CStr(dbcuenta.Item(NhhC, varr).Value)
                        Next
                        dbcomandasanul.Rows.Add(datos)
                    End If
                Next
                If dbcomandasanul.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Dim varr As Integer
                For varr = 0 To dbcuenta.Rows.Count - 1
                    ' The loop only locates row Nrow; for example, Nrow 2 copies just the third
                    ' row, and only if it passes the test.
                    If varr = Nrow Then
                        If Val(dbcuenta.Item(10, varr).Value) > 0 And CStr(dbcuenta.Item(11, varr).Value) = "i" Then
                            Dim datos(dbcuenta.Columns.Count) As String
                            Dim NhhC As Integer
                            For NhhC = 0 To dbcuenta.Columns.Count - 1
                                datos(NhhC) = CStr(dbcuenta.Item(NhhC, varr).Value)
                            Next
                            ' Ncanti is converted to text and replaces the value copied from
                            ' column 0.
                            datos(0) = Ncanti
                            dbcomandasanul.Rows.Add(datos)
                        End If
                    End If
                Next
                If dbcomandasanul.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
