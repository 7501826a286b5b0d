' Loads a saved order for a table, bar, delivery or user place into the sales grid, keeps
' letter-keyed running numbers in the correlos table, and spells amounts out in Spanish words.
' AbrirCuentaPLace reads npedido rows into ventas.dbcuenta through the module's shared CoN,
' MyCommand, MyAdapter and MyData. It then may call ReordenarRowsVentas, which uses CheckiNBuc to
' fold lines for the same item into one. AumentarNumbers, LoadSecuencial_Numbers and
' DisminuirNumbers each open their own connection and use GetNumberSec to turn a letter into a
' column corre1 to corre27. Num2Text works on its own and calls itself to build the words.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Reflection
Imports System.Text
Imports System.Web.HttpUtility
Imports DPFP
Imports DPFP.Capture
Imports MySql.Data.MySqlClient
Imports Hotel.Templibre

Partial Module ModMain

    Friend UserD3xDRoot As String
    Friend PassD3xDRoot As String

    ''' <summary>
    ''' Fills ventas.dbcuenta with the lines of one account at one place, where MesaTipo is the
    ''' value stored in ltipoi. Returns True only when the query found rows. It returns False when
    ''' the connection fails, when there are no rows or on any exception.
    ''' </summary>
    Friend Function AbrirCuentaPLace(PreparaPuesto As Boolean, MesaTipo As Byte, NroPlaceMesaBarra As Integer, NroCuenta As Integer) As Boolean
        Dim i As Integer
        Dim bTodoBien, EsMesa As Boolean
        Dim Serv1, Desc1 As Double

        ' The grid is given its columns if it has fewer than 26. It is emptied and its totals are
        ' recomputed before connecting, so a failed load leaves an empty account with zero totals.
        If ventas.dbcuenta.ColumnCount < 26 Then ELocal_inicia(ventas.dbcuenta)
        ventas.dbcuenta.Rows.Clear()
        ventas.AutoSumaFac()

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False

        EsMesa = False

        ' EsMesa is used only at the end, to give a default service charge. Types 0, 1 and 3 each
        ' depend on their own flag, and any other type leaves it False.
        If MesaTipo = 0 Then
            If YesMes Then EsMesa = True
        ElseIf MesaTipo = 1 Then
            If YesBar Then EsMesa = True
        ElseIf MesaTipo = 3 Then
            If YesDeliv Then EsMesa = True
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM npedido where lmesa =" & NroPlaceMesaBarra & " and ltipoi =" & MesaTipo & " and lcuenta =" & NroCuenta & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim sd As Integer
            sd = 0
            bTodoBien = False
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                bTodoBien = False
            Else
                Dim mret As Boolean
                For i = 0 To MyData.Rows.Count - 1
                    mret = False
                    ' Rows of type 2 are kept only when the first 50 characters of lempty equal
                    ' those of YoSoy. Other types are always kept. Because the query already
                    ' filters on ltipoi = MesaTipo, this check matters only when MesaTipo is 2.
                    If Val(MyData.Rows(i).Item("ltipoi").ToString) = 2 Then
                        If Left(MyData.Rows(i).Item("lempty").ToString, 50) = Left(YoSoy, 50) Then
                            mret = True
                        End If
                    Else
                        mret = True
                    End If

                    If mret Then
                        ' precio0 and importe0 keep the stored price and go to columns 3 and 4.
                        ' precio and importe may be converted and go to columns 22 and 23. For
                        ' example, price 10 with quantity 3 gives importe0 30.
                        Dim cant0 As Double = Reemplazardecimales(MyData.Rows(i).Item("lcant").ToString)
                        Dim precio0 As Double = CDbl(MyData.Rows(i).Item("lprecio").ToString)
                        Dim importe0 As Double = precio0 * cant0
                        Dim precio As Double = precio0
                        Dim importe As Double = importe0

                        Dim iva0 As String = DevTaxNameSTR(CInt(Val(MyData.Rows(i).Item("liva").ToString)))

                        Dim npriory0 As Byte = CByte(Val(MyData.Rows(i).Item("npriory").ToString))
                        Dim nthird0 As Byte = CByte(Val(MyData.Rows(i).Item("nthird").ToString))
                        Dim ndisc0 As Byte = CByte(Val(MyData.Rows(i).Item("ndisc").ToString))
                        Dim niditem0 As String = MyData.Rows(i).Item("niditem").ToString

                        ' Converts the price with the exchange rate of Monex1 and adds tax when
                        ' YesIva is on. The converted amount is then recomputed from the converted
                        ' price, not from importe0.
                        If PvpEnOtraMOneda Then
                            ''Precio en otra moneda SOLO a devolverlo en pesos bolivar etc
                            precio = PriceInDifMoneyDownS(precio, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                            If YesIva Then
                                ' Builds the tax multiplier from the rate's digits. 16 formats as
                                ' "16.00" or "16,00", and Val reads "1.1600" as 1.16 either way,
                                ' the separator removed; 5.5 gives "05.50" and so 1.055. This holds only for
                                ' rates below 100.
                                precio = My_Formati(precio * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(iva0), "00.00"), ",", ""), ".", "")), decTot, 0)
                            End If
                            importe = precio * cant0
                        End If
                        Dim Unidad_Medida0 As String
                        Unidad_Medida0 = MyData.Rows(i).Item("lmedida").ToString

                        ' The order of these values sets the column positions that
                        ' ReordenarRowsVentas and CheckiNBuc rely on: 0 quantity, 1 code, 3 price,
                        ' 4 amount, and 10 to 14 the command and extra fields. The quantity gets
                        ' the number of decimals of its unit of measure.
                        ventas.dbcuenta.Rows.Add(My_Formati(cant0, CShort(DevFormatoUnidadINT(Unidad_Medida0)), 0),
                                                 MyData.Rows(i).Item("lcode").ToString,
                                                 MyData.Rows(i).Item("ldescribe").ToString,
                                                 My_Formati(precio0, decTot, 1), My_Formati(importe0, decTot, 1),
                                                 iva0, Unidad_Medida0, MyData.Rows(i).Item("ldeparta").ToString,
                                                 MyData.Rows(i).Item("lden").ToString,
                                                 Reemplazardecimales(MyData.Rows(i).Item("lcosto").ToString),
                                                 MyData.Rows(i).Item("lcmd").ToString,
                                                 MyData.Rows(i).Item("lcmdr").ToString,
                                                 MyData.Rows(i).Item("lcont1").ToString,
                                                 MyData.Rows(i).Item("lcont2").ToString,
                                                 MyData.Rows(i).Item("lcont3").ToString,
                                                 MyData.Rows(i).Item("lmsg").ToString,
                                                 "", "", "",
                                                 CDbl(Reemplazardecimales(MyData.Rows(i).Item("nlitros").ToString)),
                                                 MyData.Rows(i).Item("ngrados").ToString,
                                                 MyData.Rows(i).Item("nespecie").ToString,
                                                 My_Formati(precio, decTot, 1),
                                                 My_Formati(importe, decTot, 1),
                                                 npriory0, nthird0, niditem0, ndisc0)
                    End If
                    ' Runs for every row, including rows dropped by the owner check. sd counts
                    ' every non-empty field, but Serv1 and Desc1 end with the last row's values,
                    ' or 0 when that row's field is empty. For example, nserv1 "10" and then ""
                    ' leave sd at 1 and Serv1 at 0.
                    If MyData.Rows(i).Item("nserv1").ToString = "" Then
                        Serv1 = 0
                    Else
                        sd += 1
                        Serv1 = Reemplazardecimales(MyData.Rows(i).Item("nserv1").ToString)
                    End If
                    If MyData.Rows(i).Item("ndesc1").ToString = "" Then
                        Desc1 = 0
                    Else
                        sd += 1
                        Desc1 = Reemplazardecimales(MyData.Rows(i).Item("ndesc1").ToString)
                    End If
                Next i

                CN_Close(CoN)

                ' Grouping and loading the place data happen only when rows were found, after the
                ' connection is closed.
                If SiGroupMathProdutcs Then ReordenarRowsVentas(ventas.dbcuenta)

                If PreparaPuesto Then GetDataNPlaces(MesaTipo, NroPlaceMesaBarra)

                bTodoBien = True
            End If

            ' When no row carried a service or discount, both labels are set to 0, and places of
            ' an enabled type get d10 as the service.
            If sd > 0 Then
                ventas.lblmiserv.Text = Serv1
                ventas.lblmidesc.Text = Desc1
            Else
                ventas.lblmiserv.Text = 0
                ventas.lblmidesc.Text = 0
                If EsMesa Then ventas.lblmiserv.Text = d10
            End If
            ' Totals are recomputed once both the rows and the service and discount labels are in
            ' place.
            ventas.AutoSumaFac()

            Return bTodoBien
        Catch ex As Exception
            ' Rows already added before the failure stay in the grid.
            CN_Close(CoN)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Folds rows for the same item into one. A row joins an earlier one when columns 1, 3 and 10
    ''' to 14 match as text. Its quantity (column 0) and amount (column 4) are then added to the
    ''' earlier row, and every other column keeps the earlier row's values. For example, two rows of
    ''' code A at price 5 with quantities 1 and 2 become one row with quantity 3 and amount 15.
    ''' </summary>
    Friend Sub ReordenarRowsVentas(objtt As DataGridView)
        ' With zero or one row there is nothing to merge.
        If objtt.RowCount <= 1 Then Exit Sub
        Dim tmp1 As New System.Windows.Forms.DataGridView()
        ' With AllowUserToAddRows off, RowCount counts only data rows. ELocal_inicia gives the
        ' scratch grid the same column layout as the sales grid.
        tmp1.AllowUserToAddRows = False : ELocal_inicia(tmp1) : tmp1.Rows.Clear()
        Dim i As Integer
        For i = 0 To objtt.RowCount - 1
            If CheckiNBuc(tmp1, objtt(1, i).Value, objtt(3, i).Value, objtt(10, i).Value, objtt(11, i).Value, objtt(0, i).Value, objtt(4, i).Value, objtt(12, i).Value, objtt(13, i).Value, objtt(14, i).Value) = False Then
                Dim j As Integer
                Dim x(objtt.ColumnCount) As String
                For j = 0 To objtt.ColumnCount - 1
                    x(j) = objtt(j, i).Value
                Next j
                tmp1.Rows.Add(x)
            End If
        Next i
        ' The real grid is cleared only after the merged copy is complete, then refilled row by
        ' row in first-seen order.
        If tmp1.RowCount <= 0 Then Exit Sub
        objtt.Rows.Clear()
        For i = 0 To tmp1.RowCount - 1
            Dim j As Integer
            Dim x(tmp1.ColumnCount) As String
            For j = 0 To tmp1.ColumnCount - 1
                x(j) = tmp1(j, i).Value
            Next j
            objtt.Rows.Add(x)
        Next i
    End Sub

    ''' <summary>
    ''' Adds cuantos and preciol to columns 0 and 4 of each row of objt whose key columns match,
    ''' skipping cells that are not numeric. Returns whether any row matched. An exception returns
    ''' False, so the caller adds the row as a new one. Prices are compared as text, so "5" and
    ''' "5.00" stay separate.
    ''' </summary>
    Private Function CheckiNBuc(objt As DataGridView, bfind As String, precioal As String, cmd1 As String, cmd2 As String, cuantos As Double, preciol As Double, ect1 As String, ect2 As String, ect3 As String) As Boolean
        Try
            Dim i As Integer
            Dim bEst As Boolean
            bEst = False
            For i = 0 To objt.RowCount - 1
                If bfind = objt(1, i).Value And precioal = CStr(objt(3, i).Value) And
                cmd1 = CStr(objt(10, i).Value) And cmd2 = CStr(objt(11, i).Value) And ect1 = CStr(objt(12, i).Value) And ect2 = CStr(objt(13, i).Value) And ect3 = CStr(objt(14, i).Value) Then
                    Dim cu1, pre1 As Double
                    cu1 = 0
                    pre1 = 0
                    If IsNumeric(objt(0, i).Value) Then
                        objt(0, i).Value = CDbl(objt(0, i).Value) + cuantos
                    End If
                    If IsNumeric(objt(4, i).Value) Then
                        objt(4, i).Value = CDbl(objt(4, i).Value) + preciol
                    End If
                    bEst = True
                End If
            Next i
            Return bEst
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a lowercase letter to a sequence number, with ñ placed between n and o. For example,
    ''' "o" gives 16. Any other character, uppercase letters included, gives 1, the same as "a".
    ''' </summary>
    Private Function GetNumberSec(ByVal iSEc As Char) As Byte
        Dim secAind As Byte
        secAind = 1
        Select Case iSEc
            Case "a"
                secAind = 1
            Case "b"
                secAind = 2
            Case "c"
                secAind = 3
            Case "d"
                secAind = 4
            Case "e"
                secAind = 5
            Case "f"
                secAind = 6
            Case "g"
                secAind = 7
            Case "h"
                secAind = 8
            Case "i"
                secAind = 9
            Case "j"
                secAind = 10
            Case "k"
                secAind = 11
            Case "l"
                secAind = 12
            Case "m"
                secAind = 13
            Case "n"
                secAind = 14
            Case "ñ"
                secAind = 15
            Case "o"
                secAind = 16
            Case "p"
                secAind = 17
            Case "q"
                secAind = 18
            Case "r"
                secAind = 19
            Case "s"
                secAind = 20
            Case "t"
                secAind = 21
            Case "u"
                secAind = 22
            Case "v"
                secAind = 23
            Case "w"
                secAind = 24
            Case "x"
                secAind = 25
            Case "y"
                secAind = 26
            Case "z"
                secAind = 27
        End Select
        Return secAind
    End Function

    ''' <summary>
    ''' Adds one to column corre&lt;N&gt; and returns the new value, 0 on failure.
    ''' LAST_INSERT_ID(expr) stores the expression's result for the session, so the later SELECT
    ''' reads back exactly the number this update wrote. The update has no WHERE, so every row of
    ''' correlos is incremented. For example, "b" maps to corre2, and if it holds 41 the result is
    ''' 42.
    ''' </summary>
    Friend Function AumentarNumbers(ByVal iSec As Char) As Integer
        Dim secA As Byte
        secA = GetNumberSec(iSec)
        ' Uses a connection of its own, separate from CoN, with a 240-second connect timeout. b
        ' refers to the same builder object as a.
        Dim a As MySqlConnectionStringBuilder = New MySqlConnectionStringBuilder
        With a
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With
        Dim b As MySqlConnectionStringBuilder = a
        Dim retT As Integer
        retT = 0
        Dim nombredelacolumna As String = "corre" & secA
        Dim PLUsSELECT = "UPDATE correlos SET " & nombredelacolumna & "=LAST_INSERT_ID(" & nombredelacolumna & "+1)"
        Try
            Using sqlConnectionBuscPro As New MySqlConnection(b.ToString)
                sqlConnectionBuscPro.Open()
                Dim scMasMas As MySqlCommand = New MySqlCommand(PLUsSELECT, sqlConnectionBuscPro)
                scMasMas.ExecuteNonQuery()
                ' The value is read back on the same connection, so it is the one this update
                ' produced. Returns 0 when the update or the read fails.
                scMasMas.CommandText = "SELECT LAST_INSERT_ID()"
                retT = CInt(scMasMas.ExecuteScalar())
                sqlConnectionBuscPro.Close()
            End Using
            Return retT
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the current value of the letter's column without changing it. With several rows in
    ''' correlos the last one read wins, and with none the result is 0. On error it closes the
    ''' shared CoN, not this connection, and returns 0.
    ''' </summary>
    Friend Function LoadSecuencial_Numbers(ByVal iSec As Char) As Integer
        Dim secA As Byte
        secA = GetNumberSec(iSec)

        Dim a As MySqlConnectionStringBuilder = New MySqlConnectionStringBuilder
        With a
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With
        Dim b As MySqlConnectionStringBuilder = a
        Dim retT As Integer
        retT = 0
        Try
            Using sqlConnectionBuscPro As New MySqlConnection(b.ToString)
                sqlConnectionBuscPro.Open()
                Dim nombredelacolumna As String = "corre" & secA
                Dim PLUsSELECT As String = "Select " & nombredelacolumna & " FROM correlos"
                Dim scNomina As MySqlCommand = New MySqlCommand(PLUsSELECT, sqlConnectionBuscPro)
                Using rdNomina As MySqlDataReader = scNomina.ExecuteReader
                    While rdNomina.Read
                        retT = rdNomina.GetInt32(nombredelacolumna)
                    End While
                    sqlConnectionBuscPro.Close()
                End Using
            End Using
            Return retT
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Subtracts one from the letter's column in every row of correlos, the reverse of
    ''' AumentarNumbers. Errors are swallowed, so the caller cannot tell whether the change was
    ''' made.
    ''' </summary>
    Friend Sub DisminuirNumbers(ByVal iSec As Char)
        Dim secA As Byte
        secA = GetNumberSec(iSec)
        Dim a As MySqlConnectionStringBuilder = New MySqlConnectionStringBuilder
        With a
            .Server = Ser_localHost
            .Database = DBGlobal
            .UserID = UserDordaBexRoot
            .Password = PassDordaBexRoot
            .ConnectionTimeout = 240
        End With
        Dim b As MySqlConnectionStringBuilder = a
        Dim retT As Integer
        retT = 0
        Dim nombredelacolumna As String = "corre" & secA
        Dim PLUsSELECT = "UPDATE correlos SET " & nombredelacolumna & "=" & nombredelacolumna & "-1"
        Try
            Using sqlConnectionBuscPro As New MySqlConnection(b.ToString)
                sqlConnectionBuscPro.Open()
                Dim scMasMas As MySqlCommand = New MySqlCommand(PLUsSELECT, sqlConnectionBuscPro)
                scMasMas.ExecuteNonQuery()
                sqlConnectionBuscPro.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

#Region "Numero Texto"
    ''' <summary>
    ''' Spells a number in uppercase Spanish words, adding cents when the decimal part is not zero.
    ''' It recurses on smaller parts of the integer.
    ''' </summary>
    Public Function Num2Text(valueR As String) As String
        Dim i As Integer
        Dim f1 As String
        Dim f2 As String = Nothing
        ' Dots become commas so the first comma splits the integer part from the decimals. Input
        ' that is not numeric becomes 0 and gives "CERO".
        valueR = Replace(valueR, ".", ",")
        If Not IsNumeric(valueR) Then valueR = 0
        i = CInt(Val(InStr(1, valueR.ToString, ",")))
        ' f2 keeps at most two characters after the comma, and valueR is cut to the integer part.
        If i > 0 Then
            f1 = Mid(valueR, 1, i - 1)
            f2 = Mid(valueR, i + 1, 2)
            valueR = Val(f1)
        End If
        ' Cases are tried in order, so the exact values come before the range that contains them.
        ' 1 gives "UN", so 21 gives "VEINTI" plus "UN", which is "VEINTIUN", and 16 gives
        ' "DIECISEIS".
        Select Case CDbl(valueR)
            Case 0
                Num2Text = "CERO"
            Case 1
                Num2Text = "UN"
            Case 2
                Num2Text = "DOS"
            Case 3
                Num2Text = "TRES"
            Case 4
                Num2Text = "CUATRO"
            Case 5
                Num2Text = "CINCO"
            Case 6
                Num2Text = "SEIS"
            Case 7
                Num2Text = "SIETE"
            Case 8
                Num2Text = "OCHO"
            Case 9
                Num2Text = "NUEVE"
            Case 10
                Num2Text = "DIEZ"
            Case 11
                Num2Text = "ONCE"
            Case 12
                Num2Text = "DOCE"
            Case 13
                Num2Text = "TRECE"
            Case 14
                Num2Text = "CATORCE"
            Case 15
                Num2Text = "QUINCE"
            Case Is < 20
                Num2Text = "DIECI" & Num2Text(valueR - 10)
            Case 20
                Num2Text = "VEINTE"
            Case Is < 30
                Num2Text = "VEINTI" & Num2Text(valueR - 20)
            Case 30
                Num2Text = "TREINTA"
            Case 40
                Num2Text = "CUARENTA"
            Case 50
                Num2Text = "CINCUENTA"
            Case 60
                Num2Text = "SESENTA"
            Case 70
                Num2Text = "SETENTA"
            Case 80
                Num2Text = "OCHENTA"
            Case 90
                Num2Text = "NOVENTA"
            Case Is < 100
                ' For example, 45 becomes "CUARENTA" plus " Y " plus "CINCO".
                Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 10) * 10)) & " Y " & Num2Text(valueR Mod 10)
            Case 100
                Num2Text = "CIEN"
            Case Is < 200
                Num2Text = "CIENTO " & Num2Text(valueR - 100)
            Case 200, 300, 400, 600, 800
                ' For example, 300 gives "TRES" plus "CIENTOS", which is "TRESCIENTOS". The
                ' irregular forms 500, 700 and 900 have their own cases.
                Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 100))) & "CIENTOS"
            Case 500
                Num2Text = "QUINIENTOS"
            Case 700
                Num2Text = "SETECIENTOS"
            Case 900
                Num2Text = "NOVECIENTOS"
            Case Is < 1000
                ' For example, 345 gives "TRESCIENTOS" plus " " plus the words for 45, which is
                ' "TRESCIENTOS CUARENTA Y CINCO".
                Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 100) * 100)) & " " & Num2Text(valueR Mod 100)
            Case 1000
                Num2Text = "MIL"
            Case Is < 2000
                Num2Text = "MIL " & Num2Text(valueR Mod 1000)
            Case Is < 1000000
                ' Thousands are spelled first and then the remainder below 1000 when it is not
                ' zero. For example, 2500 gives "DOS MIL QUINIENTOS" and 21000 gives "VEINTIUN
                ' MIL".
                Num2Text = Num2Text(CStr(Int(CLng(valueR) \ 1000))) & " MIL"
                If valueR Mod 1000 <> 0 Then Num2Text = Num2Text & " " & Num2Text(valueR Mod 1000)
            Case 1000000
                Num2Text = "UN MILLON"
            Case Is < 2000000
                Num2Text = "UN MILLON " & Num2Text(valueR Mod 1000000)
            Case Is < 1000000000000
                ' Millions run up to just below a million millions. The remainder is found by
                ' subtracting the whole millions back out. For example, 3000000 gives "TRES
                ' MILLONES".
                Num2Text = Num2Text(Int(CDbl(valueR) / 1000000)) & " MILLONES"
                If CDbl(valueR) - Int(CDbl(valueR) / 1000000) * 1000000 <> 0 Then Num2Text = Num2Text & " " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000) * 1000000)
            Case 1000000000000
                ' A billon here is a million millions, 1000000000000, with the same pattern of
                ' whole part and remainder.
                Num2Text = "UN BILLON"
            Case Is < 2000000000000
                Num2Text = "UN BILLON " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000)
            Case Else
                Num2Text = Num2Text(Int(CDbl(valueR) / 1000000000000)) & " BILLONES"
                If CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000 <> 0 Then Num2Text = Num2Text & " " & Num2Text(CDbl(valueR) - Int(CDbl(valueR) / 1000000000000) * 1000000000000)
        End Select
        ' A single digit after the comma counts as tenths and gets a trailing zero. So "21.5"
        ' gives "VEINTIUN, CON 50 CTS.", and zero cents add nothing.
        If Val(f2) > 0 Then
            If f2.Length = 1 Then f2 = f2 & 0
            Num2Text = Num2Text & ", CON " & f2 & " CTS."
        End If
    End Function
#End Region

End Module
