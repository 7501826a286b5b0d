Public Class Stock
    'existence vars
    Dim Lexist As Double, Ldep1 As Double, Ldep2 As Double, Ldep3 As Double
    ''' <summary>
    ''' These fields cache the last productos row read by either fill method: Lexist is pexiste,
    ''' Ldep1 to Ldep10 are pdeposito1 to pdeposito10, Lcomprmtd is pcomprometido, Lprduc is
    ''' pproduce and Lvmoney is pmoneydif. Both fill methods set every field to 0 before querying,
    ''' so after a failed read or an unknown code they all read 0 rather than the previous product's
    ''' values. Because the history methods refill them for the code they log, a caller has to use
    ''' them straight after its own fill call.
    ''' </summary>
    Dim Ldep4 As Double, Ldep5 As Double, Ldep6 As Double, Ldep7 As Double
    Dim Ldep8 As Double, Ldep9 As Double, Ldep10 As Double, Lcomprmtd As Double
    ''' <summary>
    ''' Lapart is only ever set to 0 in this class, yet it is still added into the mexistefinal sum
    ''' written by both product history methods.
    ''' </summary>
    Dim Lapart As Double, Lprduc As Double, Lvmoney As Integer
    ''' <summary>
    ''' Opens the local database through ConectaLe, selects the unit (pmedida), pexiste, the ten
    ''' deposit columns, pcomprometido, pproduce and pmoneydif for one pcode, and copies the first
    ''' matching row into the class fields. Returns True only when a row was found and every value
    ''' converted; a failed connection, no row or any exception returns False. CoN is closed on both
    ''' the normal and the exception path, so callers such as Get_ExisteCombos and
    ''' Set_ComBO_ProducirINI can call it once per component after closing their own use of the
    ''' connection.
    ''' </summary>
    Private Function Set_RellenarExistenciasLocales(ByVal laidenti As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Set_RellenarExistenciasLocales = False
        Else
            ' MyData, MyCommand and MyAdapter are reused by most methods of this class; a new
            ' DataTable is needed on every query because DataAdapter.Fill appends to a table's
            ' existing rows instead of replacing them.
            MyData = New DataTable()
            MyCommand.Connection = CoN
            Dim chkproduce As String = ""
            Dim rv As Boolean
            Dim useproduzindoind As Boolean = False
            ' chkproduce is empty, so the column list is fixed text; only the product code travels
            ' as the @pcode parameter.
            MyCommand.CommandText = "select pmedida,pexiste,pdeposito1,pdeposito2," _
            & "pdeposito3,pdeposito4,pdeposito5,pdeposito6," _
            & "pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido" & chkproduce & ",pproduce,pmoneydif FROM productos where pcode=@pcode"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pcode", laidenti)
            MyAdapter.SelectCommand = MyCommand
            ' Resetting every field before the query is what makes a missing product read as all
            ' zeros instead of keeping the values of the product read before it.
            Lexist = 0
            Ldep1 = 0
            Ldep2 = 0
            Ldep3 = 0
            Ldep4 = 0
            Ldep5 = 0
            Ldep6 = 0
            Ldep7 = 0
            Ldep8 = 0
            Ldep9 = 0
            Ldep10 = 0
            Lcomprmtd = 0
            Lapart = 0
            Lprduc = 0
            Lvmoney = 0
            rv = False
            Try
                MyAdapter.Fill(MyData)
                ' Parameters are cleared right after Fill so the next method that reuses MyCommand
                ' starts from an empty parameter list.
                MyCommand.Parameters.Clear()
                If MyData.Rows.Count > 0 Then
                    ' Only row 0 is read, so if pcode matched several rows the rest would be
                    ' ignored. Each numeric column goes through ToString and CDbl and then
                    ' My_Formati with the format DevFormatoUnidadINT returns for this pmedida; a
                    ' NULL column becomes an empty string, CDbl throws on it, and the whole read
                    ' lands in the Catch and returns False with the fields still zero.
                    Dim lamedida As String = MyData.Rows(0)("pmedida").ToString()
                    Lexist = My_Formati(CDbl(MyData.Rows(0)("pexiste").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep1 = My_Formati(CDbl(MyData.Rows(0)("pdeposito1").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep2 = My_Formati(CDbl(MyData.Rows(0)("pdeposito2").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep3 = My_Formati(CDbl(MyData.Rows(0)("pdeposito3").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep4 = My_Formati(CDbl(MyData.Rows(0)("pdeposito4").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep5 = My_Formati(CDbl(MyData.Rows(0)("pdeposito5").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep6 = My_Formati(CDbl(MyData.Rows(0)("pdeposito6").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep7 = My_Formati(CDbl(MyData.Rows(0)("pdeposito7").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep8 = My_Formati(CDbl(MyData.Rows(0)("pdeposito8").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep9 = My_Formati(CDbl(MyData.Rows(0)("pdeposito9").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Ldep10 = My_Formati(CDbl(MyData.Rows(0)("pdeposito10").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Lcomprmtd = My_Formati(CDbl(MyData.Rows(0)("pcomprometido").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    Dim producirenfin As Boolean = False
                    Lapart = 0
                    Lprduc = My_Formati(CDbl(MyData.Rows(0)("pproduce").ToString()), DevFormatoUnidadINT(lamedida), 0)
                    ' Val takes the leading number of the pmoneydif text and the result is stored
                    ' in an Integer field; an empty text gives 0.
                    Lvmoney = Val(MyData.Rows(0)("pmoneydif").ToString())
                    rv = True
                End If
                CN_Close(CoN)
                Set_RellenarExistenciasLocales = rv
            Catch ex As Exception
                CN_Close(CoN)
                Set_RellenarExistenciasLocales = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Returns the stock held in one column for a product: nubica 0 or below reads pexiste and any
    ''' positive n reads pdeposito n, with the column name built from the number and no upper range
    ''' check. No matching row gives 0, and so do a failed connection and any exception, so a 0
    ''' result cannot tell an empty column from a failed read.
    ''' </summary>
    Friend Function GET_ExistenceInUbicaTry(ByVal laidenti As String, ByVal nubica As Short) As Double
        'si el ni ubica es cero, toma la existencia principal
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            GET_ExistenceInUbicaTry = 0
        Else
            MyData = New DataTable()
            MyCommand.Connection = CoN
            Dim campo_a_revisar As String = "pexiste"
            ' For example nubica 4 selects pdeposito4, while nubica 0 keeps pexiste; the same name
            ' is used again below to pick the value out of the row.
            If nubica > 0 Then
                campo_a_revisar = "pdeposito" & nubica
            End If
            MyCommand.CommandText = "select " & campo_a_revisar & ",pmedida FROM productos where pcode=@pcode"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@pcode", laidenti)
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                Dim mExist As Double = 0
                If MyData.Rows.Count > 0 Then
                    Dim lamedida As String = MyData.Rows(0)("pmedida").ToString()
                    ' The value is formatted with the product's own pmedida format, the same way
                    ' Set_RellenarExistenciasLocales formats its fields, so amounts from both
                    ' methods are on the same footing.
                    mExist = My_Formati(CDbl(MyData.Rows(0)(campo_a_revisar).ToString()), DevFormatoUnidadINT(lamedida), 0)
                End If
                CN_Close(CoN)
                GET_ExistenceInUbicaTry = mExist
            Catch ex As Exception
                CN_Close(CoN)
                GET_ExistenceInUbicaTry = 0
            End Try
        End If
    End Function
    ''' <summary>
    ''' Checks whether Lacantidad can be taken from one stock column: 1 when it fits, 2 when
    ''' Lacantidad exceeds the column, 3 when the product row could not be read. MSitio 'D1' to
    ''' 'D10' picks a deposit field; any other text, 'EX' and an empty string included, compares
    ''' against Lexist. Equality passes: with Ldep2 at 5 and MSitio 'D2', a Lacantidad of 5 gives 1
    ''' and 5.5 gives 2.
    ''' </summary>
    Friend Function Get_ExisteProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal MSitio As String) As Integer
        Dim venderbien As Short = 1
        If Set_RellenarExistenciasLocales(laIdenti) Then
            If MSitio = "D1" Then
                If Lacantidad > Ldep1 Then venderbien = 2
            ElseIf MSitio = "D2" Then
                If Lacantidad > Ldep2 Then venderbien = 2
            ElseIf MSitio = "D3" Then
                If Lacantidad > Ldep3 Then venderbien = 2
            ElseIf MSitio = "D4" Then
                If Lacantidad > Ldep4 Then venderbien = 2
            ElseIf MSitio = "D5" Then
                If Lacantidad > Ldep5 Then venderbien = 2
            ElseIf MSitio = "D6" Then
                If Lacantidad > Ldep6 Then venderbien = 2
            ElseIf MSitio = "D7" Then
                If Lacantidad > Ldep7 Then venderbien = 2
            ElseIf MSitio = "D8" Then
                If Lacantidad > Ldep8 Then venderbien = 2
            ElseIf MSitio = "D9" Then
                If Lacantidad > Ldep9 Then venderbien = 2
            ElseIf MSitio = "D10" Then
                If Lacantidad > Ldep10 Then venderbien = 2
            Else
                If Lacantidad > Lexist Then venderbien = 2
            End If
        Else
            venderbien = 3
        End If
        Get_ExisteProducts = venderbien
    End Function
    ''' <summary>
    ''' Checks a combo by reading its CombosS rows (ccode1 is the combo code, ccode2 a component)
    ''' and testing each component's stock for cporc1 × Lacantidad. Returns 1 only when every
    ''' component passes and 3 otherwise, so a single short component also yields 3 and this method
    ''' never returns 2. A combo with no CombosS rows returns 1, because zero passing rows equals
    ''' zero rows.
    ''' </summary>
    Friend Function Get_ExisteCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Get_ExisteCombos = 3
        Else
            ' A DataGridView that is never shown serves as an in-memory table here: column 0 holds
            ' cporc1, 1 the component code, 2 ccosto, 3 cventa1 and 4 pdepaid. The loops below
            ' read cells by these indexes, so the column order and the Rows.Add argument order
            ' have to stay in step.
            Dim rtz As New DataGridView
            rtz.AllowUserToAddRows = False
            rtz.Columns.Clear()
            rtz.Rows.Clear()
            rtz.Columns.Add(0, "Cantidad")
            rtz.Columns.Add(1, "Codigo")
            rtz.Columns.Add(2, "Costo")
            rtz.Columns.Add(3, "s total")
            rtz.Columns.Add(4, "Tipo")
            MyData = New DataTable()
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1=@ccode1 " _
                & "order by ccode2 asc"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                rtz.Rows.Clear()
                Dim cargoitems As Boolean = True
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim t_import As Double, t_cost As Double, b_price As Double
                        ' Assigning the cell text to a Double relies on implicit conversion, so a
                        ' blank or non-numeric cporc1, ccosto or cventa1 throws and the Catch
                        ' returns 3 for the whole combo.
                        t_import = MyData.Rows(i)("cporc1").ToString()
                        t_cost = MyData.Rows(i)("ccosto").ToString()
                        b_price = MyData.Rows(i)("cventa1").ToString()
                        rtz.Rows.Add(t_import, MyData.Rows(i)("ccode2").ToString(), t_cost, b_price, MyData.Rows(i)("pdepaid").ToString())
                    Next
                End If
                ' The connection is closed before the check loop because each
                ' Set_RellenarExistenciasLocales call below opens and closes CoN on its own.
                CN_Close(CoN)
            Catch ex As Exception
                CN_Close(CoN)
                Get_ExisteCombos = 3
                Exit Function
            End Try
            Dim totalItemsCtrl As Integer = 0
            Dim Suma As Double = 0
            For k As Integer = 0 To rtz.RowCount - 1
                ' Suma is the component amount needed for the whole order: cporc1 2 with
                ' Lacantidad 3 needs 6, so with mSitio 'D1' and Ldep1 at 5 that component fails
                ' and the combo returns 3.
                Suma = CDbl(rtz.Item(0, k).Value) * Lacantidad
                Dim okbsta As Short = 1
                ' Unlike Get_ExisteProducts, main stock is tested only for 'EX'; a site text that
                ' is neither 'EX' nor 'D1' to 'D10' skips every comparison and the component
                ' passes. A component code without a productos row, or a failed read, counts as
                ' failing.
                If Set_RellenarExistenciasLocales(rtz.Item(1, k).Value) Then
                    If mSitio = "EX" Then
                        If Suma > Lexist Then okbsta = 2
                    ElseIf mSitio = "D1" Then
                        If Suma > Ldep1 Then okbsta = 2
                    ElseIf mSitio = "D2" Then
                        If Suma > Ldep2 Then okbsta = 2
                    ElseIf mSitio = "D3" Then
                        If Suma > Ldep3 Then okbsta = 2
                    ElseIf mSitio = "D4" Then
                        If Suma > Ldep4 Then okbsta = 2
                    ElseIf mSitio = "D5" Then
                        If Suma > Ldep5 Then okbsta = 2
                    ElseIf mSitio = "D6" Then
                        If Suma > Ldep6 Then okbsta = 2
                    ElseIf mSitio = "D7" Then
                        If Suma > Ldep7 Then okbsta = 2
                    ElseIf mSitio = "D8" Then
                        If Suma > Ldep8 Then okbsta = 2
                    ElseIf mSitio = "D9" Then
                        If Suma > Ldep9 Then okbsta = 2
                    ElseIf mSitio = "D10" Then
                        If Suma > Ldep10 Then okbsta = 2
                    End If
                Else
                    okbsta = 3
                End If
                If okbsta = 1 Then
                    totalItemsCtrl += 1
                End If
            Next
            If totalItemsCtrl = rtz.RowCount Then
                Get_ExisteCombos = 1
            Else
                Get_ExisteCombos = 3
            End If
        End If
    End Function
    'sabe si existe montos y manda valor santo
    Friend Function Get_ExistenceTotal(ByVal laIdenti As String) As Double
        ' Adds pexiste and the ten deposit columns only; pcomprometido and pproduce are left out
        ' of the total. The result starts at 0, so an unknown code or a failed read returns 0.
        Get_ExistenceTotal = 0
        If Set_RellenarExistenciasLocales(laIdenti) Then
            Get_ExistenceTotal = Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10
        End If
    End Function
    'sabe si existe servicios
    Friend Function Get_ExisteServicio(ByVal laIdenti As String) As Integer
        ' Returns 1 when a servicios row with this scode exists and 0 otherwise. A failed
        ' connection exits without assigning, and an Integer function then returns 0, the same as
        ' not found, which HistoricoMovimientosServicioDiarioLocaL relies on to skip logging.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode FROM servicios where scode=@scode"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", laIdenti)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' The early Return closes the connection itself because it leaves before the CN_Close
            ' that follows.
            If MyData.Rows.Count > 0 Then
                CN_Close(CoN)
                Return 1
            End If
            CN_Close(CoN)
            Get_ExisteServicio = 0
        Catch ex As Exception
            CN_Close(CoN)
            Get_ExisteServicio = 0
        End Try
    End Function
    ''' <summary>
    ''' True when at least one Lotes row matches lpcode and, when other is not empty, also lpcombo;
    ''' with an empty other any Lotes row of the code counts. A failed connection exits with the
    ''' Boolean default False, and any exception also gives False.
    ''' </summary>
    Friend Function Get_SearchLote(ByVal bfind As String, ByVal other As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim MtoLla As String = ""
        If other <> "" Then
            MtoLla = " and lpcombo=@lpcombo"
        End If
        Dim sqlstr As String = "select lexiste from Lotes where lpcode=@lpcode" & MtoLla & ""
        MyCommand.CommandText = sqlstr
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@lpcode", bfind)
        ' @lpcombo is added in both cases; when other is empty the statement text simply does not
        ' refer to it.
        MyCommand.Parameters.AddWithValue("@lpcombo", other)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim responder As Boolean = False
            If MyData.Rows.Count > 0 Then
                responder = True
            End If
            CN_Close(CoN)
            Get_SearchLote = responder
        Catch ex As Exception
            CN_Close(CoN)
            Get_SearchLote = False
        End Try
    End Function
    ''' <summary>
    ''' Sums one stock column over every Lotes row matching the code, narrowed to lpcombo when other
    ''' is given: nubica 1 to 10 reads lexiste1 to lexiste10 and any other value reads lexiste. For
    ''' example two rows with lexiste3 of 4 and 6, nubica 3 and an empty other return 10. A failed
    ''' connection returns the Double default 0, as does any exception.
    ''' </summary>
    Friend Function GET_TotalExisteLotes(ByVal bfind As String, ByVal other As String, ByVal nubica As Short) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim MtoLla As String = ""
        If other <> "" Then
            MtoLla = " and lpcombo=@lpcombo"
        End If
        Dim campoconsult As String = "lexiste"
        If nubica = 1 Then
            campoconsult = "lexiste1"
        ElseIf nubica = 2 Then
            campoconsult = "lexiste2"
        ElseIf nubica = 3 Then
            campoconsult = "lexiste3"
        ElseIf nubica = 4 Then
            campoconsult = "lexiste4"
        ElseIf nubica = 5 Then
            campoconsult = "lexiste5"
        ElseIf nubica = 6 Then
            campoconsult = "lexiste6"
        ElseIf nubica = 7 Then
            campoconsult = "lexiste7"
        ElseIf nubica = 8 Then
            campoconsult = "lexiste8"
        ElseIf nubica = 9 Then
            campoconsult = "lexiste9"
        ElseIf nubica = 10 Then
            campoconsult = "lexiste10"
        End If
        Dim sqlstr As String = "select " & campoconsult & " from Lotes where lpcode=@lpcode" & MtoLla & ""
        MyCommand.CommandText = sqlstr
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@lpcode", bfind)
        MyCommand.Parameters.AddWithValue("@lpcombo", other)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim responder As Double = 0
            If MyData.Rows.Count > 0 Then
                For k As Integer = 0 To MyData.Rows.Count - 1
                    Dim ltotal As Double = CDbl(MyData.Rows(k)(campoconsult).ToString())
                    responder += ltotal
                Next
            End If
            CN_Close(CoN)
            GET_TotalExisteLotes = responder
        Catch ex As Exception
            CN_Close(CoN)
            GET_TotalExisteLotes = 0
        End Try
    End Function
    ''' <summary>
    ''' Adds quanty to one stock column of a Lotes row, inserting the row when Get_SearchLote finds
    ''' none. nubica n maps to column lexiste n and 0 or an out-of-range value to lexiste; on insert
    ''' the same choice decides which of the eleven local amounts carries quanty, so eSamet feeds
    ''' lexiste, elamet lexiste1, deposito1 lexiste2 and so on up to deposito9 for lexiste10. With
    ''' Cambiaprecio True lpprecio is set to PrecioLote on insert and overwritten on update. The
    ''' result is whatever EjecutaParam reports.
    ''' </summary>
    Friend Function SET_Add_lotes(ByVal bfind As String, ByVal other As String, ByVal fechvence As String _
    , ByVal quanty As Double, ByVal Cambiaprecio As Boolean, ByVal PrecioLote As Double, ByVal nubica As Short) As Boolean
        Dim campoconsult As String = "lexiste"
        Dim eSamet As Double = 0, elamet As Double = 0, deposito1 As Double = 0, deposito2 As Double = 0
        Dim deposito3 As Double = 0, deposito4 As Double = 0, deposito5 As Double = 0, deposito6 As Double = 0
        Dim deposito7 As Double = 0, deposito8 As Double = 0, deposito9 As Double = 0
        ' Example: nubica 3 sets only deposito2, so a new row gets quanty in lexiste3 and 0 in the
        ' other ten stock columns, while an existing row gets lexiste3 increased.
        If nubica = 1 Then
            campoconsult = "lexiste1"
            elamet = quanty
        ElseIf nubica = 2 Then
            campoconsult = "lexiste2"
            deposito1 = quanty
        ElseIf nubica = 3 Then
            campoconsult = "lexiste3"
            deposito2 = quanty
        ElseIf nubica = 4 Then
            campoconsult = "lexiste4"
            deposito3 = quanty
        ElseIf nubica = 5 Then
            campoconsult = "lexiste5"
            deposito4 = quanty
        ElseIf nubica = 6 Then
            campoconsult = "lexiste6"
            deposito5 = quanty
        ElseIf nubica = 7 Then
            campoconsult = "lexiste7"
            deposito6 = quanty
        ElseIf nubica = 8 Then
            campoconsult = "lexiste8"
            deposito7 = quanty
        ElseIf nubica = 9 Then
            campoconsult = "lexiste9"
            deposito8 = quanty
        ElseIf nubica = 10 Then
            campoconsult = "lexiste10"
            deposito9 = quanty
        Else
            campoconsult = "lexiste"
            eSamet = quanty
        End If

        If Not Get_SearchLote(bfind, other) Then
            ' The existence check and the write below are separate statements, so the choice
            ' between insert and update depends on the Lotes state at the moment of the check.
            Dim txtdifere As String = ""
            Dim valdifcambpr As String = ""
            ' The column name and its value are added together so the INSERT column list and value
            ' list keep the same length. On insert the lpcombo value is stored upper-cased and cut
            ' to 20 characters, and the date passes through FechaFormatedYMD and is cut to 10
            ' characters before being written as a quoted literal.
            If Cambiaprecio Then
                txtdifere = ",lpprecio"
                valdifcambpr = "," & PrepararMontosDBLparaDB(PrecioLote)
            End If
            'lpcode,lpcombo char(20), lpvence date,lexiste double,lpprecio double
            If EjecutaParam("INSERT INTO lotes (lpcode,lpcombo,lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10" & txtdifere & ") VALUES(@lpcode,@lpcombo,'" & Left(FechaFormatedYMD(fechvence), 10) & "'," & PrepararMontosDBLparaDB(eSamet) & "," & PrepararMontosDBLparaDB(elamet) & "," & PrepararMontosDBLparaDB(deposito1) & "," & PrepararMontosDBLparaDB(deposito2) & "," & PrepararMontosDBLparaDB(deposito3) & "," & PrepararMontosDBLparaDB(deposito4) & "," & PrepararMontosDBLparaDB(deposito5) & "," & PrepararMontosDBLparaDB(deposito6) & "," & PrepararMontosDBLparaDB(deposito7) & "," & PrepararMontosDBLparaDB(deposito8) & "," & PrepararMontosDBLparaDB(deposito9) & valdifcambpr & ")", "@lpcode", bfind, "@lpcombo", Left(other.ToUpper, 20)) Then
                SET_Add_lotes = True
            Else
                SET_Add_lotes = False
            End If
        Else
            Dim valdifestab As String = ""
            If Cambiaprecio Then
                valdifestab = ",lpprecio=" & PrepararMontosDBLparaDB(PrecioLote)
            End If
            ' An existing row is increased in SQL (column = column + amount), so no read of the
            ' current value is needed. The Double is turned into text and a decimal comma replaced
            ' with a dot, so 2,5 under a comma culture is written as 2.5.
            If EjecutaParam("UPDATE lotes SET " & campoconsult & "=" & campoconsult & "+" & Replace(quanty, ",", ".") _
                           & valdifestab _
                           & " WHERE lpcode=@lpcode and lpcombo=@lpcombo", "@lpcode", bfind, "@lpcombo", other) Then
                SET_Add_lotes = True
            Else
                SET_Add_lotes = False
            End If
        End If

    End Function
    ''' <summary>
    ''' Subtracts quanty from one stock column of an existing Lotes row, using the same
    ''' nubica-to-lexiste mapping as SET_Add_lotes. When Get_SearchLote finds no row the function
    ''' exits without assigning and returns False, so removal never creates a row. The subtraction
    ''' is done in SQL without reading the current amount first.
    ''' </summary>
    Friend Function SET_Remover_lote(ByVal bfind As String, ByVal other As String, ByVal quanty As Double, ByVal nubica As Integer) As Boolean
        Dim campoconsult As String = "lexiste"
        If Get_SearchLote(bfind, other) Then
            If nubica = 1 Then
                campoconsult = "lexiste1"
            ElseIf nubica = 2 Then
                campoconsult = "lexiste2"
            ElseIf nubica = 3 Then
                campoconsult = "lexiste3"
            ElseIf nubica = 4 Then
                campoconsult = "lexiste4"
            ElseIf nubica = 5 Then
                campoconsult = "lexiste5"
            ElseIf nubica = 6 Then
                campoconsult = "lexiste6"
            ElseIf nubica = 7 Then
                campoconsult = "lexiste7"
            ElseIf nubica = 8 Then
                campoconsult = "lexiste8"
            ElseIf nubica = 9 Then
                campoconsult = "lexiste9"
            ElseIf nubica = 10 Then
                campoconsult = "lexiste10"
            Else
                campoconsult = "lexiste"
            End If
            If EjecutaParam("UPDATE lotes SET " & campoconsult & "=" & campoconsult & "-" & PrepararMontosDBLparaDB(quanty) & " WHERE lpcode=@lpcode and lpcombo=@lpcombo", "@lpcode", bfind, "@lpcombo", other) Then
                SET_Remover_lote = True
            Else
                SET_Remover_lote = False
            End If
        Else
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Spreads one receipt over a Lotes row: each column amount above zero is multiplied by the
    ''' pack size and added through SET_Add_lotes, index 0 for exlocal and 1 to 10 for dep1 to
    ''' dep10, always with Cambiaprecio True so lpprecio is set to PrecioLote. nLote is passed as
    ''' the lpcombo key and Nfecha as the date. Returns True when at least one call succeeded, so a
    ''' partial failure still reports True; with every amount at 0 nothing is written and the result
    ''' is False.
    ''' </summary>
    Friend Function Set_AddIrrlevantLotes(ByVal laIdenti As String, ByVal nLote As String, ByVal Nfecha As String _
    , ByVal qtyEmpaque As Double, ByVal PrecioLote As Double _
    , ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double _
    , ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double _
    , ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double _
    , ByVal dep10 As Double) As Boolean
        ' The guard rejects only when both nLote and Nfecha are empty; either one alone lets the
        ' method go on.
        If nLote = "" And Nfecha = "" Then
            Set_AddIrrlevantLotes = False
        Else
            ' A pack size of 0 counts as 1 so the products below keep the entered amounts.
            ' Example: qtyEmpaque 12 and dep2 3 add 36 to lexiste2 through index 2.
            If qtyEmpaque = 0 Then qtyEmpaque = 1
            Dim ldeposkqty As Short = 0
            If exlocal > 0 Then
                Dim el_qty As Double = exlocal * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 0) Then ldeposkqty += 1
            End If
            If dep1 > 0 Then
                Dim el_qty As Double = dep1 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 1) Then ldeposkqty += 1
            End If
            If dep2 > 0 Then
                Dim el_qty As Double = dep2 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 2) Then ldeposkqty += 1
            End If
            If dep3 > 0 Then
                Dim el_qty As Double = dep3 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 3) Then ldeposkqty += 1
            End If
            If dep4 > 0 Then
                Dim el_qty As Double = dep4 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 4) Then ldeposkqty += 1
            End If
            If dep5 > 0 Then
                Dim el_qty As Double = dep5 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 5) Then ldeposkqty += 1
            End If
            If dep6 > 0 Then
                Dim el_qty As Double = dep6 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 6) Then ldeposkqty += 1
            End If
            If dep7 > 0 Then
                Dim el_qty As Double = dep7 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 7) Then ldeposkqty += 1
            End If
            If dep8 > 0 Then
                Dim el_qty As Double = dep8 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 8) Then ldeposkqty += 1
            End If
            If dep9 > 0 Then
                Dim el_qty As Double = dep9 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 9) Then ldeposkqty += 1
            End If
            If dep10 > 0 Then
                Dim el_qty As Double = dep10 * qtyEmpaque
                If SET_Add_lotes(laIdenti, nLote, Nfecha, el_qty, True, PrecioLote, 10) Then ldeposkqty += 1
            End If
            If ldeposkqty > 0 Then
                Set_AddIrrlevantLotes = True
            Else
                Set_AddIrrlevantLotes = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Removal counterpart of Set_AddIrrlevantLotes: every amount above zero, times the pack size,
    ''' is subtracted through SET_Remover_lote from the Lotes row keyed by nLote. Nfecha only takes
    ''' part in the empty-input guard. Since SET_Remover_lote returns False when no row exists,
    ''' removing from an unknown key returns False overall.
    ''' </summary>
    Friend Function Set_RemoveIrrlevantLotes(ByVal laIdenti As String, ByVal nLote As String, ByVal Nfecha As String _
    , ByVal qtyEmpaque As Double, ByVal PrecioLote As Double _
    , ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double _
    , ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double _
    , ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double _
    , ByVal dep10 As Double) As Boolean
        If nLote = "" And Nfecha = "" Then
            Set_RemoveIrrlevantLotes = False
        Else
            ' Same pack rule as the add path: 0 counts as 1, so exlocal 4 with qtyEmpaque 0
            ' removes 4 from lexiste, and exlocal 4 with qtyEmpaque 6 removes 24.
            If qtyEmpaque = 0 Then qtyEmpaque = 1
            Dim ldeposkqty As Short = 0
            If exlocal > 0 Then
                Dim el_qty As Double = exlocal * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 0) Then ldeposkqty += 1
            End If
            If dep1 > 0 Then
                Dim el_qty As Double = dep1 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 1) Then ldeposkqty += 1
            End If
            If dep2 > 0 Then
                Dim el_qty As Double = dep2 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 2) Then ldeposkqty += 1
            End If
            If dep3 > 0 Then
                Dim el_qty As Double = dep3 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 3) Then ldeposkqty += 1
            End If
            If dep4 > 0 Then
                Dim el_qty As Double = dep4 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 4) Then ldeposkqty += 1
            End If
            If dep5 > 0 Then
                Dim el_qty As Double = dep5 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 5) Then ldeposkqty += 1
            End If
            If dep6 > 0 Then
                Dim el_qty As Double = dep6 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 6) Then ldeposkqty += 1
            End If
            If dep7 > 0 Then
                Dim el_qty As Double = dep7 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 7) Then ldeposkqty += 1
            End If
            If dep8 > 0 Then
                Dim el_qty As Double = dep8 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 8) Then ldeposkqty += 1
            End If
            If dep9 > 0 Then
                Dim el_qty As Double = dep9 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 9) Then ldeposkqty += 1
            End If
            If dep10 > 0 Then
                Dim el_qty As Double = dep10 * qtyEmpaque
                If SET_Remover_lote(laIdenti, nLote, el_qty, 10) Then ldeposkqty += 1
            End If
            If ldeposkqty > 0 Then
                Set_RemoveIrrlevantLotes = True
            Else
                Set_RemoveIrrlevantLotes = False
            End If
        End If
    End Function
    ''' <summary>
    ''' True when a tycolorfull row exists for tcfcod with tcftalla equal to latalla and tfccolor
    ''' equal to elcolor. When both numbers are 0 the filter is dropped and any row of the code
    ''' counts. The two Integers are concatenated into the text; a failed connection exits with the
    ''' Boolean default False.
    ''' </summary>
    Friend Function Get_SearchTallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim MtoLla As String = " and tcftalla=" & latalla & " and tfccolor=" & elcolor
        If elcolor = 0 And latalla = 0 Then
            MtoLla = ""
        End If
        Dim sqlstr As String = "select tfexiste from tycolorfull where tcfcod=@tcfcod" & MtoLla & ""
        MyCommand.CommandText = sqlstr
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@tcfcod", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim responder As Boolean = False
            If MyData.Rows.Count > 0 Then
                responder = True
            End If
            CN_Close(CoN)
            Get_SearchTallaColor = responder
        Catch ex As Exception
            CN_Close(CoN)
            Get_SearchTallaColor = False
        End Try
    End Function
    ''' <summary>
    ''' Sums one stock column of tycolorfull over the matching rows: with solocuenta True every row
    ''' of the code is added whatever latalla and elcolor hold, otherwise only rows with that
    ''' tcftalla and tfccolor. nubica 1 to 10 reads tfexiste1 to tfexiste10, any other value
    ''' tfexiste. A failed connection returns the Double default 0, and so does any exception.
    ''' </summary>
    Friend Function GET_TotalExisteTallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer, ByVal solocuenta As Boolean, ByVal nubica As Short) As Double
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim MtoLla As String = ""
        If Not solocuenta Then
            MtoLla = " and tcftalla=" & latalla & " and tfccolor=" & elcolor
        End If
        Dim campoconsult As String = "tfexiste"
        If nubica = 1 Then
            campoconsult = "tfexiste1"
        ElseIf nubica = 2 Then
            campoconsult = "tfexiste2"
        ElseIf nubica = 3 Then
            campoconsult = "tfexiste3"
        ElseIf nubica = 4 Then
            campoconsult = "tfexiste4"
        ElseIf nubica = 5 Then
            campoconsult = "tfexiste5"
        ElseIf nubica = 6 Then
            campoconsult = "tfexiste6"
        ElseIf nubica = 7 Then
            campoconsult = "tfexiste7"
        ElseIf nubica = 8 Then
            campoconsult = "tfexiste8"
        ElseIf nubica = 9 Then
            campoconsult = "tfexiste9"
        ElseIf nubica = 10 Then
            campoconsult = "tfexiste10"
        End If
        Dim sqlstr As String = "select " & campoconsult & " from tycolorfull where tcfcod=@tcfcod" & MtoLla & ""
        MyCommand.CommandText = sqlstr
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@tcfcod", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim sumin As Double = 0
            If MyData.Rows.Count > 0 Then
                For vjd As Integer = 0 To MyData.Rows.Count - 1
                    Dim ltotal As Double = CDbl(MyData.Rows(vjd)(campoconsult).ToString())
                    sumin += ltotal
                Next
            End If
            CN_Close(CoN)
            GET_TotalExisteTallaColor = sumin
        Catch ex As Exception
            CN_Close(CoN)
            GET_TotalExisteTallaColor = 0
        End Try
    End Function
    ''' <summary>
    ''' Adds quanty, scaled by the pack size, to one stock column of the tycolorfull row for bfind,
    ''' latalla and elcolor, inserting the row with tfprecio from laprice when Get_SearchTallaColor
    ''' finds none. As with Lotes, nubica n feeds tfexiste n; on insert eSamet supplies tfexiste,
    ''' elamet tfexiste1 and deposito1 to deposito9 tfexiste2 to tfexiste10. An existing row keeps
    ''' its tfprecio.
    ''' </summary>
    Friend Function SET_Add_TallaColor(ByVal bfind As String, ByVal latalla As Integer, _
    ByVal elcolor As Integer, ByVal quanty As Double, ByVal laprice As Double, ByVal Quantyempaque As Double, ByVal nubica As Short) As Boolean
        ' Pack sizes of 0 and 1 leave quanty as given; above 1 it is multiplied, so quanty 3 with
        ' a pack of 6 becomes 18 before the column is chosen. This method scales by itself,
        ' whereas SET_Remove_TallaColor expects amounts already scaled.
        If Quantyempaque = 0 Then Quantyempaque = 1
        If Quantyempaque > 1 Then
            quanty *= Quantyempaque
        End If
        Dim campoconsult As String = "tfexiste"
        Dim eSamet As Double = 0, elamet As Double = 0, deposito1 As Double = 0, deposito2 As Double = 0
        Dim deposito3 As Double = 0, deposito4 As Double = 0, deposito5 As Double = 0, deposito6 As Double = 0
        Dim deposito7 As Double = 0, deposito8 As Double = 0, deposito9 As Double = 0
        If nubica = 1 Then
            campoconsult = "tfexiste1"
            elamet = quanty
        ElseIf nubica = 2 Then
            campoconsult = "tfexiste2"
            deposito1 = quanty
        ElseIf nubica = 3 Then
            campoconsult = "tfexiste3"
            deposito2 = quanty
        ElseIf nubica = 4 Then
            campoconsult = "tfexiste4"
            deposito3 = quanty
        ElseIf nubica = 5 Then
            campoconsult = "tfexiste5"
            deposito4 = quanty
        ElseIf nubica = 6 Then
            campoconsult = "tfexiste6"
            deposito5 = quanty
        ElseIf nubica = 7 Then
            campoconsult = "tfexiste7"
            deposito6 = quanty
        ElseIf nubica = 8 Then
            campoconsult = "tfexiste8"
            deposito7 = quanty
        ElseIf nubica = 9 Then
            deposito8 = quanty
            campoconsult = "tfexiste9"
        ElseIf nubica = 10 Then
            campoconsult = "tfexiste10"
            deposito9 = quanty
        Else
            eSamet = quanty
        End If
        ' With latalla and elcolor both 0 the search drops its filter, so any row of the code
        ' sends control to the update branch, whose WHERE then asks for tcftalla 0 and tfccolor 0.
        If Not Get_SearchTallaColor(bfind, latalla, elcolor) Then
            If EjecutaParam("INSERT INTO tycolorfull (tcfcod,tcftalla,tfccolor" _
                           & ",tfexiste,tfexiste1,tfexiste2,tfexiste3,tfexiste4,tfexiste5,tfexiste6,tfexiste7,tfexiste8,tfexiste9,tfexiste10,tfprecio) values(@tcfcod," & latalla & "," & elcolor _
                           & "," & PrepararMontosDBLparaDB(eSamet) & "," & PrepararMontosDBLparaDB(elamet) & "," & PrepararMontosDBLparaDB(deposito1) & _
                           "," & PrepararMontosDBLparaDB(deposito2) & "," & PrepararMontosDBLparaDB(deposito3) & "," & PrepararMontosDBLparaDB(deposito4) & _
                           "," & PrepararMontosDBLparaDB(deposito5) & "," & PrepararMontosDBLparaDB(deposito6) & "," & PrepararMontosDBLparaDB(deposito7) & _
                           "," & PrepararMontosDBLparaDB(deposito8) & "," & PrepararMontosDBLparaDB(deposito9) & _
                           "," & Replace(laprice, ",", ".") & ")", "@tcfcod", bfind) Then
                SET_Add_TallaColor = True
            Else
                SET_Add_TallaColor = False
            End If
        Else
            If EjecutaParam("UPDATE tycolorfull SET " & campoconsult & "=" & campoconsult & "+" & Replace(quanty, ",", ".") _
                           & " where tcfcod=@tcfcod and tcftalla=" & latalla & _
                           " and tfccolor=" & elcolor & "", "@tcfcod", bfind) Then
                SET_Add_TallaColor = True
            Else
                SET_Add_TallaColor = False
            End If
        End If

    End Function
    ''' <summary>
    ''' Subtracts quanty as given, without pack scaling, from one stock column of an existing
    ''' tycolorfull row; nubica outside 1 to 10 keeps tfexiste. When no row matches the function
    ''' exits without assigning and returns False.
    ''' </summary>
    Friend Function SET_Remove_TallaColor(ByVal bfind As String, ByVal latalla As Integer, ByVal elcolor As Integer, ByVal quanty As Double, ByVal nubica As Short) As Boolean
        Dim campoconsult As String = "tfexiste"
        If Get_SearchTallaColor(bfind, latalla, elcolor) Then
            If nubica = 1 Then
                campoconsult = "tfexiste1"
            ElseIf nubica = 2 Then
                campoconsult = "tfexiste2"
            ElseIf nubica = 3 Then
                campoconsult = "tfexiste3"
            ElseIf nubica = 4 Then
                campoconsult = "tfexiste4"
            ElseIf nubica = 5 Then
                campoconsult = "tfexiste5"
            ElseIf nubica = 6 Then
                campoconsult = "tfexiste6"
            ElseIf nubica = 7 Then
                campoconsult = "tfexiste7"
            ElseIf nubica = 8 Then
                campoconsult = "tfexiste8"
            ElseIf nubica = 9 Then
                campoconsult = "tfexiste9"
            ElseIf nubica = 10 Then
                campoconsult = "tfexiste10"
            End If
            If EjecutaParam("UPDATE tycolorfull SET " & campoconsult & "=" & campoconsult & "-" & Replace(quanty, ",", ".") _
                           & " where tcfcod=@tcfcod and tcftalla=" & latalla & _
                           " and tfccolor=" & elcolor & "", "@tcfcod", bfind) Then
                SET_Remove_TallaColor = True
            Else
                SET_Remove_TallaColor = False
            End If
        Else
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Applies one receipt per column to tycolorfull: each amount above zero is passed unscaled
    ''' together with qtyempaque so SET_Add_TallaColor does the multiplication, index 0 for exlocal
    ''' and 1 to 10 for dep1 to dep10. latalla and elcolor both 0 are rejected with False. True as
    ''' soon as one column was written, False when nothing was.
    ''' </summary>
    Friend Function Set_AddIrrlevantTallaColor(ByVal laIdenti As String, ByVal laTalla As Integer _
                                              , ByVal elColor As Integer, ByVal laPrice As Double, ByVal qtyempaque As Double _
                                              , ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double _
                                              , ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double _
                                              , ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double _
                                              , ByVal dep10 As Double) As Boolean
        If laTalla = 0 And elColor = 0 Then
            Set_AddIrrlevantTallaColor = False
        Else
            Dim ldeposkqty As Short = 0
            If exlocal > 0 Then
                Dim el_qty As Double = exlocal
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 0) Then ldeposkqty += 1
            End If
            If dep1 > 0 Then
                Dim el_qty As Double = dep1
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 1) Then ldeposkqty += 1
            End If
            If dep2 > 0 Then
                Dim el_qty As Double = dep2
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 2) Then ldeposkqty += 1
            End If
            If dep3 > 0 Then
                Dim el_qty As Double = dep3
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 3) Then ldeposkqty += 1
            End If
            If dep4 > 0 Then
                Dim el_qty As Double = dep4
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 4) Then ldeposkqty += 1
            End If
            If dep5 > 0 Then
                Dim el_qty As Double = dep5
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 5) Then ldeposkqty += 1
            End If
            If dep6 > 0 Then
                Dim el_qty As Double = dep6
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 6) Then ldeposkqty += 1
            End If
            If dep7 > 0 Then
                Dim el_qty As Double = dep7
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 7) Then ldeposkqty += 1
            End If
            If dep8 > 0 Then
                Dim el_qty As Double = dep8
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 8) Then ldeposkqty += 1
            End If
            If dep9 > 0 Then
                Dim el_qty As Double = dep9
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 9) Then ldeposkqty += 1
            End If
            If dep10 > 0 Then
                Dim el_qty As Double = dep10
                If SET_Add_TallaColor(laIdenti, laTalla, elColor, el_qty, laPrice, qtyempaque, 10) Then ldeposkqty += 1
            End If
            If ldeposkqty > 0 Then
                Set_AddIrrlevantTallaColor = True
            Else
                Set_AddIrrlevantTallaColor = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Removal counterpart of Set_AddIrrlevantTallaColor. Here each amount is multiplied by the
    ''' pack size before the call because SET_Remove_TallaColor does not scale, so both paths move
    ''' the same quantity for the same inputs; for example dep5 2 with qtyEmpaque 10 subtracts 20
    ''' from tfexiste5. A pack size of 0 counts as 1, and the result is True when any column was
    ''' updated.
    ''' </summary>
    Friend Function Set_RemoveIrrlevanTallaColor(ByVal laIdenti As String, ByVal laTalla As Integer _
                                                 , ByVal elColor As Integer, ByVal laPrice As Double, ByVal qtyEmpaque As Double _
                                                 , ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double _
                                                 , ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double _
                                                 , ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double _
                                                 , ByVal dep10 As Double) As Boolean
        If laTalla = 0 And elColor = 0 Then
            Set_RemoveIrrlevanTallaColor = False
        Else
            If qtyEmpaque = 0 Then qtyEmpaque = 1
            Dim ldeposkqty As Short = 0
            If exlocal > 0 Then
                Dim el_qty As Double = exlocal * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 0) Then ldeposkqty += 1
            End If
            If dep1 > 0 Then
                Dim el_qty As Double = dep1 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 1) Then ldeposkqty += 1
            End If
            If dep2 > 0 Then
                Dim el_qty As Double = dep2 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 2) Then ldeposkqty += 1
            End If
            If dep3 > 0 Then
                Dim el_qty As Double = dep3 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 3) Then ldeposkqty += 1
            End If
            If dep4 > 0 Then
                Dim el_qty As Double = dep4 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 4) Then ldeposkqty += 1
            End If
            If dep5 > 0 Then
                Dim el_qty As Double = dep5 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 5) Then ldeposkqty += 1
            End If
            If dep6 > 0 Then
                Dim el_qty As Double = dep6 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 6) Then ldeposkqty += 1
            End If
            If dep7 > 0 Then
                Dim el_qty As Double = dep7 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 7) Then ldeposkqty += 1
            End If
            If dep8 > 0 Then
                Dim el_qty As Double = dep8 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 8) Then ldeposkqty += 1
            End If
            If dep9 > 0 Then
                Dim el_qty As Double = dep9 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 9) Then ldeposkqty += 1
            End If
            If dep10 > 0 Then
                Dim el_qty As Double = dep10 * qtyEmpaque
                If SET_Remove_TallaColor(laIdenti, laTalla, elColor, el_qty, 10) Then ldeposkqty += 1
            End If
            If ldeposkqty > 0 Then
                Set_RemoveIrrlevanTallaColor = True
            Else
                Set_RemoveIrrlevanTallaColor = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Moves Lacantidad from one stock column into pproduce: FromWhere 0 uses pexiste and a
    ''' positive n uses pdeposito n. Returns 3 when the product row cannot be read or the update
    ''' fails, 2 when VenderSinExiste is off and GET_ExistenceInUbicaTry reports less than
    ''' Lacantidad, and 1 after the update. Set_RellenarExistenciasLocales serves here only as an
    ''' existence test.
    ''' </summary>
    Friend Function Set_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        If Set_RellenarExistenciasLocales(laIdenti) Then
            ' campotexstr is the left half of an in-SQL subtraction; appending '-' and the amount
            ' yields, for FromWhere 3 and 5 units, pdeposito3=pdeposito3-5 together with
            ' pproduce=pproduce+5, so the sum of the two columns stays the same.
            Dim campotexstr As String = "pexiste=pexiste"
            If FromWhere > 0 Then
                campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
            End If

            Dim existenciaprincipal As Double = GET_ExistenceInUbicaTry(laIdenti, FromWhere)


            ' With VenderSinExiste set the stock test is skipped, so the update runs whatever the
            ' column currently holds.
            If Not VenderSinExiste Then
                If Lacantidad > existenciaprincipal Then
                    Set_ProducirINI = 2
                    Exit Function
                End If
            End If



            If EjecutaParam("UPDATE productos SET " & campotexstr & "-" & PrepararMontosDBLparaDB(CDbl(My_Formati(Lacantidad, 3, 0))) & ",pproduce=pproduce+" & PrepararMontosDBLparaDB(CDbl(My_Formati(Lacantidad, 3, 0))) & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
                Set_ProducirINI = 1
            Else
                Set_ProducirINI = 3
                Exit Function
            End If
        Else
            Set_ProducirINI = 3
        End If
    End Function
    ''' <summary>
    ''' Reverses Set_ProducirINI: Lacantidad is added back to the column picked by FromWhere and
    ''' taken out of pproduce, with no existence or stock test. Returns 1 when EjecutaParam reports
    ''' success and 3 otherwise.
    ''' </summary>
    Friend Function Des_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer

        Dim campotexstr As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If

        If EjecutaParam("UPDATE productos SET " & campotexstr & "+" & PrepararMontosDBLparaDB(CDbl(My_Formati(Lacantidad, 3, 0))) & ",pproduce=pproduce-" & PrepararMontosDBLparaDB(CDbl(My_Formati(Lacantidad, 3, 0))) & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
            Des_ProducirINI = 1
        Else
            Des_ProducirINI = 3
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Runs Set_ProducirINI's movement for every component of a combo in two passes over its
    ''' CombosS rows. The first pass tests each component's stock and returns 2 before any write
    ''' when one is short; the second moves cporc1 × Lacantidad from the chosen column into pproduce
    ''' for each component. Rows whose pdepaid is 4 are skipped in both passes but counted as done.
    ''' Returns 3 for a combo with no rows, a read error or any failed component update, and 1 when
    ''' every row is counted.
    ''' </summary>
    Friend Function Set_ComBO_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Set_ComBO_ProducirINI = 3
        Else
            Dim rtz As New DataGridView
            rtz.AllowUserToAddRows = False
            rtz.Columns.Clear()
            rtz.Rows.Clear()
            rtz.Columns.Add(0, "Cantidad")
            rtz.Columns.Add(1, "Codigo")
            rtz.Columns.Add(2, "Costo")
            rtz.Columns.Add(3, "s total")
            rtz.Columns.Add(4, "Tipo")
            MyData = New DataTable()
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1=@ccode1 " _
                & "order by ccode2 asc"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                rtz.Rows.Clear()
                ' cargoitems turns True only after at least one CombosS row was loaded, so a combo
                ' without components ends with 3 right after the connection is closed.
                Dim cargoitems As Boolean = False
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim t_import As Double, t_cost As Double, b_price As Double
                        t_import = MyData.Rows(i)("cporc1").ToString()
                        t_cost = MyData.Rows(i)("ccosto").ToString()
                        b_price = MyData.Rows(i)("cventa1").ToString()
                        rtz.Rows.Add(t_import, MyData.Rows(i)("ccode2").ToString(), t_cost, b_price, Val(MyData.Rows(i)("pdepaid").ToString()))
                    Next
                    cargoitems = True
                End If
                CN_Close(CoN)
                If Not cargoitems Then
                    Set_ComBO_ProducirINI = 3
                    Exit Function
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Set_ComBO_ProducirINI = 3
                Exit Function
            End Try
            ' AlgunSuceso records a shortage, and the loop stops at the first short component.
            ' Components whose productos row cannot be read skip the test and still get their
            ' update in the second pass.
            Dim AlgunSuceso As Boolean = False
            For k As Integer = 0 To rtz.RowCount - 1

                If Not Val(rtz.Item(4, k).Value) = 4 Then
                    If Set_RellenarExistenciasLocales(rtz.Item(1, k).Value) Then

                        Dim campotexstr As String = "pexiste=pexiste"
                        If FromWhere > 0 Then
                            campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                        End If
                        Dim existenciaprincipal As Double = GET_ExistenceInUbicaTry(rtz.Item(1, k).Value, FromWhere)
                        Dim suma1 As Double = CDbl(rtz.Item(0, k).Value)
                        If Not VenderSinExiste Then
                            ' Example: cporc1 0.5 and Lacantidad 4 need 2; if
                            ' GET_ExistenceInUbicaTry returns 1.5 the method returns 2 and no
                            ' component is written.
                            If suma1 * Lacantidad > existenciaprincipal Then
                                AlgunSuceso = True
                                Exit For
                            End If
                        End If

                    End If
                End If

            Next
            If AlgunSuceso Then
                Set_ComBO_ProducirINI = 2
                Exit Function
            Else
                ' elConteo has to end equal to RowCount for a 1. Each component is changed by its
                ' own statement, so a 3 from this loop can follow updates already applied to
                ' earlier components.
                Dim elConteo As Integer = 0
                For k As Integer = 0 To rtz.RowCount - 1
                    If Val(rtz.Item(4, k).Value) = 4 Then
                        elConteo += 1
                        Continue For
                    End If
                    Dim campotexstr As String = "pexiste=pexiste"
                    If FromWhere > 0 Then
                        campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                    End If
                    Dim suma1 As Double = CDbl(rtz.Item(0, k).Value)
                    If EjecutaParam("UPDATE productos SET " & campotexstr & "-" _
                      & PrepararMontosDBLparaDB(CDbl(My_Formati(suma1 * Lacantidad, 3, 0))) _
                      & ",pproduce=pproduce+" & PrepararMontosDBLparaDB(CDbl(My_Formati(suma1 * Lacantidad, 3, 0))) & " WHERE pcode=@pcode", "@pcode", rtz.Item(1, k).Value) Then
                        elConteo += 1
                    End If
                Next


                If elConteo = rtz.RowCount Then
                    rtz.Dispose()
                    Set_ComBO_ProducirINI = 1
                Else
                    rtz.Dispose()
                    Set_ComBO_ProducirINI = 3
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Reverses Set_ComBO_ProducirINI: for each component other than pdepaid 4 it adds cporc1 ×
    ''' Lacantidad back to the column picked by FromWhere and subtracts it from pproduce, with no
    ''' stock test. A combo with no CombosS rows or a read error returns 3; the result is 1 only
    ''' when every row is counted.
    ''' </summary>
    Friend Function Des_ComBO_ProducirINI(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer, Optional ByVal SinExistencia As Boolean = False) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Des_ComBO_ProducirINI = 3
        Else
            Dim rtz As New DataGridView
            rtz.AllowUserToAddRows = False
            rtz.Columns.Clear()
            rtz.Rows.Clear()
            rtz.Columns.Add(0, "Cantidad")
            rtz.Columns.Add(1, "Codigo")
            rtz.Columns.Add(2, "Costo")
            rtz.Columns.Add(3, "s total")
            rtz.Columns.Add(4, "Tipo")
            MyData = New DataTable()
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1=@ccode1 " _
                & "order by ccode2 asc"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                rtz.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim t_import As Double, t_cost As Double, b_price As Double
                        t_import = MyData.Rows(i)("cporc1").ToString()
                        t_cost = MyData.Rows(i)("ccosto").ToString()
                        b_price = MyData.Rows(i)("cventa1").ToString()
                        rtz.Rows.Add(t_import, MyData.Rows(i)("ccode2").ToString(), t_cost, b_price, MyData.Rows(i)("pdepaid").ToString())
                    Next
                    CN_Close(CoN)
                Else
                    CN_Close(CoN)
                    Des_ComBO_ProducirINI = 3
                    Exit Function
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Des_ComBO_ProducirINI = 3
                Exit Function
            End Try
            Dim elConteo As Integer = 0
            For k As Integer = 0 To rtz.RowCount - 1
                If Val(rtz.Item(4, k).Value) = 4 Then
                    elConteo += 1
                    Continue For
                End If

                Dim campotexstr As String = "pexiste=pexiste"
                If FromWhere > 0 Then
                    campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
                End If
                ' The amount goes through My_Formati and then has a decimal comma replaced with a
                ' dot directly, so the text sent for the stock column and for pproduce is the same
                ' figure.
                If EjecutaParam("UPDATE productos SET " & campotexstr & "+" _
                   & Replace(My_Formati(CDbl(rtz.Item(0, k).Value) * Lacantidad, 3, 0), ",", ".") _
                   & ",pproduce=pproduce-" & Replace(My_Formati(CDbl(rtz.Item(0, k).Value) * Lacantidad, 3, 0), ",", ".") & " WHERE pcode=@pcode", "@pcode", rtz.Item(1, k).Value) Then
                    elConteo += 1
                End If
            Next
            If elConteo = rtz.RowCount Then
                rtz.Dispose()
                Des_ComBO_ProducirINI = 1
            Else
                rtz.Dispose()
                Des_ComBO_ProducirINI = 3
            End If
        End If
    End Function
    ''' <summary>
    ''' Closes a production run for one product: Lacantidad leaves pproduce and is added to
    ''' pproducido, and lacostouni × Lacantidad is added to ptotalproducido; for example 4 units at
    ''' 2.5 add 10. Returns 1 after the update and history row, 3 when the update fails; when the
    ''' product row cannot be read neither branch runs and the Integer default 0 comes back.
    ''' </summary>
    Friend Function Set_ProducirFIN(ByVal laIdenti As String, ByVal Lacantidad As Double _
                                    , ByVal lacostouni As Double, ByVal ldetproduce As String) As Integer
        If Set_RellenarExistenciasLocales(laIdenti) Then
            If EjecutaParam("UPDATE productos SET pproduce=pproduce-" & PrepararMontosDBLparaDB(Lacantidad) & ",pproducido=pproducido+" & PrepararMontosDBLparaDB(Lacantidad) _
                           & ",ptotalproducido=ptotalproducido+" _
                           & Replace(My_Formati(CDbl(lacostouni * Lacantidad), decTot, 0), ",", ".") & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
                ' The history row is written after the update, and its call rereads the product,
                ' so mexistefinal reflects the stock after this change.
                HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Uso en producción " & ldetproduce,
                                                         "",
                                                         CDbl(My_Formati(Lacantidad, 3, 0)),
                                                         CDbl(My_Formati(lacostouni * Lacantidad, decTot, 0)), 1, 0)
                Return 1
            Else
                Return 3
            End If
        End If
    End Function
    ''' <summary>
    ''' Applies Set_ProducirFIN's movement to each combo component: cporc1 × Lacantidad leaves
    ''' pproduce for pproducido, ccosto (grid column 2) times that amount is added to
    ''' ptotalproducido, and a history row is written per component. Rows with pdepaid 4 count as
    ''' done without a write. No CombosS rows or a read error give 3; 1 needs every row counted.
    ''' </summary>
    Friend Function Set_ComBO_ProducirFIN(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal ldetproduce As String) As Integer

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Set_ComBO_ProducirFIN = 3
        Else
            Dim rtz As New DataGridView
            rtz.AllowUserToAddRows = False
            rtz.Columns.Clear()
            rtz.Rows.Clear()
            rtz.Columns.Add(0, "Cantidad")
            rtz.Columns.Add(1, "Codigo")
            rtz.Columns.Add(2, "Costo")
            rtz.Columns.Add(3, "s total")
            rtz.Columns.Add(4, "Tipo")
            MyData = New DataTable()
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1=@ccode1 " _
                & "order by ccode2 asc"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                rtz.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim t_import As Double, t_cost As Double, b_price As Double
                        t_import = MyData.Rows(i)("cporc1").ToString()
                        t_cost = MyData.Rows(i)("ccosto").ToString()
                        b_price = MyData.Rows(i)("cventa1").ToString()
                        rtz.Rows.Add(t_import, MyData.Rows(i)("ccode2").ToString(), t_cost, b_price, MyData.Rows(i)("pdepaid").ToString())
                    Next
                    CN_Close(CoN)
                Else
                    CN_Close(CoN)
                    Set_ComBO_ProducirFIN = 3
                    Exit Function
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Set_ComBO_ProducirFIN = 3
                Exit Function
            End Try
            Dim elConteo As Integer = 0
            For k As Integer = 0 To rtz.RowCount - 1
                If Val(rtz.Item(4, k).Value) = 4 Then
                    elConteo += 1
                    Continue For
                End If
                ' The component amount is formatted once and reused for the update, the cost and
                ' the history row, so all three agree; cporc1 1.5 and Lacantidad 2 give 3, and
                ' with ccosto 4 the cost added is 12.
                Dim lacantcortada As Double = CDbl(My_Formati(CDbl(rtz.Item(0, k).Value) * Lacantidad, 3, 0))
                If EjecutaParam("UPDATE productos SET pproduce=pproduce-" & Replace(lacantcortada, ",", ".") _
                               & ",pproducido=pproducido+" & Replace(lacantcortada, ",", ".") _
                               & ",ptotalproducido=ptotalproducido+" _
                               & Replace(My_Formati(CDbl(rtz.Item(2, k).Value) * lacantcortada, decTot, 0), ",", ".") & " WHERE pcode=@pcode", "@pcode", rtz.Item(1, k).Value) Then
                    'insert not prove if is a servicio o producto
                    HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, rtz.Item(1, k).Value, "Uso en producción " & ldetproduce,
                                                         "",
                                                         lacantcortada,
                                                         CDbl(My_Formati(CDbl(rtz.Item(2, k).Value) * lacantcortada, decTot, 0)), 1, 0)
                    elConteo += 1
                End If
            Next
            If elConteo = rtz.RowCount Then
                rtz.Dispose()
                Set_ComBO_ProducirFIN = 1
            Else
                rtz.Dispose()
                Set_ComBO_ProducirFIN = 3
            End If
        End If

    End Function
    ''' <summary>
    ''' Moves Lacantidad from one stock column into pcomprometido for the upper-cased code. When
    ''' GET_ExistenceInUbicaTry reports less than Lacantidad the column is read a second time, and
    ''' only if both reads are short and neither Nsines nor VenderSinExiste is set does the method
    ''' return 2 without writing. Returns 1 after a successful update and 3 when it fails.
    ''' </summary>
    Friend Function Set_ComprometeProducts(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer, ByVal Nsines As Boolean) As Integer
        Dim existenciaprincipal As Double = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)
        If Lacantidad > existenciaprincipal Then



            existenciaprincipal = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)
            If Lacantidad > existenciaprincipal Then
                Dim comprobaciones As Boolean = True
                ' Either flag lets the move through even when the column holds less: with 4 in
                ' stock, Lacantidad 6 and Nsines True the update still subtracts 6.
                If Nsines Or VenderSinExiste Then comprobaciones = False
                If comprobaciones Then
                    Return 2
                    'No está disponible
                End If
            End If


        End If



        Dim campotexstr As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If
        ' The code is matched upper-cased here, whereas methods such as Set_ProducirINI pass
        ' laIdenti as received.
        If EjecutaParam("UPDATE productos SET " & campotexstr & "-" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido+" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode=@pcode", "@pcode", LaIdenti.ToUpper) Then
            'Suceso
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Returns Lacantidad from pcomprometido to the column picked by FromWhere, with no stock test;
    ''' the stock read at the start does not affect the outcome. 1 when EjecutaParam reports
    ''' success, 3 otherwise.
    ''' </summary>
    Friend Function Des_ComprometeProducts(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        Dim existenciaprincipal As Double = GET_ExistenceInUbicaTry(LaIdenti, FromWhere)
        Dim campotexstr As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If
        If EjecutaParam("UPDATE productos SET " & campotexstr & "+" & PrepararMontosDBLparaDB(Lacantidad) & ",pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode=@pcode", "@pcode", LaIdenti.ToUpper) Then
            'Suceso
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Commits a combo by committing its components. The first pass over CombosS counts short
    ''' components with the same double read and Nsines or VenderSinExiste override as
    ''' Set_ComprometeProducts and returns 2 if any; the second calls Set_ComprometeProducts for
    ''' cporc1 × Lacantidad of each and returns 3 if any call does not give 1. Only then is
    ''' Lacantidad added to the combo's own pcomprometido. Rows with pdepaid 4 are left out of both
    ''' passes, and any exception returns 3.
    ''' </summary>
    Friend Function Set_Combos_Compromete(ByVal LaIdenti As String, ByVal Lacantidad As Double _
    , ByVal FromWhere As Integer, ByVal Nsines As Boolean) As Integer
        ' A dedicated MySqlConnection is built for the reader, so it stays open while
        ' GET_ExistenceInUbicaTry opens and closes CoN for each component. ConnectionTimeout is
        ' counted in seconds.
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                Dim echobien As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", LaIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            ' t_ImpotQTy is the component amount for the order: cporc1 2 and
                            ' Lacantidad 3 give 6, which is what the column has to cover.
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim t_costSellQTYpuro As Double = t_cost * Lacantidad
                            Dim t_costSellQTY As Double = My_Formati(t_costSellQTYpuro, decTot, 0)
                            If Not t_depaid = 4 Then
                                Dim existenciaprincipal As Double = GET_ExistenceInUbicaTry(t_code, FromWhere)
                                If t_ImpotQTy > existenciaprincipal Then


                                    existenciaprincipal = GET_ExistenceInUbicaTry(t_code, FromWhere)
                                    If t_ImpotQTy > existenciaprincipal Then
                                        Dim comprobaciones As Boolean = True
                                        If Nsines Or VenderSinExiste Then comprobaciones = False
                                        If comprobaciones Then
                                            echobien += 1
                                        End If
                                    End If
                                End If
                            End If

                        Loop
                        conection.Close()
                    End Using
                End Using
                ' echobien counts short components across the whole pass, so the caller learns
                ' that at least one is short but not which one.
                If echobien > 0 Then
                    'No disponible
                    Return 2
                End If
            Catch ex As Exception
                Return 3
            End Try
            Try
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", LaIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim t_costSellQTYpuro As Double = t_cost * Lacantidad
                            Dim t_costSellQTY As Double = My_Formati(t_costSellQTYpuro, decTot, 0)
                            If Not t_depaid = 4 Then
                                'Otros
                                If Not Set_ComprometeProducts(t_code, t_ImpotQTy, FromWhere, Nsines) = 1 Then
                                    contador += 1
                                End If
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    'comprometio cuenta pero el combo nolo vipen
                    Return 3
                End If
                ' The combo's own pcomprometido is raised only after every component was
                ' committed; the result of this update does not change the returned 1.
                EjecutaParam("UPDATE productos SET pcomprometido=pcomprometido+" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode=@pcode", "@pcode", LaIdenti.ToUpper)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Reverses Set_Combos_Compromete: each component other than pdepaid 4 gets cporc1 × Lacantidad
    ''' returned through Des_ComprometeProducts, and when all of them succeed the combo's own
    ''' pcomprometido is reduced by Lacantidad. Any failed component gives 3 without touching the
    ''' combo row; an exception also gives 3.
    ''' </summary>
    Friend Function Des_Combos_Compromete(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal FromWhere As Integer) As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString

            Try
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", LaIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim t_costSellQTYpuro As Double = t_cost * Lacantidad
                            Dim t_costSellQTY As Double = My_Formati(t_costSellQTYpuro, decTot, 0)
                            If Not t_depaid = 4 Then
                                'Otros
                                If Not Des_ComprometeProducts(t_code, t_ImpotQTy, FromWhere) = 1 Then
                                    contador += 1
                                End If
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    'comprometio cuenta pero el combo nolo vipen
                    Return 3
                End If
                EjecutaParam("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & " WHERE pcode=@pcode", "@pcode", LaIdenti.ToUpper)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Records an outgoing movement for a product committed earlier: the amount leaves
    ''' pcomprometido and is added to psalidasx and phoy, VendidoEnBs is added to ptotalsalidas and
    ''' ptotalhoy, pfechav takes the date shown in Main.lblfecaja, and a history row with flag 1 and
    ''' Npedido is written. The stock columns are not touched, since Set_ComprometeProducts already
    ''' took the amount out of them, so the commit must come first. Returns 1 on success and 3 when
    ''' the update fails.
    ''' </summary>
    Friend Function Set_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        If Quantyempaque = 0 Then Quantyempaque = 1
        ' Quantyempaque above 1 turns Lacantidad into units: 2 with a pack of 12 moves 24, while 0
        ' and 1 leave it unchanged.
        If Quantyempaque > 1 Then
            Lacantidad *= Quantyempaque
        End If
        ' The code 'SERVICIO' returns 1 before any database write or history row.
        If laIdenti = "SERVICIO" Then
            'registra servicios
            Return 1
        End If
        If EjecutaParam("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & Replace((My_Formati(VendidoEnBs, 2, 0)), ",", ".") & " WHERE pcode=@pcode", "@pcode", laIdenti.ToUpper) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Venta en Documento", ndoc1, CDbl(My_Formati(Lacantidad, 3, 0)),
                                                     CDbl(My_Formati(VendidoEnBs, decTot, 0)), 1, Npedido)
            Set_Vender = 1

        Else
            Set_Vender = 3
        End If
    End Function
    ''' <summary>
    ''' Reverses an outgoing movement: the scaled amount goes back into the stock column picked by
    ''' FromWhere, not into pcomprometido, psalidasx and ptotalsalidas are reduced, and pehoy and
    ''' petotalhoy grow. A history row with flag 0 and tipo1 as its text is written. Same pack
    ''' scaling and 'SERVICIO' shortcut as Set_Vender.
    ''' </summary>
    Friend Function Des_Vender(ByVal LaIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double _
    , ByVal FromWhere As Integer, ByVal tipo1 As String, ByVal ndoc1 As String _
    , ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        If Quantyempaque = 0 Then Quantyempaque = 1
        If Quantyempaque > 1 Then
            Lacantidad *= Quantyempaque
        End If
        If LaIdenti = "SERVICIO" Then

            'registra servicios
            Return 1
        End If
        Dim campotexstr As String = "pexiste=pexiste"
        If FromWhere > 0 Then
            campotexstr = "pdeposito" & FromWhere & "=pdeposito" & FromWhere
        End If
        If EjecutaParam("UPDATE productos SET " & campotexstr & "+" & PrepararMontosDBLparaDB(Lacantidad) _
        & ",psalidasx=psalidasx-" & Replace(Lacantidad, ",", ".") _
        & ",ptotalsalidas=ptotalsalidas-" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) _
        & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',pehoy=pehoy +" & PrepararMontosDBLparaDB(Lacantidad) _
        & ",petotalhoy=petotalhoy+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) _
        & " WHERE pcode=@pcode", "@pcode", LaIdenti.ToUpper) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, LaIdenti, tipo1, ndoc1, CDbl(My_Formati(Lacantidad, 3, 0)),
                                                     CDbl(My_Formati(VendidoEnBs, decTot, 0)), 0, Npedido)
            Des_Vender = 1
        Else
            Des_Vender = 3
        End If
    End Function
    ''' <summary>
    ''' Records an outgoing combo component by component: pdepaid 4 rows add to ssalidasx and shoy
    ''' in servicios with a service history row, other rows take cporc1 × Lacantidad out of
    ''' pcomprometido into psalidasx and phoy with a product history row at price 0. If any
    ''' component update fails the method returns 3 and the combo row is left as it was. Otherwise
    ''' the combo's productos row receives the full amounts and VendidoEnBs and its own history row,
    ''' then 1.
    ''' </summary>
    Friend Function Set_Combo_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double _
    , ByVal VendidoEnBs As Double, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                ' Pack scaling happens before the reader loop, so every component amount below is
                ' cporc1 times the number of units, not packs.
                If Quantyempaque = 0 Then Quantyempaque = 1
                If Quantyempaque > 1 Then
                    Lacantidad *= Quantyempaque
                End If
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim huboenvender As Boolean = False
                            If t_depaid = 4 Then
                                'servicios

                                If EjecutaParam("UPDATE servicios SET ssalidasx=ssalidasx+" & PrepararMontosDBLparaDB(t_ImpotQTy) _
                                      & ",sfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',shoy=shoy+" & PrepararMontosDBLparaDB(t_ImpotQTy) & " WHERE scode=@scode", "@scode", t_code) Then
                                    'insert not prove if is a servicio o producto
                                    HistoricoMovimientosServicioDiarioLocaL(Main.lblfecaja.Text, t_code, "Venta en Documento (Compuesto)",
                                                                            ndoc1,
                                                                            CDbl(My_Formati(t_ImpotQTy, 3, 0)),
                                                                            CDbl(My_Formati(0, decTot, 0)), 1, Npedido)
                                    huboenvender = True
                                End If
                            Else
                                'Otros

                                If EjecutaParam("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(t_ImpotQTy) & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(t_ImpotQTy) _
                                & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(t_ImpotQTy) & " WHERE pcode=@pcode", "@pcode", t_code) Then
                                    'insert not prove if is a servicio o producto

                                    HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, t_code, "Venta en Documento (Compuesto)",
                                                                             ndoc1,
                                                                             CDbl(My_Formati(t_ImpotQTy, 3, 0)),
                                                                             0, 1, Npedido)
                                    huboenvender = True
                                End If
                            End If
                            If Not huboenvender Then
                                contador += 1
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    'No disponible
                    Return 3
                End If


                ' This update and the history call run only after every component succeeded; their
                ' results do not change the returned 1.
                EjecutaParam("UPDATE productos SET pcomprometido=pcomprometido-" & PrepararMontosDBLparaDB(Lacantidad) _
                    & ",psalidasx=psalidasx+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas+" & PrepararMontosDBLparaDB(VendidoEnBs) _
                    & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',phoy=phoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalhoy=ptotalhoy+" & PrepararMontosDBLparaDB(VendidoEnBs) _
                    & " WHERE pcode=@pcode", "@pcode", laIdenti)

                HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Venta en Documento",
                                                         ndoc1,
                                                          CDbl(My_Formati(Lacantidad, 3, 0)),
                                                          CDbl(My_Formati(VendidoEnBs, decTot, 0)), 1, Npedido)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Reverses Set_Combo_Vender component by component: pdepaid 4 rows reduce ssalidasx and add to
    ''' sehoy in servicios, other rows add cporc1 × Lacantidad to pexiste, reduce psalidasx and add
    ''' to pehoy. When all succeed the combo's own psalidasx and ptotalsalidas are reduced and pehoy
    ''' and petotalhoy raised, and a history row with flag 0 is written. Any failed component or
    ''' exception gives 3.
    ''' </summary>
    Friend Function Des_Combo_Vender(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double, ByVal tipo1 As String, ByVal ndoc1 As String, ByVal Quantyempaque As Double, ByVal Npedido As Integer) As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                If Quantyempaque = 0 Then Quantyempaque = 1
                If Quantyempaque > 1 Then
                    Lacantidad *= Quantyempaque
                End If
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim huboenvender As Boolean = False
                            ' Component history rows on this path carry flag 1 and tipo1, while
                            ' the combo's own row below carries flag 0.
                            If t_depaid = 4 Then
                                'servicios
                                If EjecutaParam("UPDATE servicios SET ssalidasx=ssalidasx-" & PrepararMontosDBLparaDB(t_ImpotQTy) & ",sfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',sehoy=sehoy+" & PrepararMontosDBLparaDB(t_ImpotQTy) & " WHERE scode=@scode", "@scode", t_code) Then
                                    'insert not prove if is a servicio o producto
                                    HistoricoMovimientosServicioDiarioLocaL(Main.lblfecaja.Text, t_code, tipo1,
                                                                             ndoc1,
                                                                             CDbl(My_Formati(t_ImpotQTy, 3, 0)),
                                                                             CDbl(My_Formati(0, decTot, 0)), 1, Npedido)
                                    huboenvender = True
                                End If
                            Else
                                'Otros


                                If EjecutaParam("UPDATE productos SET pexiste=pexiste+" & PrepararMontosDBLparaDB(t_ImpotQTy) & ",psalidasx=psalidasx-" & PrepararMontosDBLparaDB(t_ImpotQTy) & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',pehoy=pehoy+" & PrepararMontosDBLparaDB(t_ImpotQTy) & " WHERE pcode=@pcode", "@pcode", t_code) Then
                                    'insert not prove if is a servicio o producto

                                    HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, t_code, tipo1,
                                                           ndoc1,
                                                           CDbl(My_Formati(t_ImpotQTy, 3, 0)),
                                                           0, 1, Npedido)

                                    huboenvender = True
                                End If

                            End If
                            If Not huboenvender Then
                                contador += 1
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    'No disponible
                    Return 3
                End If


                ' Runs only after every component succeeded; its result does not change the
                ' returned 1.
                EjecutaParam("UPDATE productos SET psalidasx=psalidasx-" & PrepararMontosDBLparaDB(Lacantidad) & ",ptotalsalidas=ptotalsalidas-" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & ",pfechav='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',pehoy=pehoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",petotalhoy=petotalhoy+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & " WHERE pcode=@pcode", "@pcode", laIdenti)
                HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, tipo1,
                       ndoc1,
                       CDbl(My_Formati(Lacantidad, 3, 0)),
                       CDbl(My_Formati(VendidoEnBs, decTot, 0)), 0, Npedido)
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Adds Lacantidad to ssalidasx and shoy and the formatted VendidoEnBs to stotalsalidas and
    ''' stotalhoy for one servicios row, then writes a service history row with flag 1. Returns 1
    ''' when the update succeeds, 3 otherwise; no stock columns are involved.
    ''' </summary>
    Friend Function Set_VenderIServicios(ByVal laIdenti As String, ByVal Lacantidad As Double _
    , ByVal ndoc1 As String, ByVal VendidoEnBs As Double, ByVal Npedido As Integer) As Integer
        If EjecutaParam("UPDATE servicios SET ssalidasx=ssalidasx +" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalsalidas=stotalsalidas+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & ",shoy=shoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalhoy=stotalhoy+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & " WHERE scode=@scode", "@scode", laIdenti) Then
            HistoricoMovimientosServicioDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Venta en Documento",
                                           ndoc1,
                                           CDbl(My_Formati(Lacantidad, 3, 0)),
                                           CDbl(My_Formati(VendidoEnBs, decTot, 0)), 1, Npedido)
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Reverses Set_VenderIServicios: ssalidasx and stotalsalidas are reduced while sehoy and
    ''' setotalhoy grow, and the history row carries flag 0 with tipo1 as its text. Returns 1 or 3
    ''' like the forward call.
    ''' </summary>
    Friend Function Des_VenderIServicios(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal VendidoEnBs As Double _
    , ByVal CostoEnBs As Double, ByVal tipo1 As String, ByVal ndoc1 As String, ByVal Npedido As Integer) As Integer
        If EjecutaParam("UPDATE servicios SET ssalidasx=ssalidasx-" & PrepararMontosDBLparaDB(Lacantidad) & ",stotalsalidas=stotalsalidas-" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & ",sehoy=sehoy+" & PrepararMontosDBLparaDB(Lacantidad) & ",setotalhoy=setotalhoy+" & PrepararMontosDBLparaDB(CDbl(My_Formati(VendidoEnBs, decTot, 0))) & " WHERE scode=@scode", "@scode", laIdenti) Then
            HistoricoMovimientosServicioDiarioLocaL(Main.lblfecaja.Text, laIdenti, tipo1,
                                                    ndoc1,
                                                    CDbl(My_Formati(Lacantidad, 3, 0)),
                                                    CDbl(My_Formati(VendidoEnBs, decTot, 0)), 0, Npedido)
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Takes Lacantidad out of one stock column and counts it as an adjustment: pajustadox grows by
    ''' the amount and ptotalajustado by lAtotal, then a history row with flag 1 and dnumero as
    ''' document is written. mSitio 'D1' to 'D10' picks a deposit column; any other text, 'EX'
    ''' included, uses pexiste. Returns 1 on success and 3 otherwise.
    ''' </summary>
    Friend Function Set_AutoconsumoProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer
        Dim campotexstr As String = "pexiste=pexiste"
        ' The tail is built first and the column prefix chosen afterwards; for 'D2' and 3 units
        ' the statement sets pdeposito2=pdeposito2-3 and pajustadox=pajustadox+3 and adds lAtotal
        ' to ptotalajustado.
        Dim Segmentovariable As String = "-" & PrepararMontosDBLparaDB(Lacantidad) _
            & ",pajustadox=pajustadox+" & PrepararMontosDBLparaDB(Lacantidad) _
            & ",ptotalajustado=ptotalajustado+" & Replace(My_Formati(lAtotal, 2, 0), ",", ".")
        If mSitio = "D1" Then
            campotexstr = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            campotexstr = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            campotexstr = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            campotexstr = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            campotexstr = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            campotexstr = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            campotexstr = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            campotexstr = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            campotexstr = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            campotexstr = "pdeposito10=pdeposito10"
        End If
        Dim vartxt As String = campotexstr & Segmentovariable
        If EjecutaParam("UPDATE productos SET " & vartxt & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Autoconsumo o Ajuste", dnumero,
                                                     CDbl(My_Formati(Lacantidad, 3, 0)),
                                                     CDbl(My_Formati(lAtotal, decTot, 0)), 1, 0)
            Set_AutoconsumoProducts = 1
        Else
            Set_AutoconsumoProducts = 3
        End If
    End Function
    ''' <summary>
    ''' Applies Set_AutoconsumoProducts's movement to every CombosS row of a combo, pdepaid 4 rows
    ''' included: cporc1 × Lacantidad leaves the chosen column and is added to pajustadox, and
    ''' ccosto × Lacantidad is added to ptotalajustado, each with its own history row. The combo's
    ''' own row is not changed. Returns 3 if any component update fails or an exception occurs,
    ''' otherwise 1.
    ''' </summary>
    Friend Function Set_AutoconsumoCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim t_costSellQTYpuro As Double = t_cost * Lacantidad
                            Dim t_costSellQTY As Double = My_Formati(t_costSellQTYpuro, decTot, 0)
                            Dim campotexstr As String = "pexiste=pexiste"
                            Dim Segmentovariable As String = "-" & PrepararMontosDBLparaDB(t_ImpotQTy) _
                                & ",pajustadox=pajustadox+" & PrepararMontosDBLparaDB(t_ImpotQTy) _
                                & ",ptotalajustado=ptotalajustado+" & PrepararMontosDBLparaDB(t_costSellQTY)
                            ' Any mSitio other than 'EX' is read as one leading character followed
                            ' by a deposit number: 'D7' gives Val of '7', that is 7, and
                            ' pdeposito7. An empty mSitio makes Remove throw, which the Catch
                            ' turns into 3.
                            If Not mSitio = "EX" Then
                                Dim dpdes As Integer = Val(mSitio.Remove(0, 1))
                                Dim campoxx As String = "pdeposito" & dpdes
                                campotexstr = campoxx & "=" & campoxx
                            End If
                            Dim strcomplete As String = campotexstr & Segmentovariable
                            If EjecutaParam("UPDATE productos SET " & strcomplete & " WHERE pcode=@pcode", "@pcode", t_code) Then
                                HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, t_code, "Autoconsumo o Ajuste por Combos", dnumero,
                                                                         CDbl(My_Formati(t_ImpotQTy, 3, 0)),
                                                                         CDbl(My_Formati(t_costSellQTY, decTot, 0)), 1, 0)
                            Else
                                contador += 1
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Recomputes pcostosalen as a weighted cost: (pcostoinventi + ptotalentradas) /
    ''' (pinventarioinicial + pentradasx). For example 100 + 500 over 10 + 50 gives 10. The column
    ''' is written only when both sums and the result are above zero, so a product without entries
    ''' keeps its previous value; any exception is swallowed and leaves pcostosalen unchanged.
    ''' </summary>
    Private Sub SetCostoSalidaPonderado(ByVal ncodel As String)
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                Dim Costoponderado As Double = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select pcostoinventi,ptotalentradas,pinventarioinicial,pentradasx from productos where pcode=@pcode"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@pcode", ncodel)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim Costoinventi As Double = reader.GetDouble("pcostoinventi")
                            Dim ptotalentrada As Double = reader.GetDouble("ptotalentradas")
                            Dim pinventarioinicial As Double = reader.GetDouble("pinventarioinicial")
                            Dim pentradas As Double = reader.GetDouble("pentradasx")
                            Dim totalCostoentradas As Double = Costoinventi + ptotalentrada
                            Dim existentradas As Double = pinventarioinicial + pentradas
                            If totalCostoentradas > 0 And existentradas > 0 Then
                                Costoponderado = My_Formati(totalCostoentradas / existentradas, decTot, 0)
                            End If
                        Loop
                        conection.Close()
                    End Using
                End Using
                If Costoponderado > 0 Then
                    'Crear costo ponderado
                    EjecutaParam("UPDATE productos SET pcostosalen=" & PrepararMontosDBLparaDB(Costoponderado) & " WHERE pcode=@pcode", "@pcode", ncodel)
                End If
            Catch ex As Exception

            End Try
        End With
    End Sub
    ''' <summary>
    ''' Adds Lacantidad to one stock column and counts it as an entry: pentradasx grows by the
    ''' amount and ptotalentradas by lAtotal, a history row with flag 0 is written, and the weighted
    ''' cost is recomputed from the new totals. The site text follows the same 'EX' or
    ''' letter-plus-number rule as Set_AutoconsumoCombos. Returns 1 on success and 3 otherwise.
    ''' </summary>
    Friend Function Set_IngresoExistenciasProducts(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, ByVal dnumero As String) As Integer
        Dim campotexstr As String = "pexiste=pexiste"
        Dim Segmentovariable As String = "+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) _
            & ",pentradasx=pentradasx+" & PrepararMontosDBLparaDB(My_Formati(Lacantidad, 3, 0)) _
            & ",ptotalentradas=ptotalentradas+" & PrepararMontosDBLparaDB(My_Formati(lAtotal, decTot, 0))
        If Not mSitio = "EX" Then
            Dim dpdes As Integer = Val(mSitio.Remove(0, 1))
            Dim campoxx As String = "pdeposito" & dpdes
            campotexstr = campoxx & "=" & campoxx
        End If
        Dim strcomplete As String = campotexstr & Segmentovariable
        If EjecutaParam("UPDATE productos SET " & strcomplete & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
            HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, "Ingreso por Ajuste", dnumero,
                                                     CDbl(My_Formati(Lacantidad, 3, 0)),
                                                     CDbl(My_Formati(lAtotal, decTot, 0)), 0, 0)
            ' The weighted cost is recomputed after the update so it divides the new
            ' ptotalentradas by the new pentradasx.
            SetCostoSalidaPonderado(laIdenti)
            Set_IngresoExistenciasProducts = 1
        Else
            Set_IngresoExistenciasProducts = 3
        End If
    End Function
    ''' <summary>
    ''' Runs Set_IngresoExistenciasProducts for every CombosS row of a combo with cporc1 ×
    ''' Lacantidad as the amount and ccosto × Lacantidad as its value, so each component also gets
    ''' its history row and weighted cost. The combo's own row is not changed. Any component result
    ''' other than 1, or an exception, gives 3.
    ''' </summary>
    Friend Function Set_IngresoExistenciasCombos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, ByVal dnumero As String) As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad
                            Dim t_costSellQTY As Double = t_cost * Lacantidad
                            Dim dfg3 As Integer = Set_IngresoExistenciasProducts(t_code, t_ImpotQTy, t_costSellQTY, mSitio, dnumero)
                            If Not dfg3 = 1 Then contador += 1
                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function
    ''' <summary>
    ''' Builds a single UPDATE that adds to or subtracts from several stock columns and from
    ''' pentradasx and ptotalentradas at once: EntraOSale 1 subtracts, any other value adds. On
    ''' success it recomputes the weighted cost, writes a history row with EntraOSale as its flag,
    ''' and for EntraOSale 0 also calls Inst_Ingresso_itemsINOut. Returns True when the update
    ''' succeeded.
    ''' </summary>
    Friend Function Set_IncluirExcluirExistProducts(ByVal laIdenti As String, ByVal qtyTotalCant As Double, ByVal qtyEmpaque As Double _
                                                    , ByVal CostoXUni As Double _
                                                    , ByVal exlocal As Double, ByVal dep1 As Double, ByVal dep2 As Double _
                                                    , ByVal dep3 As Double, ByVal dep4 As Double, ByVal dep5 As Double, ByVal dep6 As Double _
                                                    , ByVal dep7 As Double, ByVal dep8 As Double, ByVal dep9 As Double _
                                                    , ByVal dep10 As Double, ByVal Ndetalle As String, ByVal nrdoc As String _
                                                    , ByVal EntraOSale As Byte, ByVal npedido As Integer) As Boolean
        Dim operacioninterna As String = "+"
        If qtyEmpaque = 0 Then qtyEmpaque = 1
        If EntraOSale = 1 Then
            operacioninterna = "-"
        End If
        Dim isdone As Boolean = False
        ' Each column amount above zero, times the pack size, becomes one column=column±amount
        ' item, and yaunode decides whether a comma has to go in front of it.
        Dim texronetxt = "UPDATE productos Set "
        Dim yaunode As Boolean = False
        Dim cambiosiniciorealizo As String = ""
        If exlocal > 0 Then
            Dim el_qty As Double = exlocal * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pexiste=pexiste" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep1 > 0 Then
            Dim el_qty As Double = dep1 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito1=pdeposito1" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep2 > 0 Then
            Dim el_qty As Double = dep2 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito2=pdeposito2" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep3 > 0 Then
            Dim el_qty As Double = dep3 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito3=pdeposito3" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep4 > 0 Then
            Dim el_qty As Double = dep4 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito4=pdeposito4" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep5 > 0 Then
            Dim el_qty As Double = dep5 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito5=pdeposito5" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep6 > 0 Then
            Dim el_qty As Double = dep6 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito6=pdeposito6" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep7 > 0 Then
            Dim el_qty As Double = dep7 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito7=pdeposito7" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep8 > 0 Then
            Dim el_qty As Double = dep8 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito8=pdeposito8" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep9 > 0 Then
            Dim el_qty As Double = dep9 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito9=pdeposito9" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        If dep10 > 0 Then
            Dim el_qty As Double = dep10 * qtyEmpaque
            If yaunode Then
                texronetxt += ","
            End If
            texronetxt += "pdeposito10=pdeposito10" & operacioninterna & PrepararMontosDBLparaDB(el_qty)
            yaunode = True
        End If
        ' A comma is added only when at least one column item was written, so with every column
        ' amount at 0 the statement goes straight from Set to the pentradasx item and still
        ' changes the counters.
        If yaunode Then
            texronetxt += ","
        End If
        ' The counters use qtyTotalCant rather than the sum of the column amounts: qtyTotalCant 3,
        ' pack 12 and CostoXUni 2 give 36 for pentradasx and 72 for ptotalentradas, together with,
        ' say, 36 for pdeposito2 when dep2 is 3.
        Dim calculocantidad As Double = qtyTotalCant * qtyEmpaque
        Dim precioxtotalsubtotalm As Double = CostoXUni * calculocantidad
        texronetxt += "pentradasx=pentradasx" & operacioninterna & PrepararMontosDBLparaDB(calculocantidad) & ",ptotalentradas=ptotalentradas" & operacioninterna & PrepararMontosDBLparaDB(precioxtotalsubtotalm) & " WHERE pcode=@pcode"
        ' SetCostoSalidaPonderado runs after the update so it reads the new pentradasx and
        ' ptotalentradas; with EntraOSale 1 these totals shrink, which changes the weighted cost
        ' too.
        If EjecutaParam(texronetxt, "@pcode", laIdenti) Then
            SetCostoSalidaPonderado(laIdenti)
            HistoricoMovimientosProductosDiarioLocaL(Main.lblfecaja.Text, laIdenti, Ndetalle,
                                                     nrdoc,
                                                     calculocantidad,
                                                     (My_Formati(CostoXUni, decTot, 1)), EntraOSale, 0)
            If EntraOSale = 0 Then
                'pos movimientos
                Inst_Ingresso_itemsINOut(laIdenti, Main.lblfecaja.Text, Ndetalle, calculocantidad, npedido)
            End If


            Set_IncluirExcluirExistProducts = True
        Else
            Set_IncluirExcluirExistProducts = False
        End If
    End Function
    'SCH TRASLADOS
    Friend Function Set_TRasladosEnviadosLocal(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        ' Subtracts Lacantidad from one stock column, 'D1' to 'D10' for a deposit and any other
        ' text for pexiste, without a history row or stock test. Returns 1 when EjecutaParam
        ' succeeds and 3 otherwise.
        Dim campotexstr As String = "pexiste=pexiste"
        Dim Segmentovariable As String = "-" & PrepararMontosDBLparaDB(Lacantidad)
        If mSitio = "D1" Then
            campotexstr = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            campotexstr = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            campotexstr = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            campotexstr = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            campotexstr = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            campotexstr = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            campotexstr = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            campotexstr = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            campotexstr = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            campotexstr = "pdeposito10=pdeposito10"
        End If
        Dim vartxt As String = campotexstr & Segmentovariable
        If EjecutaParam("UPDATE productos SET " & vartxt & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Runs Set_TRasladosEnviadosLocal's subtraction for every CombosS row of a combo, cporc1 ×
    ''' Lacantidad per component and pdepaid 4 rows included. Returns 3 for a combo without rows, a
    ''' read error or any failed component update, and 1 when every component was updated; earlier
    ''' components stay changed when a later one fails.
    ''' </summary>
    Friend Function Set_TRasladosEnviados_CombosLocal(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Set_TRasladosEnviados_CombosLocal = 3
        Else
            Dim rtz As New DataGridView
            rtz.AllowUserToAddRows = False
            rtz.Columns.Clear()
            rtz.Rows.Clear()
            rtz.Columns.Add(0, "Cantidad")
            rtz.Columns.Add(1, "Codigo")
            rtz.Columns.Add(2, "Costo")
            rtz.Columns.Add(3, "venta")
            rtz.Columns.Add(4, "Tipo")
            MyData = New DataTable()
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS where ccode1=@ccode1 " _
                & "order by ccode2 asc"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                rtz.Rows.Clear()
                If MyData.Rows.Count > 0 Then
                    For i As Integer = 0 To MyData.Rows.Count - 1
                        Dim t_import As Double, t_cost As Double, b_price As Double
                        t_import = MyData.Rows(i)("cporc1").ToString()
                        t_cost = MyData.Rows(i)("ccosto").ToString()
                        b_price = MyData.Rows(i)("cventa1").ToString()
                        rtz.Rows.Add(t_import, MyData.Rows(i)("ccode2").ToString(), t_cost, b_price, MyData.Rows(i)("pdepaid").ToString())
                    Next

                    CN_Close(CoN)
                Else
                    CN_Close(CoN)
                    Set_TRasladosEnviados_CombosLocal = 3
                    Exit Function
                End If
            Catch ex As Exception
                CN_Close(CoN)
                Set_TRasladosEnviados_CombosLocal = 3
                Exit Function
            End Try
            Dim contador As Integer = 0
            Dim Suma As Double = 0
            For k As Integer = 0 To rtz.RowCount - 1
                Suma = CDbl(rtz.Item(0, k).Value) * Lacantidad
                Dim campotexstr As String = "pexiste=pexiste"
                Dim Segmentovariable As String = "-" & PrepararMontosDBLparaDB(Suma)
                If mSitio = "D1" Then
                    campotexstr = "pdeposito1=pdeposito1"
                ElseIf mSitio = "D2" Then
                    campotexstr = "pdeposito2=pdeposito2"
                ElseIf mSitio = "D3" Then
                    campotexstr = "pdeposito3=pdeposito3"
                ElseIf mSitio = "D4" Then
                    campotexstr = "pdeposito4=pdeposito4"
                ElseIf mSitio = "D5" Then
                    campotexstr = "pdeposito5=pdeposito5"
                ElseIf mSitio = "D6" Then
                    campotexstr = "pdeposito6=pdeposito6"
                ElseIf mSitio = "D7" Then
                    campotexstr = "pdeposito7=pdeposito7"
                ElseIf mSitio = "D8" Then
                    campotexstr = "pdeposito8=pdeposito8"
                ElseIf mSitio = "D9" Then
                    campotexstr = "pdeposito9=pdeposito9"
                ElseIf mSitio = "D10" Then
                    campotexstr = "pdeposito10=pdeposito10"
                End If
                Dim vartxt As String = campotexstr & Segmentovariable
                If EjecutaParam("UPDATE productos SET " & vartxt & " WHERE pcode=@pcode", "@pcode", rtz.Item(1, k).Value) Then
                    contador += 1
                End If
            Next

            If contador = rtz.RowCount Then
                rtz.Dispose()
                Set_TRasladosEnviados_CombosLocal = 1
            Else
                rtz.Dispose()
                Set_TRasladosEnviados_CombosLocal = 3
            End If
        End If
    End Function
    'traslado  recibido
    Friend Function Set_TRasladosRecibidos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        ' Adds Lacantidad to one stock column, with the same site rule as
        ' Set_TRasladosEnviadosLocal and no history row. Returns 1 or 3 from EjecutaParam.
        Dim campotexstr As String = "pexiste=pexiste"
        Dim Segmentovariable As String = "+" & PrepararMontosDBLparaDB(Lacantidad)
        If mSitio = "D1" Then
            campotexstr = "pdeposito1=pdeposito1"
        ElseIf mSitio = "D2" Then
            campotexstr = "pdeposito2=pdeposito2"
        ElseIf mSitio = "D3" Then
            campotexstr = "pdeposito3=pdeposito3"
        ElseIf mSitio = "D4" Then
            campotexstr = "pdeposito4=pdeposito4"
        ElseIf mSitio = "D5" Then
            campotexstr = "pdeposito5=pdeposito5"
        ElseIf mSitio = "D6" Then
            campotexstr = "pdeposito6=pdeposito6"
        ElseIf mSitio = "D7" Then
            campotexstr = "pdeposito7=pdeposito7"
        ElseIf mSitio = "D8" Then
            campotexstr = "pdeposito8=pdeposito8"
        ElseIf mSitio = "D9" Then
            campotexstr = "pdeposito9=pdeposito9"
        ElseIf mSitio = "D10" Then
            campotexstr = "pdeposito10=pdeposito10"
        End If
        Dim vartxt As String = campotexstr & Segmentovariable
        If EjecutaParam("UPDATE productos SET " & vartxt & " WHERE pcode=@pcode", "@pcode", laIdenti) Then
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Adds cporc1 × Lacantidad to the chosen stock column for every CombosS row of a combo through
    ''' its own MySqlConnection. Any failed component update or exception gives 3; unlike
    ''' Set_TRasladosEnviados_CombosLocal, a combo with no rows returns 1 because nothing failed.
    ''' </summary>
    Friend Function Set_TRasladosRecibidos_Combos(ByVal laIdenti As String, ByVal Lacantidad As Double, ByVal mSitio As String) As Integer
        Dim conString As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        conString.Server = Ser_localHost
        conString.Database = DBGlobal
        conString.UserID = UserDordaBexRoot
        conString.Password = PassDordaBexRoot
        conString.ConnectionTimeout = 240
        With conString
            Try
                Dim contador As Integer = 0
                Using conection = New MySql.Data.MySqlClient.MySqlConnection(conString.ToString)
                    conection.Open()
                    Dim querymysql As String = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM CombosS where ccode1=@ccode1 order by ccode2 asc"
                    Dim commandmysql As New MySql.Data.MySqlClient.MySqlCommand(querymysql, conection)
                    commandmysql.Parameters.AddWithValue("@ccode1", laIdenti)
                    Using reader As MySql.Data.MySqlClient.MySqlDataReader = commandmysql.ExecuteReader
                        Do While reader.Read
                            Dim t_code As String = reader.GetString("ccode2")
                            Dim t_import As Double = reader.GetDouble("cporc1")
                            Dim t_cost As Double = reader.GetDouble("ccosto")
                            Dim b_price As Double = reader.GetDouble("cventa1")
                            Dim t_depaid As Integer = reader.GetInt32("pdepaid")
                            Dim t_ImpotQTy As Double = t_import * Lacantidad

                            Dim campotexstr As String = "pexiste=pexiste"
                            Dim Segmentovariable As String = "+" & PrepararMontosDBLparaDB(t_ImpotQTy)
                            If mSitio = "D1" Then
                                campotexstr = "pdeposito1=pdeposito1"
                            ElseIf mSitio = "D2" Then
                                campotexstr = "pdeposito2=pdeposito2"
                            ElseIf mSitio = "D3" Then
                                campotexstr = "pdeposito3=pdeposito3"
                            ElseIf mSitio = "D4" Then
                                campotexstr = "pdeposito4=pdeposito4"
                            ElseIf mSitio = "D5" Then
                                campotexstr = "pdeposito5=pdeposito5"
                            ElseIf mSitio = "D6" Then
                                campotexstr = "pdeposito6=pdeposito6"
                            ElseIf mSitio = "D7" Then
                                campotexstr = "pdeposito7=pdeposito7"
                            ElseIf mSitio = "D8" Then
                                campotexstr = "pdeposito8=pdeposito8"
                            ElseIf mSitio = "D9" Then
                                campotexstr = "pdeposito9=pdeposito9"
                            ElseIf mSitio = "D10" Then
                                campotexstr = "pdeposito10=pdeposito10"
                            End If
                            Dim vartxt As String = campotexstr & Segmentovariable
                            If Not EjecutaParam("UPDATE productos SET " & vartxt & " WHERE pcode=@pcode", "@pcode", t_code) Then
                                contador += 1
                            End If


                        Loop
                        conection.Close()
                    End Using
                End Using
                If contador > 0 Then
                    Return 3
                End If
                Return 1
            Catch ex As Exception
                Return 3
            End Try
        End With
    End Function


#Region "permiter historialslanzamiento manual"
    ''' <summary>
    ''' Same job as Set_RellenarExistenciasLocales but against the database named by Suc_localHost
    ''' and Suc_Global through ConectaLe3, MyCommandsUS and CoNsus; MyAdapter and MyData are still
    ''' the shared ones. pmedida is not selected, so every value uses the fixed format 3 instead of
    ''' the unit format. It overwrites the same class fields, and a failed connection exits with
    ''' False.
    ''' </summary>
    Private Function Set_RellenarExistenciasRemotas(ByVal laidenti As String) As Boolean
        If Not ConectaLe3(Suc_localHost.ToString(), UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString()) Then
            Exit Function
        End If
        MyCommandsUS.Connection = CoNsus
        Dim chkproduce As String = ""
        Dim rv As Boolean
        Dim useproduzindoind As Boolean = False
        MyData = New DataTable()
        MyCommandsUS.CommandText = "select pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pcomprometido" & chkproduce & ",pproduce,pmoneydif FROM productos where pcode=@pcode"
        MyCommandsUS.Parameters.Clear()
        MyCommandsUS.Parameters.AddWithValue("@pcode", laidenti)
        Lexist = 0
        Ldep1 = 0
        Ldep2 = 0
        Ldep3 = 0
        Ldep4 = 0
        Ldep5 = 0
        Ldep6 = 0
        Ldep7 = 0
        Ldep8 = 0
        Ldep9 = 0
        Ldep10 = 0
        Lcomprmtd = 0
        Lapart = 0
        Lprduc = 0
        Lvmoney = 0
        rv = False
        Try
            MyAdapter.SelectCommand = MyCommandsUS
            MyAdapter.Fill(MyData)
            MyCommandsUS.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                Lexist = My_Formati(CDbl(MyData.Rows(0)("pexiste").ToString()), 3, 0)
                Ldep1 = My_Formati(CDbl(MyData.Rows(0)("pdeposito1").ToString()), 3, 0)
                Ldep2 = My_Formati(CDbl(MyData.Rows(0)("pdeposito2").ToString()), 3, 0)
                Ldep3 = My_Formati(CDbl(MyData.Rows(0)("pdeposito3").ToString()), 3, 0)
                Ldep4 = My_Formati(CDbl(MyData.Rows(0)("pdeposito4").ToString()), 3, 0)
                Ldep5 = My_Formati(CDbl(MyData.Rows(0)("pdeposito5").ToString()), 3, 0)
                Ldep6 = My_Formati(CDbl(MyData.Rows(0)("pdeposito6").ToString()), 3, 0)
                Ldep7 = My_Formati(CDbl(MyData.Rows(0)("pdeposito7").ToString()), 3, 0)
                Ldep8 = My_Formati(CDbl(MyData.Rows(0)("pdeposito8").ToString()), 3, 0)
                Ldep9 = My_Formati(CDbl(MyData.Rows(0)("pdeposito9").ToString()), 3, 0)
                Ldep10 = My_Formati(CDbl(MyData.Rows(0)("pdeposito10").ToString()), 3, 0)
                Lcomprmtd = My_Formati(CDbl(MyData.Rows(0)("pcomprometido").ToString()), 3, 0)
                Dim producirenfin As Boolean = False
                Lapart = 0
                Lprduc = My_Formati(CDbl(MyData.Rows(0)("pproduce").ToString()), 3, 0)
                Lvmoney = Val(MyData.Rows(0)("pmoneydif").ToString())
                rv = True
            End If
            CN_Close(CoNsus)
            Set_RellenarExistenciasRemotas = rv
        Catch ex As Exception
            CN_Close(CoNsus)
            Set_RellenarExistenciasRemotas = False
        End Try
    End Function
    ''' <summary>
    ''' Writes one trasladomain row to the Suc_ database through CrearVariosSuc, with the text
    ''' fields passed as parameters and cut to length (ts_describe to 100, user and machine names to
    ''' 50). After a successful insert the code's ptrasladoenviado is raised by ts_quanty through
    ''' EjecutaParam, whose result does not change the returned 1; a failed insert returns 3 with
    ''' nothing changed.
    ''' </summary>
    Friend Function Set_TrasladarProductoToMainEnSuc(ByVal ts_idorder As Integer, ByVal ts_dateorder As String, ByVal ts_tipotras As Byte, ByVal ts_code As String, ByVal ts_describe As String,
                                                    ByVal ts_quanty As Double, ByVal ts_costoFCT As Double, ByVal ts_costodirecto As Double, ByVal ts_costoIndirecto As Double, ByVal ts_costofull As Double,
                                                    ByVal ts_costototalPor As Double, ByVal ts_ubicfrom As Integer, ByVal ts_ubiclocal As Integer, ByVal ts_lotes As String,
                                                     ByVal ts_fechalote As String, ByVal ts_talla As Integer, ByVal ts_color As Integer,
                                                     ByVal ts_tipodoc As Integer, ByVal ts_userfrom As String, ByVal ts_pcfrom As String, ByVal ts_userlocal As String,
                                                     ByVal ts_pclocal As String, ByVal ts_dateprocess As String,
                                                     ByVal ts_pv1 As Double, ByVal ts_pr1 As Double, ByVal ts_pv2 As Double, ByVal ts_pr2 As Double, ByVal ts_pv3 As Double, ByVal ts_pr3 As Double,
                                                   ByVal ts_pv4 As Double, ByVal ts_pr4 As Double, ByVal ts_pv5 As Double, ByVal ts_pr5 As Double,
                                                     ByVal ts_moneda As Byte, ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Integer
        ' An empty lot date is replaced with the literal '1999-01-01' so FechaFormatedYMD always
        ' receives a date text.
        If ts_fechalote = "" Then
            ts_fechalote = "1999-01-01"
        End If
        Dim insertcontrolcreated As String = "INSERT INTO trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costodirecto,ts_costoindirecto,ts_costofull,ts_ubicfrom,ts_ubiclocal,ts_lotes,ts_fechalote,ts_talla,ts_color,ts_tipodoc,ts_userfrom,ts_pcfrom,ts_userlocal,ts_pclocal,ts_dateprocess,ts_pv1,ts_pr1,ts_pv2,ts_pr2,ts_pv3,ts_pr3,ts_pv4,ts_pr4,ts_pv5,ts_pr5,ts_moneda,ts_d0,ts_d1,ts_d2,ts_d3,ts_d4,ts_d5,ts_d6,ts_d7,ts_d8,ts_d9,ts_d10,ts_fail) VALUES(" & ts_idorder & ",'" & FechaFormatedYMD(ts_dateorder) & "'," & ts_tipotras & ",@ts_code,@ts_describe," & PrepararMontosDBLparaDB(ts_quanty) & "," & PrepararMontosDBLparaDB(ts_costoFCT) & "," & PrepararMontosDBLparaDB(ts_costodirecto) & "," & PrepararMontosDBLparaDB(ts_costoIndirecto) & "," & PrepararMontosDBLparaDB(ts_costofull) & "," & ts_ubicfrom & "," & ts_ubiclocal & ",@ts_lotes,'" & FechaFormatedYMD(ts_fechalote) & "'," & ts_talla & "," & ts_color & "," & ts_tipodoc & ",@ts_userfrom,@ts_pcfrom,@ts_userlocal,@ts_pclocal,'" & FechaFormatedYMD(ts_dateprocess) & "'," & PrepararMontosDBLparaDB(ts_pv1) & "," & PrepararMontosDBLparaDB(ts_pr1) & "," & PrepararMontosDBLparaDB(ts_pv2) & "," & PrepararMontosDBLparaDB(ts_pr2) & "," & PrepararMontosDBLparaDB(ts_pv3) & "," & PrepararMontosDBLparaDB(ts_pr3) & "," & PrepararMontosDBLparaDB(ts_pv4) & "," & PrepararMontosDBLparaDB(ts_pr4) & "," & PrepararMontosDBLparaDB(ts_pv5) & "," & PrepararMontosDBLparaDB(ts_pr5) & "," & ts_moneda & "," & PrepararMontosDBLparaDB(ts_d0) & "," & PrepararMontosDBLparaDB(ts_d1) & "," & PrepararMontosDBLparaDB(ts_d2) & "," & PrepararMontosDBLparaDB(ts_d3) & "," & PrepararMontosDBLparaDB(ts_d4) & "," & PrepararMontosDBLparaDB(ts_d5) & "," & PrepararMontosDBLparaDB(ts_d6) & "," & PrepararMontosDBLparaDB(ts_d7) & "," & PrepararMontosDBLparaDB(ts_d8) & "," & PrepararMontosDBLparaDB(ts_d9) & "," & PrepararMontosDBLparaDB(ts_d10) & "," & PrepararMontosDBLparaDB(ts_fail) & ")"
        If CrearVariosSuc(Suc_localHost.ToString(), UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString(), insertcontrolcreated, 1,
                          "@ts_code", ts_code, "@ts_describe", Left(ts_describe, 100), "@ts_lotes", ts_lotes, "@ts_userfrom", Left(ts_userfrom, 50),
                          "@ts_pcfrom", Left(ts_pcfrom, 50), "@ts_userlocal", Left(ts_userlocal, 50), "@ts_pclocal", Left(ts_pclocal, 50)) Then

            EjecutaParam("UPDATE productos SET ptrasladoenviado=ptrasladoenviado+" & PrepararMontosDBLparaDB(ts_quanty) & " WHERE pcode=@pcode", "@pcode", ts_code)
            Return 1
        Else
            Return 3
        End If
    End Function


    ''' <summary>
    ''' Updates the trasladomain row found by ts_idorder, code and exact ts_quanty through
    ''' EjecutaParam, setting ts_tipotras to Nopcion, the receiving user and machine, the process
    ''' date and the per-column amounts ts_d0 to ts_d10 and ts_fail. The quantity is matched as the
    ''' text PrepararMontosDBLparaDB produces, so it has to equal the stored one. An empty date
    ''' becomes '1999-01-01'.
    ''' </summary>
    Friend Function Set_MarcarTrasladadoRecibidoFromMain(ByVal ts_idorder As Integer, ByVal Nopcion As Short, ByVal ts_dateprocess As String, _
                                                         ByVal ts_userlocal As String, ByVal ts_pclocal As String, ByVal ts_code As String, _
                                                         ByVal ts_quant As Double, _
                                                         ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Boolean
        If ts_dateprocess = "" Then
            ts_dateprocess = "1999-01-01"
        End If
        Dim insertcontrolcreated As String = "Update trasladomain set ts_tipotras=" & Nopcion & ",ts_userlocal=@ts_userlocal,ts_pclocal=@ts_pclocal,ts_dateprocess='" & FechaFormatedYMD(ts_dateprocess) & "',ts_d0=" & PrepararMontosDBLparaDB(ts_d0) & ",ts_d1=" & PrepararMontosDBLparaDB(ts_d1) & ",ts_d2=" & PrepararMontosDBLparaDB(ts_d2) & ",ts_d3=" & PrepararMontosDBLparaDB(ts_d3) & ",ts_d4=" & PrepararMontosDBLparaDB(ts_d4) & ",ts_d5=" & PrepararMontosDBLparaDB(ts_d5) & ",ts_d6=" & PrepararMontosDBLparaDB(ts_d6) & ",ts_d7=" & PrepararMontosDBLparaDB(ts_d7) & ",ts_d8=" & PrepararMontosDBLparaDB(ts_d8) & ",ts_d9=" & PrepararMontosDBLparaDB(ts_d9) & ",ts_fail=" & PrepararMontosDBLparaDB(ts_fail) & ",ts_d10=" & PrepararMontosDBLparaDB(ts_d10) & " where ts_idorder=" & ts_idorder & " and ts_code=@ts_code and ts_quanty=" & PrepararMontosDBLparaDB(ts_quant) & ""
        If EjecutaParam(insertcontrolcreated, "@ts_userlocal", ts_userlocal, "@ts_pclocal", ts_pclocal, "@ts_code", ts_code) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Applies a received transfer to productos in one statement: pcosto, pcostoreal, pgastos,
    ''' pdesc1 and the five pventa/pporc pairs are overwritten with the transfer values,
    ''' ptrasladorecibido grows by ts_quanty, and each column amount above zero is added to its
    ''' stock column. On success the trasladomain row is marked with option 1 and the date from
    ''' Main.lblfecaja, and 1 is returned; a failed update returns 3 without marking.
    ''' </summary>
    Friend Function Set_TrasladoRecibidoAplicadoFromMain(ByVal ts_idorder As Integer, ByVal ts_tipotras As Integer, ByVal ts_code As String, ByVal ts_describe As String, _
                                                         ByVal ts_quanty As Double, ByVal ts_costoFCT As Double, ByVal ts_costodirecto As Double, _
                                                         ByVal ts_costoIndirecto As Double, ByVal ts_costofull As Double, ByVal ts_costototalPor As Double, _
                                                         ByVal ts_ubicfrom As Integer, ByVal ts_ubiclocal As Integer, ByVal ts_lotes As String, _
                                                         ByVal ts_fechalote As String, ByVal ts_talla As Integer, ByVal ts_color As Integer, ByVal ts_tipodoc As Integer, _
                                                         ByVal ts_userlocal As String, ByVal ts_pclocal As String, ByVal ts_dateprocess As String, _
                                                         ByVal ts_pv1 As Double, ByVal ts_pr1 As Double, ByVal ts_pv2 As Double, ByVal ts_pr2 As Double, ByVal ts_pv3 As Double, ByVal ts_pr3 As Double, _
                                                         ByVal ts_pv4 As Double, ByVal ts_pr4 As Double, ByVal ts_pv5 As Double, ByVal ts_pr5 As Double, ByVal ts_moneda As Short, _
                                                         ByVal ts_d0 As Double, ByVal ts_d1 As Double, ByVal ts_d2 As Double, ByVal ts_d3 As Double, ByVal ts_d4 As Double, ByVal ts_d5 As Double, ByVal ts_d6 As Double, ByVal ts_d7 As Double, ByVal ts_d8 As Double, ByVal ts_d9 As Double, ByVal ts_d10 As Double, ByVal ts_fail As Double) As Short
        If ts_fechalote = "" Then
            ts_fechalote = "1999-01-01"
        End If
        ' Each piece starts with a comma because it is appended after the ptrasladorecibido item;
        ' ts_d0 5 and ts_d3 2 give pexiste=pexiste+5 and pdeposito3=pdeposito3+2, and amounts of 0
        ' or less add nothing.
        Dim semento As String = ""
        If ts_d0 > 0 Then
            semento += ",pexiste=pexiste+" & PrepararMontosDBLparaDB(ts_d0)
        End If
        If ts_d1 > 0 Then
            semento += ",pdeposito1=pdeposito1+" & PrepararMontosDBLparaDB(ts_d1)
        End If
        If ts_d2 > 0 Then
            semento += ",pdeposito2=pdeposito2+" & PrepararMontosDBLparaDB(ts_d2)
        End If
        If ts_d3 > 0 Then
            semento += ",pdeposito3=pdeposito3+" & PrepararMontosDBLparaDB(ts_d3)
        End If
        If ts_d4 > 0 Then
            semento += ",pdeposito4=pdeposito4+" & PrepararMontosDBLparaDB(ts_d4)
        End If
        If ts_d5 > 0 Then
            semento += ",pdeposito5=pdeposito5+" & PrepararMontosDBLparaDB(ts_d5)
        End If
        If ts_d6 > 0 Then
            semento += ",pdeposito6=pdeposito6+" & PrepararMontosDBLparaDB(ts_d6)
        End If
        If ts_d7 > 0 Then
            semento += ",pdeposito7=pdeposito7+" & PrepararMontosDBLparaDB(ts_d7)
        End If
        If ts_d8 > 0 Then
            semento += ",pdeposito8=pdeposito8+" & PrepararMontosDBLparaDB(ts_d8)
        End If
        If ts_d9 > 0 Then
            semento += ",pdeposito9=pdeposito9+" & PrepararMontosDBLparaDB(ts_d9)
        End If
        If ts_d10 > 0 Then
            semento += ",pdeposito10=pdeposito10+" & PrepararMontosDBLparaDB(ts_d10)
        End If
        Dim insertcontrolcreated As String = "UPDATE productos SET pcosto=" & PrepararMontosDBLparaDB(ts_costofull) & _
            ",pcostoreal=" & PrepararMontosDBLparaDB(ts_costoFCT) & _
            ",pgastos=" & PrepararMontosDBLparaDB(ts_costodirecto) & _
            ",pdesc1=" & PrepararMontosDBLparaDB(ts_costoIndirecto) & _
            ",pventa1=" & PrepararMontosDBLparaDB(ts_pv1) & _
            ",pporc1=" & PrepararMontosDBLparaDB(ts_pr1) & _
            ",pventa2=" & PrepararMontosDBLparaDB(ts_pv2) & _
            ",pporc2=" & PrepararMontosDBLparaDB(ts_pr2) & _
            ",pventa3=" & PrepararMontosDBLparaDB(ts_pv3) & _
            ",pporc3=" & PrepararMontosDBLparaDB(ts_pr3) & _
            ",pventa4=" & PrepararMontosDBLparaDB(ts_pv4) & _
            ",pporc4=" & PrepararMontosDBLparaDB(ts_pr4) & _
            ",pventa5=" & PrepararMontosDBLparaDB(ts_pv5) & _
            ",pporc5=" & PrepararMontosDBLparaDB(ts_pr5) & _
            ",ptrasladorecibido=ptrasladorecibido+" & PrepararMontosDBLparaDB(ts_quanty) & semento & " WHERE pcode=@pcode;"
        If EjecutaParam(insertcontrolcreated, "@pcode", ts_code) Then
            ' The mark is applied only after the productos update succeeded; its own result does
            ' not change the returned 1.
            Set_MarcarTrasladadoRecibidoFromMain(ts_idorder, 1, Main.lblfecaja.Text, ts_userlocal, ts_pclocal, ts_code, ts_quanty, ts_d0, ts_d1, ts_d2, ts_d3, ts_d4, ts_d5, ts_d6, ts_d7, ts_d8, ts_d9, ts_d10, ts_fail)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Writes a moveproducts row to the Suc_ database after rereading the product there with
    ''' Set_RellenarExistenciasRemotas; nothing is written and False is returned when that read
    ''' fails. mprser is 0 and mmoney is the pmoneydif just read. Single quotes are stripped from
    ''' the description before it is passed as a parameter.
    ''' </summary>
    Friend Function HistoricoMovimientosProductosDiarioSucursal(ByVal lafecha1 As String, ByVal elcodigo As String, _
    ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double _
    , ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean

        HistoricoMovimientosProductosDiarioSucursal = False
        If Set_RellenarExistenciasRemotas(elcodigo) Then

            ' mexistefinal is the sum of every cached field, so for Lexist 10, Ldep1 5, Lcomprmtd
            ' 2 and Lprduc 3 it records 20, counting committed and in-production amounts along
            ' with the stock columns.
            Dim Suma As Double = CDbl(My_Formati(Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10 + Lcomprmtd + Lapart + Lprduc, 3, 0))
            If CrearVariosSuc(Suc_localHost.ToString(), UserDordaBexRoot, PassDordaBexRoot, Suc_Global.ToString(), "INSERT INTO moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES(@mcode,'" & FechaFormatedYMD(lafecha1) & "',@mdescribe,@mdoc," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 0 & "," & Replace(Suma, ",", ".") & "," & InternalCode & ")", 0,
                              "@mcode", elcodigo, "@mdescribe", Replace(descrip, "'", ""), "@mdoc", NroDoc) Then
                HistoricoMovimientosProductosDiarioSucursal = True
            End If

        End If

    End Function
    ''' <summary>
    ''' Local version of the product history row: rereads the code with
    ''' Set_RellenarExistenciasLocales, so callers that log after an update record the post-update
    ''' total in mexistefinal, and returns False without writing when the code has no productos row.
    ''' mprser is 0, and quantity and price go in as text with a decimal comma replaced by a dot.
    ''' </summary>
    Friend Function HistoricoMovimientosProductosDiarioLocaL(ByVal lafecha1 As String, ByVal elcodigo As String, _
    ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double _
    , ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean
        HistoricoMovimientosProductosDiarioLocaL = False
        If Set_RellenarExistenciasLocales(elcodigo) Then

            Dim Suma As Double = CDbl(My_Formati(Lexist + Ldep1 + Ldep2 + Ldep3 + Ldep4 + Ldep5 + Ldep6 + Ldep7 + Ldep8 + Ldep9 + Ldep10 + Lcomprmtd + Lapart + Lprduc, 3, 0))
            If EjecutaParam("INSERT INTO Moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES(@mcode,'" & FechaFormatedYMD(lafecha1) & "',@mdescribe,@mdoc," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 0 & "," & Replace(Suma, ",", ".") & "," & InternalCode & ")", "@mcode", elcodigo, "@mdescribe", Replace(descrip, "'", ""), "@mdoc", NroDoc) Then
                HistoricoMovimientosProductosDiarioLocaL = True
            End If

        End If

    End Function
    ''' <summary>
    ''' Writes a Moveproducts row for a code only when Get_ExisteServicio finds it in servicios,
    ''' with mprser 1 and mexistefinal 0. mmoney takes Lvmoney as left by the most recent product
    ''' read in this instance, or 0 when none happened, since this method does not refill the
    ''' fields.
    ''' </summary>
    Friend Function HistoricoMovimientosServicioDiarioLocaL(ByVal lafecha1 As String, ByVal elcodigo As String, _
    ByVal descrip As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal SuPrecio As Double _
    , ByVal EntraSaleInt As Short, ByVal InternalCode As Integer) As Boolean
        HistoricoMovimientosServicioDiarioLocaL = False
        Dim tiposerv As Integer = Get_ExisteServicio(elcodigo)
        If Not tiposerv = 0 Then
            Dim Suma As Double = 0
            If EjecutaParam("INSERT INTO Moveproducts(mcode,mdate,mdescribe,mdoc,mcantidad,mcosto,mmoney,mlink,mprser,mexistefinal,mdocinternal) VALUES(@mcode,'" & FechaFormatedYMD(lafecha1) & "',@mdescribe,@mdoc," & Replace(SuCantidad, ",", ".") & "," & Replace(SuPrecio, ",", ".") & "," & Lvmoney & "," & EntraSaleInt & "," & 1 & "," & Replace(Suma, ",", ".") & "," & InternalCode & ")", "@mcode", elcodigo, "@mdescribe", Replace(descrip, "'", ""), "@mdoc", NroDoc) Then
                HistoricoMovimientosServicioDiarioLocaL = True
            End If

        End If

    End Function
#End Region

#Region "REPORTAR CTRLS"
    Friend Function Reportar_ServiciosCtrls(ByVal lafecha1 As String, ByVal elcodigo As String, _
    ByVal descrip As String, ByVal conceptol As String, ByVal NroDoc As String, ByVal SuCantidad As Double, ByVal subTotal As Double _
    , ByVal EntraSaleInt As Short, ByVal tottaxall As Double) As Integer

        ' Appends one tab-separated line (date, code, description, concept, document, quantity,
        ' subtotal, tax, flag) to a monthly text file and returns 1, or 0 when anything fails.
        Try
            ' CDate parses lafecha1 with the current culture; an unparsable text throws and the
            ' method returns 0 without writing.
            Dim MyFilDate As Date = CDate(lafecha1)
            ' The month is padded to two digits and followed by the year, so any date in March
            ' names the file fSCTRLS-IN03- followed by the four-digit year and .Res inside the
            ' Data folder under RutaMain and EmpFolder.
            Dim MfileDate As String = Format(MyFilDate.Month, "00") & "-" & MyFilDate.Year
            Dim MfileDetails As String = RutaMain.ToString & EmpFolder & "Data\fSCTRLS-IN" & MfileDate & ".Res"
            FileOpen(1, MfileDetails, OpenMode.Append)
            Dim cccontent As String = lafecha1 & vbTab & elcodigo & vbTab & descrip & vbTab & conceptol _
            & vbTab & NroDoc & vbTab & SuCantidad & vbTab & subTotal & vbTab & tottaxall & vbTab & EntraSaleInt
            PrintLine(1, cccontent)
            FileClose(1)
            Return 1
        Catch ex As Exception
            ' FileClose(1) in the Catch releases file number 1 when the write failed after
            ' FileOpen, so the next call can open it again.
            FileClose(1)
            Return 0
        End Try

    End Function
#End Region


End Class
