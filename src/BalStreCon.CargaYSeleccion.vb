' Loads the product, hotkey and scale lists for the current profile, tracks the selected grid row,
' and saves the product list again when the form closes. The profile number is kept in
' LblProfile.Tag, and every load and save reads it back through Val. On load the form sets profile
' 1 and calls RecargarAll before Sumarproductos, so the header counts reflect the reloaded grids.
' Releasing a key or mouse button in Db1 calls Seleccionar, which stores the row index in the
' form-level Slrow and enables or disables buttons for the chosen grid. LdevoneSTR and LdevoneINT
' convert between the stored decimal code and the combo text.
Partial Class BalStreCon
    Inherits System.Windows.Forms.Form


    Private Sub BalStreCon_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves only when Rows.Count is above 1, using the same profile key that loading used.
        If Db1.Rows.Count > 1 Then GuardarPlantilla(Val(LblProfile.Tag))
    End Sub

    Private Sub BalStreCon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblProfile.BackColor = MyColorDordaBex
        LblProfile.Text = "Perfil 1"
        LblProfile.Tag = 1
        RecargarAll()
        Call Balanzas_listadas(cmbbalanzanumber)
        lblbal1.Text = "Ninguna Balanza seleccionada"
        cmbdecimal.Items.Clear()
        cmbdecimal.Items.Add("2 decimales")
        cmbdecimal.Items.Add("1 decimales")
        cmbdecimal.Items.Add("Sin decimales")
        ' The text must match an item exactly, because LdevoneINT compares the strings literally.
        cmbdecimal.Text = "2 decimales"
        Sumarproductos()
        tlmonea.Text = Mone.ToString
        lblmoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        ' The second currency label is hidden when its value is empty.
        If Monex1.ToString = "" Then tlmoneb.Visible = False
    End Sub

    Sub RecargarAll()
        OpenListBal(Val(LblProfile.Tag))
        OpenHotKey(Val(LblProfile.Tag))
        ' The price-update prompt appears only when a saved list opened and has rows. Answering
        ' Yes runs tlupateplu's click handler.
        If OpenPlantilla(Val(LblProfile.Tag)) = True Then
            If Db1.RowCount > 0 Then
                Dim xx1 As Int16 = MsgBox("Se encontraron productos del ultimo Listado preparado previamente" + vbCrLf + "¿Desea actualizar los precios del listado?", vbYesNo + MsgBoxStyle.Question, "Listado anterior encontrado")
                If xx1 = vbYes Then tlupateplu.PerformClick()
            End If

        End If
    End Sub

    Sub Sumarproductos()
        Label6.Text = "Listado de Productos a Registrar en Balanza"
        Label7.Text = "Lista de Accesos Directos a Registrar en Balanzas"
        ' When a grid is empty, its header keeps the generic text set above.
        If Db1.RowCount > 0 Then Label6.Text = Db1.RowCount & " Productos Listados para Registrar en Balanzas"
        If Dbhotkey.RowCount > 0 Then Label7.Text = Dbhotkey.RowCount & " Accesos directos Listados para Registrar en Balanzas"
    End Sub


    Private Sub NuevoListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoListadoToolStripMenuItem.Click
        Dim x As Int16 = MsgBox("¿Desea crear un Nuevo Listado personalizado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If x = vbNo Then Exit Sub
        ' Only the products are cleared. The hotkey and scale grids are left unchanged.
        Db1.Rows.Clear()
        Sumarproductos()
    End Sub


    ''' <summary>
    ''' ilo selects the grid: 0 is Db1, 3 is Dbhotkey, and any other value is Db2. An empty grid
    ''' exits early and leaves Slrow and the buttons as they were.
    ''' </summary>
    Sub Seleccionar(ByVal ilo As Int32)

        If ilo = 0 Then 'Db1
            If Db1.RowCount = 0 Then Exit Sub
            Slrow = Db1.CurrentRow.Index
            btndevol1.Enabled = True
            tleditbal.Enabled = False
            tlcrearacc.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = True

        ElseIf ilo = 3 Then ' DbHotkey
            If Dbhotkey.RowCount = 0 Then Exit Sub
            Slrow = Dbhotkey.CurrentRow.Index
            tlremove1.Enabled = True
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = False
            tlcrearacc.Enabled = False

        Else   'DB2
            If Db2.RowCount = 0 Then Exit Sub
            Slrow = Db2.CurrentRow.Index
            btndevol1.Enabled = False
            btndevoltodos.Enabled = False
            tleditbal.Enabled = True
            tlremove1.Enabled = False
            tlcrearacc.Enabled = False
            lgetaccesfrom.Enabled = True
            ' Db2 columns are used as follows: 0 is the scale number, 1 goes to lblbal1.Tag, 2 is
            ' the location and 3 is the decimal code.
            lblbal1.Text = Db2.Item(0, Slrow).Value
            cmbbalanzanumber.Text = Db2.Item(0, Slrow).Value
            lblbal1.Tag = Db2.Item(1, Slrow).Value

            cmbubicacion.Text = Db2.Item(2, Slrow).Value

            ' A non-numeric decimal cell is overwritten with 0 in the grid itself, which then
            ' displays as "2 decimales".
            If Not IsNumeric(Db2.Item(3, Slrow).Value) Then Db2.Item(3, Slrow).Value = 0
            cmbdecimal.Text = LdevoneSTR(Val(Db2.Item(3, Slrow).Value))


            ListadoDePLUDetalladosToolStripMenuItem.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Code 1 gives "Sin decimales", 2 gives "1 decimales", and any other code gives "2 decimales".
    ''' </summary>
    Function LdevoneSTR(ByVal alty As Int32) As String
        If alty = 1 Then
            Return "Sin decimales"
        ElseIf alty = 2 Then
            Return "1 decimales"
        Else
            Return "2 decimales"
        End If
    End Function
    ''' <summary>
    ''' Unknown text returns 0. So code 5 becomes "2 decimales" and comes back as 0, not 5.
    ''' </summary>
    Function LdevoneINT(ByVal alty As String) As Int32
        If alty = "Sin decimales" Then
            Return 1
        ElseIf alty = "1 decimales" Then
            Return 2
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Keyboard navigation updates Slrow the same way a mouse click does.
    ''' </summary>
    Private Sub Db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        Seleccionar(0)
    End Sub


    Private Sub Db1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Db1.MouseUp
        Seleccionar(0)
    End Sub

End Class
