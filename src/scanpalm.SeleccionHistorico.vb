' Loads a saved history file chosen from the history grid, and deletes the current collection
' files. Any click or key release in dbhistorico runs hacer, which stores the selected row index
' in slrow, puts the row's fourth column in lblnamehist and enables tlmostrarhis. Selection is
' ignored while tlaplicar or tlstar is enabled. The tlmostrarhis click opens the file named in
' lblnamehist through AbrirHistoricos and reuses slrow to show that row's first-column value in
' lblfuncion.
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    Private Sub dbhistorico_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistorico.KeyUp
        hacer()

    End Sub
    Private Sub hacer()
        If (dbhistorico.Rows.Count = 0) Then Return
        If (tlaplicar.Enabled = True) Then Return
        If (tlstar.Enabled = True) Then Return
        slrow = dbhistorico.CurrentRow.Index
        lblnamehist.Text = dbhistorico(3, slrow).Value
        tlmostrarhis.Enabled = True

    End Sub

    Private Sub dbhistorico_MouseUp(sender As Object, e As MouseEventArgs) Handles dbhistorico.MouseUp
        hacer()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tlmostrarhis.Click
        ' "Sin Archivo" is the placeholder this handler puts back after every attempt, so a new
        ' row must be chosen before another load.
        If (lblnamehist.Text = "" Or lblnamehist.Text = "Sin Archivo") Then Return
        Dim cualis As Boolean
        cualis = AbrirHistoricos(lblnamehist.Text)
        If (cualis = True) Then
            lblfuncion.Text = "Historico Aplicado del " & dbhistorico(0, slrow).Value
            TabControl1.SelectTab(0)
            itishistoric = True
        Else
            MsgBox("¡No existe el archivo con la información!", MsgBoxStyle.Exclamation, "Error de archivo")
            itishistoric = False
        End If
        lblnamehist.Text = "Sin Archivo"
        tlmostrarhis.Enabled = False

    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        dondememeti = 3
    End Sub

    Private Sub EliminarLosArchivosDeRecolectaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarLosArchivosDeRecolectaToolStripMenuItem.Click
        If (list1.Items.Count < 1) Then Return
        If (db1.Rows.Count > 0) Then
            MsgBox("¡No puede eliminar los archivos si estan siendo procesados!", MsgBoxStyle.Exclamation, "Archivos en Uso")
            Return
        End If
        ' MsgBox returns 7 when the user answers No, so only Yes goes on to deletion.
        Dim cual As Int16
        cual = MsgBox("¿Desea Eliminar los archivos de recolección de Datos actuales?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar archivos de recolección")
        If (cual = 7) Then Return
        If (eliminarFilketos()) Then MsgBox("¡Eliminados los archivos de recolección de datos!", MsgBoxStyle.Information, "Proceso completado")
    End Sub
End Class
