' Manages three grids for configuring networked scales: a PLU product list (Db1), a list of scales
' (Db2) and a list of hotkeys (Dbhotkey). PLU and hotkey rows are refreshed against the product
' catalogue through Get_datos_bycode. Rows whose code is no longer found are marked "?", and
' Chekerrors uses that mark to block any send to the scales. Sending, receiving and exporting loop
' over Db2 and pass each scale's model and IP to methods of Nf. The scale list is kept per profile
' (LblProfile.Tag) in a tab-delimited .cfg file, which SaveListBal writes and OpenListBal reloads
' into Db2. The same row index Slrow is used by the remove and edit actions of all three grids.
Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form

    Private Sub Db2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db2.KeyUp
        Seleccionar(1)
    End Sub

    Private Sub Db2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Db2.MouseUp
        Seleccionar(1)
    End Sub

    Private Sub dbhotkey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dbhotkey.KeyUp
        Seleccionar(3)
    End Sub

    Private Sub Dbhotkey_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Dbhotkey.MouseUp
        Seleccionar(3)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Busqueda is shown modally, so Sumarproductos runs only after the dialog closes and sees
        ' any rows it added.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Balanzas"
        Busqueda.Tladd.Enabled = True
        Busqueda.ShowDialog()
        Sumarproductos()
    End Sub

    Private Sub Cmbbalanzanumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbalanzanumber.SelectedIndexChanged
        ' lblinforme shows whatever message Nf returns for the selected scale model.
        lblinforme.Text = Nf.NmensajedeFunciones(cmbbalanzanumber.Text)
    End Sub

    Private Sub Btndevol1_Click(sender As Object, e As EventArgs) Handles btndevol1.Click
        If Db1.RowCount = 0 Then Exit Sub
        ' Slrow is shared with the other grids, so it must hold a Db1 row index when this button
        ' is pressed; the button is disabled afterwards until it is enabled again.
        Db1.Rows.RemoveAt(Slrow)
        btndevol1.Enabled = False
        Sumarproductos()
    End Sub

    Private Sub Btndevoltodos_Click(sender As Object, e As EventArgs) Handles btndevoltodos.Click
        If Db1.RowCount = 0 Then Exit Sub
        Db1.Rows.Clear()
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        Dim rs As Short = MsgBox("¿Desea crear una Nueva Lista de Accesos (HotKey)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Listado")
        ' MsgBox returns 7 for No, so the list is cleared only on Yes. The cleared list is not
        ' saved here.
        If rs = 7 Then Exit Sub
        Dbhotkey.Rows.Clear()
    End Sub

    Private Sub Tlupateplu_Click(sender As Object, e As EventArgs) Handles tlupateplu.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        ' Refreshes every PLU row from the catalogue. Column 4's header gets the currency shown in
        ' lblmoneda.
        Db1.Columns(4).HeaderText = "Precio " & lblmoneda.Text
        Dim i%
        For i = 0 To Db1.Rows.Count - 1
            If Db1.Item(0, i).Value <> "" Then
                Dim Desc = Get_datos_bycode(Db1.Item(0, i).Value)
                ' An empty answer means the code no longer exists. The row is blanked and column 0
                ' is set to "?", which Chekerrors later detects to stop a send.
                If Desc = "" Then
                    Db1.Item(0, i).Value = "?"
                    Db1.Item(1, i).Value = "¡Producto eliminado!"
                    Db1.Item(2, i).Value = "?"
                    Db1.Item(3, i).Value = "0"
                    Db1.Item(4, i).Value = "0"
                    Db1.Item(5, i).Value = ""
                    Db1.Item(6, i).Value = ""
                    Db1.Item(7, i).Value = i + 1
                Else
                    ' Desc must hold at least six pipe-separated fields, because stg(0) to stg(5)
                    ' fill columns 1 to 6. Column 7 gets the 1-based row number, so row index 0
                    ' shows 1.
                    Dim stg = Split(Desc, "|")
                    Db1.Item(1, i).Value = stg(0)
                    Db1.Item(2, i).Value = stg(1)
                    Db1.Item(3, i).Value = stg(2)
                    Db1.Item(4, i).Value = stg(3)
                    Db1.Item(5, i).Value = stg(4)
                    Db1.Item(6, i).Value = stg(5)
                    Db1.Item(7, i).Value = i + 1
                End If
            End If
        Next
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles tlupdatecom.Click
        If Dbhotkey.Rows.Count = 0 Then Exit Sub
        Dim i%
        For i = 0 To Dbhotkey.Rows.Count - 1
            ' Hotkey rows keep only a code and a description. Only field 0 of the catalogue answer
            ' is used here. An unknown code is marked "?" the same way as in the PLU list.
            If CStr(Dbhotkey.Item(0, i).Value) <> "" Then
                Dim Desc = Get_datos_bycode(Dbhotkey.Item(0, i).Value)
                If Desc = "" Then
                    Dbhotkey.Item(0, i).Value = "?"
                    Dbhotkey.Item(1, i).Value = "¡Producto eliminado!"
                Else
                    Dim stg = Split(Desc, "|")
                    Dbhotkey.Item(1, i).Value = stg(0)
                End If
            End If
        Next
        Sumarproductos()
    End Sub

    Private Sub Tlcrearacc_Click(sender As Object, e As EventArgs) Handles tlcrearacc.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        If Db1.Item(0, Slrow).Value = "" Then Exit Sub
        ' A hotkey can only be made from a numeric PLU code. The new row is persisted at once with
        ' SaveHotKey for the current profile, and the button is disabled after a successful save.
        If Not IsNumeric(Db1.Item(0, Slrow).Value) Then
            MsgBox("¡El Código no es Númerico!", MsgBoxStyle.Exclamation, "Código requerido Numérico")
        Else
            Dbhotkey.Rows.Add(Db1.Item(0, Slrow).Value, Db1.Item(1, Slrow).Value)
            Dim rs As Boolean = SaveHotKey(Val(LblProfile.Tag))
            If rs Then
                tlcrearacc.Enabled = False
            Else
                MsgBox("No se pudo agregar al listado de Accesos", MsgBoxStyle.Exclamation, "Accesos rápidos de balanza")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the hotkey list with the code and description of every PLU row. An empty PLU list
    ''' leaves the hotkeys untouched.
    ''' </summary>
    Private Sub AddAccesos()
        If Db1.Rows.Count = 0 Then Exit Sub
        Dbhotkey.Rows.Clear()
        Dim i%
        For i = 0 To Db1.Rows.Count - 1
            Dbhotkey.Rows.Add(Db1.Item(0, i).Value, Db1.Item(1, i).Value)
        Next
    End Sub

    Private Sub Tlremove1_Click(sender As Object, e As EventArgs) Handles tlremove1.Click
        If Dbhotkey.RowCount = 0 Then Exit Sub
        ' Removes the Dbhotkey row at Slrow, so Slrow must currently point into the hotkey grid.
        Dbhotkey.Rows.RemoveAt(Slrow)
        tlremove1.Enabled = False
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        If Db1.RowCount = 0 Then
            MsgBox("¡No hay Listados de PLU para configurar!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        ' Any "?" row left by a refresh blocks the whole send, before any scale is contacted.
        If Chekerrors(Db1) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado a configurar en Balanzas!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If
        ' Each scale row supplies model (col 0), IP (col 1), location (col 2) and the two option
        ' values (cols 3 and 4, converted with Val). cont adds up Nf's results, so the success
        ' message and the saved template follow if at least one scale returns a positive count.
        ' Example: with three scales returning 1, 0, 0, cont is 1 and it reports success.
        Dim i%, cont%
        For i = 0 To Db2.Rows.Count - 1
            cont += Nf.EnviarListadosPlu(Db2.Item(0, i).Value, Db2.Item(1, i).Value, Db1, Db2.Item(2, i).Value, Val(Db2.Item(3, i).Value), Val(Db2.Item(4, i).Value))
        Next
        If cont > 0 Then
            MsgBox("Datos enviados Satisfactoriamente a las Balanzas", MsgBoxStyle.Information, "Datos Enviados")
            GuardarPlantilla(Val(LblProfile.Tag))
        Else
            MsgBox("No se ha podido enviar ninguna información", MsgBoxStyle.Exclamation, "No enviado")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one row has "?" in column 0. Only column 0 is checked, and an
    ''' empty grid returns False.
    ''' </summary>
    Private Function Chekerrors(dbobject As DataGridView) As Boolean
        Dim i%, ce%
        For i = 0 To dbobject.Rows.Count - 1
            If dbobject.Item(0, i).Value = "?" Then
                ce += 1
            End If
        Next
        If ce > 0 Then Return True Else Return False
    End Function

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        If Dbhotkey.RowCount = 0 Then
            MsgBox("¡No hay Listado de Accesos para configurar en Balanza!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        If Chekerrors(Dbhotkey) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado de Accesos a configurar!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If
        ' Sends the same hotkey list to every scale in Db2. As with the PLU send, one positive
        ' result is enough for the success message.
        Dim i%, cont%
        For i = 0 To Db2.Rows.Count - 1
            cont += Nf.PredefinirHotKeys(Db2.Item(0, i).Value, Db2.Item(1, i).Value, Dbhotkey)
        Next
        If cont > 0 Then
            MsgBox("Datos de Acceso a PLU enviados Satisfactoriamente a la Balanza", MsgBoxStyle.Information, "Datos Enviados")
        Else
            MsgBox("No se ha podido enviar ninguna información a la Balanza", MsgBoxStyle.Exclamation, "No enviado")
        End If
    End Sub

    Private Sub Lgetaccesfrom_Click(sender As Object, e As EventArgs) Handles lgetaccesfrom.Click
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        ' lblbal1 holds the selected scale: its Text is the model and its Tag is passed as the
        ' second argument to Nf.
        If lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡Debe haber al menos una balanza seleccionada!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        Dim rs As Short = MsgBox("¿Seguro que desea Obtener los Accesos Directos Registrados en la Balanza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Obtener Accesos desde Balanza")
        If rs = 7 Then Exit Sub
        Dim cont As Integer
        ' Nf fills Dbhotkey directly from the scale. The follow-up click on tlupdatecom replaces
        ' the received codes' descriptions with those from the catalogue and marks unknown codes
        ' with "?".
        cont += Nf.RecibirLoadHotKeys(lblbal1.Text, lblbal1.Tag, Dbhotkey)

        If cont > 0 Then
            MsgBox("Datos Recibidos Satisfactoriamente desde Balanza", MsgBoxStyle.Information, "Datos recibidos")
            If Dbhotkey.Rows.Count > 0 Then tlupdatecom.PerformClick()
        Else
            MsgBox("No se ha Recibido ninguna información desde la Balanza", MsgBoxStyle.Exclamation, "Datos No recibidos")
        End If
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        If Dbhotkey.Rows.Count = 0 Then Exit Sub
        Dbhotkey.Rows.Clear()
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Dbhotkey.Rows.Count = 0 Then Exit Sub
        Dim dialog As New SaveFileDialog
        dialog.Title = "Exportar Listado de Accesos Directos "
        ' The delimiter passed to ExportarReporteS is a tab for either filter choice.
        dialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If dialog.ShowDialog = DialogResult.OK Then
            If ModMain.ExportarReporteS(Me.Dbhotkey, "Listado de Accesos directos en Balanza", dialog.FileName, "", vbTab, False) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tldopwnplu.Click
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        If lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡Debe haber al menos una balanza seleccionada!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        Dim rs As Short = MsgBox("¿Seguro que desea Crear un archivo con los PLU Registrados en la Balanza?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Obtener Lista de PLU desde balanza")
        If rs = 7 Then Exit Sub
        Dim cont As Integer
        ' RecibirFromPlu returns a Boolean, which is turned into 1 or 0 so the same cont test as
        ' the other receive actions applies.
        cont += If(Nf.RecibirFromPlu(lblbal1.Text, lblbal1.Tag), 1, 0)

        If cont > 0 Then
            MsgBox("Archivo Creado Satisfcatoriamente desde Balanza", MsgBoxStyle.Information, "Datos recibidos")
        Else
            MsgBox("No se ha Recibido ninguna información desde la Balanza", MsgBoxStyle.Exclamation, "Datos No recibidos")
        End If
    End Sub

    Private Sub ListadoSimpeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoSimpeToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim dialog As New SaveFileDialog
        dialog.Title = "Exportar Listado de PLU en Balanza"
        dialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If dialog.ShowDialog = DialogResult.OK Then
            If ModMain.ExportarReporteS(Me.Db1, "Exportar Listado de PLU en Balanza", dialog.FileName, "", vbTab, False) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub

    Private Sub ListadoDePLUDetalladosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDePLUDetalladosToolStripMenuItem.Click
        If Db1.RowCount = 0 Then
            MsgBox("¡No hay Listados de PLU para Exportar!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If
        ' The selected-scale check uses lblbal1, but the export itself uses the model in
        ' cmbbalanzanumber and the decimal setting in cmbdecimal.
        If lblbal1.Text = "" Or lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡No ha seleccionado ninguna Balanza para exportar el Listado!", MsgBoxStyle.Exclamation, "Sin balanza seleccionada")
            Exit Sub
        End If
        Dim rs As Boolean = Nf.ExportarListadosPlu(cmbbalanzanumber.Text, Db1, LdevoneINT(cmbdecimal.Text))
        If rs Then
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Else
            MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
        End If
    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles tlnewbalanza.Click
        ' Puts the scale editor into new-entry mode. tlsave and tlcancelsave stay enabled until
        ' one of them resets the editor.
        grpbalanza.Enabled = True
        cmbbalanzanumber.Text = "Ninguna"
        cmbubicacion.Text = ""
        tlsave.Enabled = True
        tlcancelsave.Enabled = True
        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub Tleditbal_Click(sender As Object, e As EventArgs) Handles tleditbal.Click
        If Db2.RowCount = 0 Then Exit Sub
        ' The edited row is loaded into the editor and removed from Db2 straight away. Saving
        ' re-adds it as a new row at the end. Cancelling calls OpenListBal, which reloads the file
        ' and brings the row back because the removal was never saved. cmbdecimal is not loaded
        ' from column 3.
        cmbbalanzanumber.Text = Db2.Item(0, Slrow).Value
        cmbubicacion.Text = Db2.Item(2, Slrow).Value
        txtipadd.Text = Db2.Item(1, Slrow).Value
        grpbalanza.Enabled = True
        Db2.Rows.RemoveAt(Slrow)
        tlsave.Enabled = True
        tlcancelsave.Enabled = True
        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub Tlkillbalanzas_Click(sender As Object, e As EventArgs) Handles tlkillbalanzas.Click
        If Db2.RowCount = 0 Then Exit Sub
        Dim rs As Short = MsgBox("¿Desea eliminar el listado de balanzas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar listados")
        If rs = 7 Then Exit Sub
        ' Writes an empty list to the profile file, so the removal persists across reloads.
        Db2.Rows.Clear()
        SaveListBal(Val(LblProfile.Tag))
        tlkillbalanzas.Enabled = False
        MsgBox("¡Eliminado el listado de balanzas!", MsgBoxStyle.Exclamation, "Listado de Balanzas")
    End Sub

    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        ' The location is required even for models where it is later replaced with "No Aplica".
        If cmbubicacion.Text = "" Then
            MsgBox("¡Debe especificar una Ubicación!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' When Nf requires network settings for this model, an IP is mandatory and the scale must
        ' answer VerificarConection before the row is accepted. Other models are stored with
        ' location "No Aplica" and IP "0".
        If Nf.CheckValidarCheckOptions(cmbbalanzanumber.Text) Then
            If txtipadd.Text = "" Then
                MsgBox("¡Debe especificar la dirección IP de la Balanza!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Exit Sub
            End If
            If Nf.VerificarConection(cmbbalanzanumber.Text, txtipadd.Text) Then
                MsgBox("Respuesta satisfactoria desde " & txtipadd.Text, MsgBoxStyle.Information, "Comunicando con Balanza")
            Else
                MsgBox("¡Sin respuesta de la Balanza " & cmbbalanzanumber.Text & "!", MsgBoxStyle.Exclamation, "Sin Respuesta")
                Exit Sub
            End If
        Else
            cmbubicacion.Text = "No Aplica"
            txtipadd.Text = "0"
        End If
        ' Column 3 stores the decimal option from cmbdecimal and column 4 always starts at 0.
        ' These are the two values later passed to EnviarListadosPlu.
        Dim nrow As Integer = Db2.Rows.Add(cmbbalanzanumber.Text, txtipadd.Text, cmbubicacion.Text, LdevoneINT(cmbdecimal.Text), 0)
        ' If the file cannot be written, the new row is removed again so that Db2 matches what is
        ' stored on disk.
        If Not SaveListBal(Val(LblProfile.Tag)) Then
            Db2.Rows.RemoveAt(nrow)
            MsgBox("¡No se pudo guardar el listado de balanzas!", MsgBoxStyle.Exclamation, "Listado de Balanzas")
            Exit Sub
        End If
        tleditbal.Enabled = False
        tlsave.Enabled = False
        tlcancelsave.Enabled = False
        SetDefaultConfg()
        ' Reloading rebuilds Db2 from the file, so the grid shows exactly what was saved.
        OpenListBal(Val(LblProfile.Tag))
    End Sub

    ''' <summary>
    ''' Resets the editor to its blank state and locks grpbalanza until a new or edit action enables
    ''' it again.
    ''' </summary>
    Sub SetDefaultConfg()
        cmbubicacion.Text = ""
        cmbbalanzanumber.Text = "Ninguna"
        txtipadd.Text = "192.168.0.1"
        grpbalanza.Enabled = False
        cmbdecimal.Text = "Sin decimales"
    End Sub

    Private Sub Tlcancelsave_Click(sender As Object, e As EventArgs) Handles tlcancelsave.Click
        tlsave.Enabled = False
        tlcancelsave.Enabled = False
        tleditbal.Enabled = False
        SetDefaultConfg()
        OpenListBal(Val(LblProfile.Tag))
    End Sub

    ''' <summary>
    ''' Overwrites the profile's list file with one line per Db2 row. Each cell is followed by a
    ''' tab, so every line ends in a tab. It uses file number 1, like the other file methods here,
    ''' and returns False if any write step throws.
    ''' </summary>
    Private Function SaveListBal(Nperfil As Short) As Boolean
        Dim Archive As String = RutaMain.ToString & EmpFolder & "Servicios/BalList" & Nperfil & ".cfg"
        Try
            FileOpen(1, Archive, OpenMode.Output)
            For i As Integer = 0 To Db2.Rows.Count - 1
                Dim rowsend As String = ""
                For a As Integer = 0 To Db2.Columns.Count - 1
                    rowsend &= Db2.Item(a, i).Value & vbTab
                Next
                PrintLine(1, rowsend)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Function OpenListBal(Nperfil As Short) As Boolean
        ' Clearing the columns also drops every row, so the grid is rebuilt from scratch on each
        ' load. The integers passed as column names become the names "0" to "4".
        Me.Db2.Columns.Clear()
        Me.Db2.Columns.Add(0, "Balanza")
        Me.Db2.Columns.Add(1, "IP Add")
        Me.Db2.Columns.Add(2, "Ubicación")
        Me.Db2.Columns.Add(3, "Opcion A")
        Me.Db2.Columns.Add(4, "Opcion B")

        Me.Db2.Columns(0).Width = 200
        Me.Db2.Columns(1).Width = 100
        Me.Db2.Columns(2).Width = 150
        Me.Db2.Columns(3).Width = 100
        Me.Db2.Columns(4).Width = 100
        tlkillbalanzas.Enabled = False
        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        Dim Archive As String = RutaMain.ToString & EmpFolder & "Servicios/BalList" & Nperfil & ".cfg"
        Dim Archivo0 As String = RutaMain.ToString & EmpFolder & "Servicios/BalList.cfg"
        Dim tocreate As Boolean = False
        ' Looks first for the profile's own file, then for the shared BalList.cfg. If neither
        ' exists, Db2 stays empty with the kill and detailed-export actions disabled.
        If Not My.Computer.FileSystem.FileExists(Archive) Then
            Archive = Archivo0
            If Not My.Computer.FileSystem.FileExists(Archive) Then
                Exit Function
            Else
                tocreate = True
            End If
        End If
        Try
            FileOpen(1, Archive, OpenMode.Input)
            Dim column() As String = New String() {"", "", "", "", ""}
            Do While Not EOF(1)
                ' Two extra tabs are appended so that short lines still yield five fields.
                ' Example: "A\tB\tC" becomes "A\tB\tC\t\t", which splits into five parts with
                ' empty options. A saved line "A\tB\tC\t2\t0\t" splits into eight parts, and only
                ' the first five are used.
                column = Split(LineInput(1) & vbTab & vbTab, vbTab)
                Db2.Rows.Add(column(0), column(1), column(2), column(3), column(4))
            Loop
            FileClose(1)
            If Db2.RowCount > 0 Then
                tlkillbalanzas.Enabled = True
                ' When the shared file was the source and loading gave at least one row, the rows
                ' are written to the profile's own file. The shared file is deleted only if that
                ' save succeeds, which moves the list to the profile.
                If tocreate AndAlso SaveListBal(Nperfil) Then My.Computer.FileSystem.DeleteFile(Archivo0)
            End If
        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Stores the PLU grid as it was just sent, as tab-separated lines each starting with "ƒ". It
    ''' runs only after a send that reached at least one scale, and write errors are ignored.
    ''' </summary>
    Private Sub GuardarPlantilla(Nperfil As Short)
        Dim Archive As String = RutaMain.ToString & EmpFolder & "Servicios\ibalNous134" & Nperfil & ".dat"
        Try
            FileOpen(1, Archive, OpenMode.Output)
            For i As Integer = 0 To Db1.Rows.Count - 1
                Dim rowsend As String = ""
                For a As Integer = 0 To Db1.Columns.Count - 1
                    rowsend &= Db1.Item(a, i).Value & vbTab
                Next
                PrintLine(1, "ƒ" & rowsend)
            Next
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

End Class
