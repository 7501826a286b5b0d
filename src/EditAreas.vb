''' <summary>
''' A Windows form for maintaining the rows of areatables, where each area has a name and two
''' from/to ranges, one for mesas and one for barras. On load the spinner limits are set and the
''' list is filled by CArgaLinea; clicking a row copies it into the editors through shoi. New and
''' Edit put the form into save mode, in which btnsave.Enabled doubles as the "busy" flag. While in
''' save mode, aCtionTo chooses INSERT or UPDATE, and sNombreOrig keeps the name the UPDATE must
''' match. Save checks the values against MaxMesas/MaxBarras and against the other rows still in the
''' list through wherekow, writes through CrearVarios, then reloads the list.
''' </summary>
Public Class EditAreas
    ''' <summary>
    ''' Mode for btnsave: 0 inserts a new area and 1 updates an existing one. btnnew and btnedit set
    ''' it, and it goes back to 0 after a successful save or a cancel.
    ''' </summary>
    Private aCtionTo As Integer
    ''' <summary>
    ''' Index of the row last shown by shoi, so that btnedit can take that row out of the list.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Name captured when editing starts, so the UPDATE still finds the row after the user renames
    ''' the area in txdes.
    ''' </summary>
    Private sNombreOrig As String = ""

#Region "MIS SUBS"
    ''' <summary>
    ''' Connects first and returns with the list untouched if the connection fails. It then reads
    ''' every area sorted by name and rebuilds the ListView from scratch.
    ''' </summary>
    Public Sub CArgaLinea()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        'Creamos el DataTable
        MyData = New DataTable
        'Definimos la conexion
        MyCommand.Connection = CoN
        'Nuestra consulta que sera la que llene el DataTable
        MyCommand.CommandText = "select * from areatables order by aanombre asc;"
        'definimos la propiedad SelectCommand de
        'nuestro objeto DataAdapter
        MyAdapter.SelectCommand = MyCommand
        'llenamos el DataTable mediante la propiedad 
        'Fill de nuestro Dataadapter, siempre sera de la
        'forma MiDataAdapter.Fill(MiDataTable)
        Dim Li As Integer, lxc As ListViewItem
        Try
            ' Fill runs before the ListView is cleared, so if the query throws, the exception is
            ' swallowed and the old list stays on screen.
            MyAdapter.Fill(MyData)
            With Me.LVw1
                ' Clear removes the columns as well as the items, which is why the five columns
                ' are added again on every reload without being duplicated.
                .Clear()
                .GridLines = True
                .Columns.Add("Area", 190, HorizontalAlignment.Left)
                .Columns.Add("M-Desde", 75, HorizontalAlignment.Left)
                .Columns.Add("M-Hasta", 75, HorizontalAlignment.Left)
                .Columns.Add("B-Desde", 75, HorizontalAlignment.Left)
                .Columns.Add("B-Hasta", 75, HorizontalAlignment.Left)

                ' Items are added in row order, so item index Li matches row Li. SubItems 1–4 hold
                ' mesa from/to and barra from/to, and both shoi and wherekow rely on this column
                ' order.
                For Li = 0 To MyData.Rows.Count - 1
                    lxc = .Items.Add(MyData.Rows(Li)("aanombre").ToString, 0)
                    .Items(Li).SubItems.Add(MyData.Rows(Li)("amesadesde").ToString)
                    .Items(Li).SubItems.Add(MyData.Rows(Li)("amesahasta").ToString)
                    .Items(Li).SubItems.Add(MyData.Rows(Li)("abarradesde").ToString)
                    .Items(Li).SubItems.Add(MyData.Rows(Li)("abarrahasta").ToString)
                Next Li
            End With
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub LVw1_Click(ByVal eventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles LVw1.Click
        If LVw1.Items.Count = 0 Then Exit Sub
        ' Ignores clicks on an empty list, since shoi reads FocusedItem.
        shoi()
    End Sub

    Public Sub shoi()
        ' Copies the focused row into the editors. The subitem text goes into each
        ' NumericUpDown.Value through an implicit string-to-number conversion.
        txdes.Text = LVw1.FocusedItem.Text.ToUpper
        ndesde.Value = LVw1.FocusedItem.SubItems(1).Text
        nhasta.Value = LVw1.FocusedItem.SubItems(2).Text
        nbarradesde.Value = LVw1.FocusedItem.SubItems(3).Text
        nbarrahasta.Value = LVw1.FocusedItem.SubItems(4).Text
        ' Remembered for btnedit's RemoveAt.
        slrow = LVw1.FocusedItem.Index
        btnedit.Enabled = True
        btnkill.Enabled = True
    End Sub
    Private Sub LVw1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVw1.SelectedIndexChanged
        If LVw1.Items.Count = 0 Then Exit Sub
        ' Ignored while New/Edit is in progress, so moving through the list cannot overwrite
        ' values being typed.
        If btnsave.Enabled Then Exit Sub
        shoi()
    End Sub
#End Region

#Region "LOS CONTROLES"
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txdes.KeyPress
        ' Enter in the name box jumps to the list, but only when the list is enabled, which is not
        ' the case during New/Edit.
        If e.KeyChar = ChrW(13) And LVw1.Enabled Then LVw1.Focus()
    End Sub

#End Region

#Region "Mis Metodos"
    Private Sub EditAreas_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Refreshes the area label on Setup so it reflects any changes made here, then disposes
        ' the form.
        Setup.lbltarea.Text = CargarAreas(Setup.txtarea)
        MyBase.Dispose()
    End Sub
    Private Sub frmbase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txdes.Focus()
    End Sub
    ''' <summary>
    ''' Caps all four spinners at the configured maxima and shows those limits in Label5 and
    ''' Label11.
    ''' </summary>
    Public Sub RellenarCosas()
        ndesde.Maximum = MaxMesas
        nhasta.Maximum = MaxMesas
        Label5.Text = MaxMesas
        nbarradesde.Maximum = MaxBarras
        nbarrahasta.Maximum = MaxBarras
        Label11.Text = MaxBarras
    End Sub
    ''' <summary>
    ''' Enables or disables the name box and all four spinners together.
    ''' </summary>
    Public Sub locky(ByVal truep As Boolean)
        txdes.Enabled = truep
        ndesde.Enabled = truep
        nhasta.Enabled = truep
        nbarradesde.Enabled = truep
        nbarrahasta.Enabled = truep
    End Sub
    ''' <summary>
    ''' Sets every spinner back to 1 and reapplies the maxima, for new entries and after a delete or
    ''' cancel.
    ''' </summary>
    Public Sub Limpiarctrls()
        txdes.Text = ""
        ndesde.Value = 1
        nhasta.Value = 1
        nbarradesde.Value = 1
        nbarrahasta.Value = 1
        ndesde.Maximum = MaxMesas
        nhasta.Maximum = MaxMesas
        Label5.Text = MaxMesas
        nbarradesde.Maximum = MaxBarras
        nbarrahasta.Maximum = MaxBarras
        Label11.Text = MaxBarras

    End Sub
    Private Sub frmbase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label44.BackColor = MyColorDordaBex
        ' The maxima are applied before the list loads so the spinners accept the stored values
        ' shown by shoi.
        RellenarCosas()
        CArgaLinea()
    End Sub
    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        ' Does nothing if a New or Edit is already pending. The list is disabled so the selection
        ' cannot change underneath the editors.
        If btnsave.Enabled Then Exit Sub
        aCtionTo = 0 'new
        btnnew.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        locky(True)
        Limpiarctrls()
        btnedit.Enabled = False
        btnkill.Enabled = False
        LVw1.Enabled = False
        txdes.Focus()
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' An empty name is ignored silently.
        If txdes.Text = "" Then Exit Sub
        ' Equal from/to values are rejected only when from is above 0. For example, 0/0 passes,
        ' while 5/5 shows the warning.
        If Val(ndesde.Value) > 0 And Val(ndesde.Value) = Val(nhasta.Value) Then
            MsgBox("Desde y Hasta en Mesas es igual", vbExclamation, "Valor incorrecto desde hasta")
            Exit Sub
        End If
        If Val(nbarradesde.Value) > 0 And Val(nbarradesde.Value) = Val(nbarrahasta.Value) Then
            MsgBox("Desde y Hasta en Barras es igual", vbExclamation, "Valor incorrecto desde hasta")
            Exit Sub
        End If
        ' Each endpoint is checked against its maximum.
        If Val(ndesde.Value) > MaxMesas Then
            MsgBox("Desde en Mesas es mayor al total de Mesas permitidas", vbExclamation, "Mesas maximas " & MaxMesas)
            Exit Sub
        End If
        If Val(nbarradesde.Value) > MaxBarras Then
            MsgBox("Desde en Barras es mayor al total de Barras permitidas", vbExclamation, "Barras maximas " & MaxBarras)
            Exit Sub
        End If
        If Val(nhasta.Value) > MaxMesas Then
            MsgBox("Hasta en Mesas es mayor al total de Mesas permitidas", vbExclamation, "Mesas maximas " & MaxMesas)
            Exit Sub
        End If
        If Val(nbarrahasta.Value) > MaxBarras Then
            MsgBox("Hasta en Barras es mayor al total de Barras permitidas", vbExclamation, "Barras maximas " & MaxBarras)
            Exit Sub
        End If

        ' The Long from Convert.ToInt64 takes part in a bitwise And with True (-1). The block
        ' therefore runs when from > 0 and to is nonzero; for example, from 3 with to 0 gives -1
        ' And 0 = 0, and the duplicate check is skipped.
        If ndesde.Value > 0 And Convert.ToInt64(nhasta.Value) Then
            ' Only compares exact endpoints in the same column. An existing 1–10 and a new 5–8
            ' pass, because neither 5 nor 8 appears in columns 1 or 2.
            If wherekow(1, Val(ndesde.Value)) Then
                MsgBox("El Desde en Mesas " & ndesde.Value & " ya existe en otra area!", vbExclamation, "Valor repetido en desde hasta")
                Exit Sub
            End If
            If wherekow(2, Val(nhasta.Value)) Then
                MsgBox("El Hasta en Mesas " & nhasta.Value & " ya existe en otra area!", vbExclamation, "Valor repetido en desde hasta")
                Exit Sub
            End If
        End If

        If nbarradesde.Value > 0 And Convert.ToInt64(nbarrahasta.Value) Then
            If wherekow(3, Val(nbarradesde.Value)) Then
                MsgBox("El Desde en Barras " & nbarradesde.Value & " ya existe en otra area!", vbExclamation, "Valor repetido en desde hasta")
                Exit Sub
            End If
            If wherekow(4, Val(nbarrahasta.Value)) Then
                MsgBox("El Hasta en Barras " & nbarrahasta.Value & " ya existe en otra area!", vbExclamation, "Valor repetido en desde hasta")
                Exit Sub
            End If
        End If

        Dim sSQL As String, SSQ As String = "", oki As Boolean = False
        If aCtionTo = 0 Then 'nuevo
            ' Single quotes are stripped from the name before it is placed in the SQL, and the
            ' name is stored uppercased.
            sSQL = "INSERT INTO areatables (aanombre,amesadesde,amesahasta,abarradesde,abarrahasta) VALUES('" & Replace(txdes.Text.ToUpper, "'", "") & "'," & ndesde.Value & "," & nhasta.Value & "," & nbarradesde.Value & "," & nbarrahasta.Value & ");"
        Else
            ' The WHERE uses sNombreOrig, so a renamed area still updates its original row.
            sSQL = "UPDATE areatables SET aanombre='" & Replace(txdes.Text.ToUpper, "'", "") & "',amesadesde=" & ndesde.Value & ",amesahasta=" & nhasta.Value & ",abarradesde=" & nbarradesde.Value & ",abarrahasta=" & nbarrahasta.Value & " where aanombre ='" & Replace(sNombreOrig, "'", "") & "';"
        End If
        ' On failure the form stays in save mode with the values kept, so the user can retry or
        ' cancel.
        oki = CrearVarios(sSQL, 0)
        If Not oki Then
            MsgBox("¡No se pudo crear el area!", vbExclamation, "Error al crear el area")
            Exit Sub
        End If
        MsgBox("¡Area: " & txdes.Text & ", Creada con exito!", vbInformation, "Creada Satisfactoriamente")
        ' Reloading brings back the row btnedit removed and shows the new or changed area.
        Call CArgaLinea()
        txdes.Text = ""
        btnnew.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        locky(False)
        aCtionTo = 0
        LVw1.Enabled = True
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Reloading restores the row removed by btnedit, because nothing was written.
        Call CArgaLinea()
        Limpiarctrls()
        txdes.Text = ""
        btnnew.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
        btnedit.Enabled = False
        btnkill.Enabled = False
        locky(False)
        aCtionTo = 0
        LVw1.Enabled = True
    End Sub
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Refuses to start while another New/Edit is pending, and needs a row already loaded into
        ' txdes by shoi.
        If btnsave.Enabled Then Exit Sub
        If txdes.Text = "" Then
            MsgBox("¡No hay nada seleccionado!", vbExclamation, "Selección en blanco")
            Exit Sub
        End If
        aCtionTo = 1 'editar
        ' Captured before the user can edit the name.
        sNombreOrig = txdes.Text
        btnnew.Enabled = False
        btnsave.Enabled = True
        btncancel.Enabled = True
        btnedit.Enabled = False
        btnkill.Enabled = False
        locky(True)
        If LVw1.Items.Count = 1 Then
            LVw1.Items.Clear()
        Else
            ' Removing the row being edited keeps wherekow from finding this area's own values as
            ' duplicates on save; the list is reloaded after a successful save or a cancel.
            LVw1.Items.RemoveAt(slrow)
        End If
        LVw1.Enabled = False
        txdes.Focus()
    End Sub
    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If txdes.Text = "" Then
            MsgBox("¡No hay nada seleccionado!", vbExclamation, "Selección en blanco")
            Exit Sub
        End If
        'Check to make sure
        Dim Ch As Short = MsgBox("¿Desea Eliminar " & Me.Text & " (" & txdes.Text & ")?", vbQuestion + vbYesNo, "Eliminar " & Me.Text)
        If Ch = vbNo Then Exit Sub
        ' Deletes by the name shown in txdes (uppercased by shoi). If the delete fails, no message
        ' appears and the list is not reloaded.
        If CrearVarios("delete from areatables where aanombre ='" & Replace(txdes.Text, "'", "") & "';", 0) Then
            MsgBox("Area Eliminada Satisfactoriamente", vbInformation, "Area Eliminado: " & txdes.Text)
            CArgaLinea()
            Limpiarctrls()
        End If
    End Sub

    ''' <summary>
    ''' Scans every remaining list item and compares column I1 (1–4, in the order set by CArgaLinea)
    ''' with QUECOMO. The subitem text is converted implicitly for the comparison, and the function
    ''' returns True if any row matches. During Edit the edited row has already been removed, so it
    ''' does not match itself.
    ''' </summary>
    Public Function wherekow(I1 As Integer, QUECOMO As Integer) As Boolean
        Dim LcT As Integer = 0, xT As Boolean = False
        For LcT = 0 To LVw1.Items.Count - 1
            If LVw1.Items(LcT).SubItems.Item(I1).Text = QUECOMO Then
                xT = True
            End If
        Next
        wherekow = xT
    End Function

#End Region
End Class
