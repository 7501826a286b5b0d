' Deletes and updates rows of the npedido table for one item or one table, and converts dish
' classifications between names and numeric codes. Each row operation builds a SQL statement that
' filters on lmesa, ltipoi and lcuenta together. It passes the statement to CrearVarios and
' returns True only when CrearVarios returns True. The item id is escaped with EscaparTextoSQL,
' and the amounts are formatted with PrepararMontosDBLparaDB.
Partial Module ModMain

    ''' <summary>
    ''' Borra un item de la mesa especificada para Salones o Cuentas por Habitacion
    ''' </summary>
    Friend Function BorrarItemEspecifico(iTemSign As String, LMESA As Integer, Tipomesa As Byte, NCUENTA As Integer) As Boolean
        Dim EXI As Boolean = False

        ' The item id alone is not the key: the same niditem on another table, table type or
        ' account is left untouched.
        If CrearVarios("DELETE FROM npedido where niditem='" & EscaparTextoSQL(iTemSign) & "' and lmesa=" & LMESA & " and ltipoi=" & Tipomesa & " and lcuenta=" & NCUENTA, 0) = True Then
            EXI = True
        End If
        Return EXI
    End Function

    ''' <summary>
    ''' Borra todos los items de la mesa especificada para Salones o Cuentas por Habitacion
    ''' </summary>
    Friend Function BorrarTodosLosItems(LMESA As Integer, Tipomesa As Byte, NCUENTA As Integer) As Boolean
        Dim EXI As Boolean = False

        ' Without a niditem filter, this clears every row for the given table, type and account at
        ' once.
        If CrearVarios("DELETE FROM npedido where lmesa=" & LMESA & " and ltipoi=" & Tipomesa & " and lcuenta=" & NCUENTA, 0) = True Then
            EXI = True
        End If
        Return EXI
    End Function

    Friend Function ModificarExisteItemUpDown(iTemSign As String, lcant As Double, lprecio As Double, LMESA As Integer, Tipomesa As Byte, NCUENTA As Integer) As Boolean
        Dim EXI As Boolean = False
        ' Quantity and price are overwritten with the passed values, not added to, so callers must
        ' send the new totals.
        If CrearVarios("Update npedido Set lcant=" & PrepararMontosDBLparaDB(lcant) & ",lprecio=" & PrepararMontosDBLparaDB(lprecio) & " where niditem='" & EscaparTextoSQL(iTemSign) & "' and lmesa=" & LMESA & " and ltipoi=" & Tipomesa & " and lcuenta=" & NCUENTA, 0) = True Then
            EXI = True
        End If
        Return EXI
    End Function

    Private Function EscaparTextoSQL(texto As String) As String
        ' Backslashes are doubled before quotes are doubled. For example, a\'b becomes a\\''b, so
        ' no backslash is left to join with a quote.
        Return Replace(Replace(texto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Devuelve el codigo de clasificacion de un producto INT
    ''' </summary>
    ''' <param name="nlp">Nombre de la clasificación</param>
    Friend Function DevClasificaDishINT(nlp As String) As Integer
        ' This is the inverse of DevClasificaDishSTR for codes 1–10. Any other name, including
        ' "Producto", returns 0.
        Select Case nlp
            Case "Entrada"
                Return 1
            Case "Plato Intermedio"
                Return 2
            Case "Plato Principal"
                Return 3
            Case "Contorno"
                Return 4
            Case "Postres"
                Return 5
            Case "Bebidas con Alcohol"
                Return 6
            Case "Bebidas sin Alcohol"
                Return 7
            Case "Café e Infusiones"
                Return 8
            Case "Opciones Especiales"
                Return 9
            Case "Otro"
                Return 10
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Devuelve la clasificacion de productos
    ''' </summary>

    Friend Function DevClasificaDishSTR(nlp As Integer) As String
        ' Codes 0 and anything outside 1–10 map to "Producto".
        Select Case nlp
            Case 1
                Return "Entrada"
            Case 2
                Return "Plato Intermedio"
            Case 3
                Return "Plato Principal"
            Case 4
                Return "Contorno"
            Case 5
                Return "Postres"
            Case 6
                Return "Bebidas con Alcohol"
            Case 7
                Return "Bebidas sin Alcohol"
            Case 8
                Return "Café e Infusiones"
            Case 9
                Return "Opciones Especiales"
            Case 10
                Return "Otro"
            Case Else
                Return "Producto"
        End Select
    End Function
    ''' <summary>
    ''' Llena la lista de clasificación de productos
    ''' </summary>
    Friend Sub Dev_llenarPlatos_ListAdd(oblo As Object)
        ' The new ComboBox is replaced at once by the cast. The cast throws if oblo is not a
        ' ComboBox.
        Dim CBX As New ComboBox
        CBX = CType(oblo, ComboBox)
        Dim I As Integer = 0
        CBX.Items.Clear()
        ' The loop adds eleven entries from 0 to 10, so each item's index equals its
        ' classification code, with "Producto" at 0.
        For I = 0 To 10
            CBX.Items.Add(DevClasificaDishSTR(I))
        Next
    End Sub

End Module
