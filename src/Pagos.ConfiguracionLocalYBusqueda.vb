' Saves and restores which search mode the form uses, by RIF or by membership, through a small
' text file under RutaLocal. LocalConfSave writes each menu item's check state as a line prefixed
' with "x", then seven filler "x" lines. LocalConfOpen reads the lines back, strips the prefix and
' applies the states. It then calls AjustarPOrdondeBusco to sync the label and search box. A
' missing or unreadable file falls back to RIF mode.
Imports System.Data.SqlClient
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

#Region "VARIABLES"

#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS"
    ''' <summary>
    ''' 0 selects RIF mode and any other value selects membership; both items are always set, so
    ''' exactly one ends up checked.
    ''' </summary>
    Private Sub AjustarPOrdondeBusco(ByVal Nqui As Short)
        If Nqui = 0 Then
            'Selecciono por RIF
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Unchecked
            LblPordonde.Text = "Por " & IDpais.ToString
        Else
            'Selecciono Por Membresía
            PorRIFToolStripMenuItem.CheckState = CheckState.Unchecked
            PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked
            LblPordonde.Text = "Por Membresía"
        End If
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub
    Friend Sub LocalConfSave()
        'Escribo la configuración local en el disco duro.. 
        Dim Buffer As String = RutaLocal.ToString & "COVPG1LOCAL.DAT"
        Dim MyNewFile As IO.StreamWriter
        ' False means the file is overwritten on each save, never appended.
        MyNewFile = My.Computer.FileSystem.OpenTextFileWriter(Buffer, False)
        Try
            ' The check state is written as its number, so Checked gives "x1" and Unchecked gives
            ' "x0"; LocalConfOpen strips the "x".
            MyNewFile.WriteLine("x" & PorRIFToolStripMenuItem.CheckState)
            MyNewFile.WriteLine("x" & PorMembresíaToolStripMenuItem.CheckState)
            ' The filler lines have no number after the "x", so they read back as 0.
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            MyNewFile.WriteLine("x")
            'Cierro el archivo abierto 
            MyNewFile.Close()
            MyNewFile.Dispose()
        Catch ex As Exception
            MyNewFile.Close()
            MyNewFile.Dispose()
        End Try

    End Sub
    Private Sub LocalConfOpen()
        ' Holds indices 0 to 10; a file with more lines fails inside the Try and falls back to RIF
        ' mode.
        Dim Lineas(10) As String
        'Leo la configuración de búsqueda en el disco duro
        Dim Buffer As String = RutaLocal.ToString & "COVPG1LOCAL.DAT"
        If Not My.Computer.FileSystem.FileExists(Buffer) = True Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
            Exit Sub
        End If
        Try
            Dim Key As New IO.StreamReader(Buffer)
            Dim line As String = ""
            Dim i = 0
            While line IsNot Nothing
                line = Key.ReadLine()
                ' For example, "x1" becomes "1" after Mid, and Val gives 1.
                If line IsNot Nothing Then Lineas(i) = Val(Mid(line, 2))
                i = i + 1
            End While
            'Aplicando lo leido...
            PorRIFToolStripMenuItem.CheckState = Val(Lineas(0))
            PorMembresíaToolStripMenuItem.CheckState = Val(Lineas(1))
            Dim A As Short = 0
            ' If both items read as checked, membership wins, since AjustarPOrdondeBusco resets
            ' both.
            If PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked Then A = 1
            AjustarPOrdondeBusco(A)
            'Cierro el archivo abierto 
            Key.Close()
            Key.Dispose()
        Catch ex As Exception
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
        End Try
    End Sub
#End Region

#Region "EVENTOS DE LOS OBJETOS EN EL FORMULARIO"

    Private Sub TxtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged

    End Sub
#End Region


End Class
