''' <summary>
''' One action on every product of a department (or all) at once: raise or lower the prices by
''' a percentage (the margins follow the new prices), change the tax, or lock or unlock their
''' sale (plock). accservi is the same window over the services (table servicios, grouped by
''' sdepartamento), without the lock.
''' </summary>
Public Class Accmore
    ''' <summary>
    ''' Read only in Load, Listar, Filtro and BtnAplicar. It must be set before the form loads,
    ''' because the department and action lists are built only once, in Load.
    ''' </summary>
    Protected EsServicios As Boolean = False
    Private Departamentos As New DataTable
    ''' <summary>
    ''' Each action is handled by its index: 0 raises, 1 lowers, 2 sets the tax, 3 locks and 4
    ''' unlocks. Reordering this array changes what each choice does.
    ''' </summary>
    Private ReadOnly Acciones() As String = {"Aumentar precios %", "Disminuir precios %", "Cambiar impuesto", "Bloquear venta", "Desbloquear venta"}

    Private Sub Accmore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If EsServicios Then
            Departamentos = ConsultaParam("select distinct sdepartamento as nombre from servicios order by sdepartamento")
        Else
            Departamentos = ConsultaParam("select lcodigo, llinea as nombre from mlinea where ltipolinea=0 order by llinea")
        End If
        CmbDepartamento.Items.Clear()
        CmbDepartamento.Items.Add("Todos")
        For Each r As DataRow In Departamentos.Rows
            CmbDepartamento.Items.Add(r("nombre").ToString.ToUpper)
        Next
        CmbDepartamento.SelectedIndex = 0
        CmbAccion.Items.Clear()
        ' Services get only the first three actions, so indices 3 and 4 never occur when
        ' EsServicios is set.
        CmbAccion.Items.AddRange(If(EsServicios, Acciones.Take(3).ToArray, Acciones))
        CmbAccion.SelectedIndex = 0
        Dev_Tax_ListAdd(CmbImpuesto)
        ' The selected index of this list is itself written as @i into piva or siva. The list
        ' order must therefore match the stored tax codes.
        CmbImpuesto.SelectedIndex = 1
        DbAfectados.Columns.Clear()
        For Each t As String In {"Código", "Descripción", "Departamento", "Costo", "Precio 1", "Precio 2", IVApais.ToString, "Bloqueado"}
            DbAfectados.Columns.Add("c" & DbAfectados.Columns.Count, t)
        Next
        DbAfectados.Columns(1).Width = 260
        ' Services always list 0 as bloqueo, so the lock column is hidden for them.
        DbAfectados.Columns(7).Visible = Not EsServicios
        Listar()
    End Sub

    Private Sub CmbAccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAccion.SelectedIndexChanged
        ' Indices 0 and 1 show the percentage box, 2 shows the tax list, and 3 and 4 show neither.
        TxtValor.Visible = CmbAccion.SelectedIndex <= 1
        CmbImpuesto.Visible = CmbAccion.SelectedIndex = 2
        LblValor.Visible = CmbAccion.SelectedIndex <= 2
        LblValor.Text = If(CmbAccion.SelectedIndex = 2, "Impuesto", "Porcentaje")
    End Sub

    ''' <summary>
    ''' The where clause of the chosen department, with its value in @d.
    ''' </summary>
    Private Function Filtro(ByRef valor As Object) As String
        ' Defaults to an empty value, so @d is still supplied when the returned clause does not
        ' use it.
        valor = ""
        If CmbDepartamento.SelectedIndex <= 0 Then Return If(EsServicios, "", " where pden<>1")
        Dim r As DataRow = Departamentos.Rows(CmbDepartamento.SelectedIndex - 1)
        If EsServicios Then
            valor = r("nombre").ToString
            Return " where sdepartamento=@d"
        End If
        ' Val turns a non-numeric lcodigo into 0.
        valor = CInt(Val(r("lcodigo").ToString))
        Return " where pden<>1 and pdepaid=@d"
    End Function

    Private Sub Listar()
        Dim valor As Object = Nothing
        Dim sql As String
        If EsServicios Then
            ' The constant 0 keeps the row shape equal to the products query, which has plock.
            sql = "select scode as codigo, sdescribe as descripcion, sdepartamento as depto, scosto as costo, sventa1 as p1, sventa2 as p2, siva as iva, 0 as bloqueo from servicios"
        Else
            sql = "select pcode as codigo, pdescribe as descripcion, pdepartamento as depto, pcosto as costo, pventa1 as p1, pventa2 as p2, piva as iva, plock as bloqueo from productos"
        End If
        ' Listar and BtnAplicar build their filters with the same Filtro call. The rows listed are
        ' therefore the rows the update targets for the same combo choice.
        Dim t As DataTable = ConsultaParam(sql & Filtro(valor) & " order by descripcion", "@d", valor)
        DbAfectados.Rows.Clear()
        For Each r As DataRow In t.Rows
            DbAfectados.Rows.Add(r("codigo").ToString, r("descripcion").ToString, r("depto").ToString, My_Formati(NumeroDe(r("costo")), decTot, 1),
                                 My_Formati(NumeroDe(r("p1")), decTot, 1), My_Formati(NumeroDe(r("p2")), decTot, 1), DevTaxNameSTR(CInt(Val(r("iva").ToString))),
                                 If(Val(r("bloqueo").ToString) = 1, "Sí", ""))
        Next
        ' This text is reused in the confirmation question before applying.
        LblTotales.Text = DbAfectados.Rows.Count & If(EsServicios, " servicios", " productos") & " afectados"
    End Sub

    Private Sub BtnListar_Click(sender As Object, e As EventArgs) Handles BtnListar.Click
        Listar()
    End Sub

    Private Sub BtnAplicar_Click(sender As Object, e As EventArgs) Handles BtnAplicar.Click
        If DbAfectados.Rows.Count = 0 Then Exit Sub
        Dim porcentaje As Double = NumeroDe(TxtValor.Text)
        ' Price actions need a percentage above zero.
        If CmbAccion.SelectedIndex <= 1 And porcentaje <= 0 Then TxtValor.Focus() : Exit Sub
        If MsgBox("¿" & CmbAccion.Text & " en " & LblTotales.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim valor As Object = Nothing
        Dim donde As String = Filtro(valor)
        ' A 10% raise gives a factor of 1.10 and a 10% cut gives 0.90, so a price of 250 cut by
        ' 10% becomes 225. The tax and lock actions do not use the factor.
        Dim factor As Double = If(CmbAccion.SelectedIndex = 0, 1 + porcentaje / 100, 1 - porcentaje / 100)
        Dim cambio As String
        If EsServicios Then
            Select Case CmbAccion.SelectedIndex
                ' MySQL evaluates single-table UPDATE assignments left to right. The margin
                ' therefore uses the new price: cost 80 and new price 110 give (110-80)/80*100 =
                ' 37.5. When the cost or the price is 0, the old margin is kept.
                Case 0, 1 : cambio = "sventa1=round(sventa1*@f,@dec), sventa2=round(sventa2*@f,@dec), " &
                                     "sporc1=if(scosto>0 and sventa1>0,round((sventa1-scosto)/scosto*100,2),sporc1), sporc2=if(scosto>0 and sventa2>0,round((sventa2-scosto)/scosto*100,2),sporc2)"
                Case Else : cambio = "siva=@i"
            End Select
        Else
            Select Case CmbAccion.SelectedIndex
                Case 0, 1
                    Dim partes As New List(Of String)
                    ' All five price assignments are placed before the five margin assignments, so
                    ' each margin is computed from its already updated price.
                    For n As Integer = 1 To 5
                        partes.Add("pventa" & n & "=round(pventa" & n & "*@f,@dec)")
                    Next
                    For n As Integer = 1 To 5
                        partes.Add("pporc" & n & "=if(pcosto>0 and pventa" & n & ">0,round((pventa" & n & "-pcosto)/pcosto*100,2),pporc" & n & ")")
                    Next
                    cambio = String.Join(", ", partes)
                Case 2 : cambio = "piva=@i"
                ' 1 locks and 0 unlocks, matching the "Sí" that Listar shows for 1.
                Case 3 : cambio = "plock=1"
                Case Else : cambio = "plock=0"
            End Select
        End If
        ' Every parameter is passed each time, and each statement uses only the ones it names.
        ' decTot sets the rounding digits of the new prices. On success the list is reloaded to
        ' show the stored values.
        If EjecutaParam("UPDATE " & If(EsServicios, "servicios", "productos") & " SET " & cambio & donde, "@f", factor, "@dec", CInt(decTot), "@i", CmbImpuesto.SelectedIndex, "@d", valor) Then
            MsgBox("¡Aplicado: " & CmbAccion.Text & "!", MsgBoxStyle.Information, Text)
            Listar()
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub Accmore_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
