' Runs a quick-access product grid for the sales form. On load it builds 200 buttons in a 10 by 20
' table, then fills their captions and images from TableHCCs.baq in the company Data folder. A
' caption is two values joined by "|". The first value is used as the product search text in
' ventas. Outside edit mode, a click loads that product into ventas: KG items take their quantity
' from a scale, and other items use the local quantity box and Button1. In edit mode a click opens
' Busqueda to reassign the button, and exiting through SalirToolStripMenuItem writes all 200
' captions back to the file.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Public Class Htabla
    ''' <summary>
    ''' Set to True by the configure menu item and never set back to False in this form. While it is
    ''' True, button clicks assign products instead of selling, and exiting saves the table.
    ''' </summary>
    Dim inEdit As Boolean = False
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Delegates to the menu handler so both exit routes share the save-and-close logic.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Saving happens only in edit mode. A failed save shows an error but still closes the
        ' form, so those edits are not kept.
        If inEdit = True Then
            If SaveTable() = True Then
                MsgBox("¡Configuración de la Tabla de Acceso Rapido, almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Guardados")
            Else
                MsgBox("¡Error al guardar los cambios!", MsgBoxStyle.Critical, "Cambios No Guardados")
            End If
        End If
        ventas.btntabla.Text = "HTable"
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Htabla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblerror.Text = "Seleccione el Producto a Agregar"
        Dim Sfl As New Font("Arial", 7, FontStyle.Bold)
        'TablePanel-------------------------------------------------------------------
        Dim neileCol As Integer = 10
        Dim neileRow As Integer = 20
        Dim tpp As Integer
        ' 95 / 10 gives 9.5 percent per column, so the ten columns fill 95 percent of the width.
        Dim wid2 = CSng(95 / neileCol)
        tl1.RowStyles.Clear()
        tl1.ColumnStyles.Clear()
        tl1.ColumnCount = neileCol
        For tpp = 0 To neileCol - 1
            tl1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, wid2))
        Next

        ' Twenty fixed rows of 80 pixels by ten columns give 200 cells, one for each button.
        Dim hi2 As Single = 80
        tl1.RowCount = neileRow
        For tpp = 0 To neileRow - 1
            tl1.RowStyles.Add(New RowStyle(SizeType.Absolute, hi2))
        Next
        'botones-----------------------------------------------------------------------------------------------
        Dim nP As Integer
        ' Buttons use indexes 1 to 200, so Nupud(0) stays Nothing. Setting Parent places each
        ' button in the next free cell, so index order is cell order.
        For nP = 1 To Nuppe
            Nupp = New Button
            Nupp.Parent = tl1
            ' Nupp_Click reads this Tag back to find its slot in Nupud, and Start_Tabla fills
            ' slots in file line order.
            Nupp.Tag = nP '........................ Array index
            Nupp.Dock = DockStyle.Fill
            Nupp.ImageAlign = ContentAlignment.MiddleCenter
            Nupp.FlatStyle = FlatStyle.Popup
            Nupp.ForeColor = Color.DarkRed
            Nupp.Font = Sfl
            Nupp.TextAlign = ContentAlignment.MiddleCenter 'cambio
            Nupp.Visible = True
            Nupp.Margin = New Padding(0, 0, 0, 0)
            ' All buttons share one handler and are told apart only by Tag.
            AddHandler Nupp.Click, AddressOf Nupp_Click
            Nupud(nP) = Nupp
        Next
        '--------------------------------------------------------------------------------------------------------------
        Start_Tabla()
    End Sub

    Const Nuppe As Integer = 200
    ''' <summary>
    ''' Declared with upper bound 200, which gives 201 slots so that indexes can run from 1 to
    ''' Nuppe.
    ''' </summary>
    Dim Nupud(200) As Button
    ''' <summary>
    ''' Scratch reference that only holds the most recently created button during the loop in
    ''' Htabla_Load.
    ''' </summary>
    Dim Nupp As Button
    Private Sub Nupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tg As Integer
        tg = sender.tag
        ' lbltablecontrol is cleared before the modal search dialog opens. The caption becomes
        ' Tag|Text only if lbltablecontrol.Text is non-empty when the dialog returns; otherwise
        ' the button keeps its old caption.
        If inEdit = True Then
            lbltablecontrol.Text = ""
            lbltablecontrol.Tag = ""
            Busqueda.lblllamada.Text = "HTablas"
            Busqueda.Tladd.Enabled = True
            Busqueda.TextBox1.Focus()
            Busqueda.ShowDialog()
            If Not lbltablecontrol.Text = "" Then
                Nupud(tg).Text = lbltablecontrol.Tag & "|" & lbltablecontrol.Text
            End If
        Else
            Dim auxi(2) As String
            ' Splitting on Chr(124), which is "|". An empty caption gives auxi(0) = "", so
            ' unassigned buttons do nothing.
            auxi = Split(Nupud(tg).Text, Chr(124))
            If auxi(0) = "" Then
                Exit Sub
            End If
            ventas.txtsearch.Text = auxi(0)
            Dim hayProducto As Boolean = ventas.BuscaPorProductos(ventas.txtsearch.Text)
            If hayProducto = True Then
                ' Shows at most 50 characters of ventas.lblfind, followed by the currency and the
                ' formatted price.
                lblfind.Text = Microsoft.VisualBasic.Left(ventas.lblfind.Text, 50) & "... " & Mone.ToString & " " & My_Formati(ventas.TxtPrecio.Text, decTot, 1)
            End If
            If Not ventas.lblfind.Text = "" Then
                Dim OKBal As Boolean = True
                ' The scale counts as configured unless BalTipo is empty or "No Definida".
                If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then
                    OKBal = False
                End If
                If OKBal = True And ventas.lbltipounidad.Text = "KG" Then
                    ventas.txtcant.Enabled = False
                    Dim ABal As New Balanzas_all
                    Dim TRES As String = ABal.PesoOnly_BalanzaNumber
                    ' "X" signals a communication error and "" a timeout. Any other value is taken
                    ' as the weight.
                    If TRES = "X" Then
                        MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
                        Exit Sub
                    ElseIf TRES = "" Then
                        MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
                    Else
                        ventas.txtcant.Text = TRES
                        ' The text is converted to a number for this check, so a reading such as
                        ' "0.000" also stops with the no-weight message.
                        If ventas.txtcant.Text = 0 Then
                            MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
                            Exit Sub
                        End If
                        ' The weight is passed to ventas through its own quantity routine, and the
                        ' resulting description is mirrored here.
                        ventas.EmularQuanty()
                        lblfind.Text = ventas.lblfind.Text
                    End If
                Else
                    ' For items not weighed on the scale, quantity starts at 1 and the local
                    ' controls are enabled. Button1_Click completes the sale line.
                    txtcant.Text = 1
                    txtcant.Enabled = True
                    Button1.Enabled = True
                    Button2.Enabled = True
                    Button3.Enabled = True
                    txtcant.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each file line is "g1", a tab, then a caption. Every line advances contador, even one not
    ''' tagged g1, so line N always maps to button N.
    ''' </summary>
    Private Sub Start_Tabla()
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\TableHCCs.baq") Then Exit Sub
        Try
            Dim K As Integer
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\TableHCCs.baq", OpenMode.Input)
            Dim contador As Short = 1
            Do While Not EOF(1)
                Dim leido(2) As String
                leido = Split(LineInput(1), Chr(9))
                If leido(0) = "g1" Then
                    Dim a As Integer = InStr(leido(1), "|")
                    ' K counts non-empty captions that have no "|". Once K is above zero, every
                    ' later caption has "-" replaced by "|", so "123-Pan" becomes "123|Pan". At
                    ' the end the file is rewritten in the "|" form.
                    If a = 0 And leido(1) <> "" Then K = K + 1
                    If K > 0 Then
                        leido(1) = Replace(leido(1), "-", "|")
                    End If
                    Nupud(contador).Text = leido(1)
                    Try
                        Dim auxi(2) As String
                        auxi = Split(leido(1), Chr(124))
                        If Not auxi(0) = "" Then
                            Try
                                ' If the image cannot be loaded, the exception is caught and the
                                ' button is left without a background.
                                Nupud(contador).BackgroundImage = Returnimage(CStr(auxi(0)), RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                                Nupud(contador).BackgroundImageLayout = ImageLayout.Stretch
                            Catch ex As Exception
                                'por si no tiene imagen
                                Nupud(contador).BackgroundImage = Nothing
                            End Try
                        End If
                    Catch ex As Exception
                        Nupud(contador).BackgroundImage = Nothing
                    End Try
                End If
                contador = contador + 1
            Loop
            ' Closed here so that SaveTable can reopen file number 1 on the same path for output.
            FileClose(1)
            If K > 0 Then
                SaveTable()
            End If
        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    Private Function SaveTable() As Boolean
        Try
            ' Output mode truncates the file. Exactly 200 lines are written, empty captions
            ' included, so each line position keeps its button position for Start_Tabla.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\TableHCCs.baq", OpenMode.Output)
            Dim conta As Integer
            For conta = 1 To Nuppe
                Dim a As String
                a = Nupud(conta).Text
                PrintLine(1, "g1" & Chr(9) & a)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            FileClose(1)
            ' Logs the failure through Errores_locales before reporting False to the caller.
            Errores_locales(Err.Number, ex.Message, "Guardando Table panel ")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    '---------------------------------------------------------------------------------------------------------
    Private Sub ConfigurarTablaDeAccesoRapidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Click
        If inEdit = True Then
            'edita estando leyendo
            MsgBox("¡Esta editando la tabla actualmente, al salir de Ventas se almacenaran los cambios!", MsgBoxStyle.Exclamation, "En uso")
        Else
            ' The label texts are converted to numbers. Any non-zero sale total or account sum
            ' blocks configuration.
            If ventas.lbltotalVenta.Text > 0 Or ventas.LblSumaTodasCuentas.Text > 0 Then
                MsgBox("¡Para Configurar las Tablas de Acceso Rápido, No pueden haber ventas en proceso!", MsgBoxStyle.Exclamation, "Venta en proceso")
                Exit Sub
            End If
            ' Continues only if HRespA is True after Seguro(13, "").
            Seguro(13, "")
            If HRespA = False Then
                Exit Sub
            End If
            MsgBox("¡Pulse sobre cada Boton para Agregar el Producto!", vbInformation, "Editar Tabla de Acceso Rapido")
            lblerror.Text = "Pulse sobre el Producto a Incluir en la Tabla"
            inEdit = True
        End If
    End Sub

    Private Sub EliminarTablaDeAccesoRápidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarTablaDeAccesoRápidoToolStripMenuItem.Click
        Seguro(16, "")
        If HRespA = False Then
            Exit Sub
        End If

        ' EliminarTablaL returns False when the file is missing or deletion throws. In that case
        ' the form stays open and no message is shown.
        If EliminarTablaL() = True Then
            MsgBox("¡Tabla de acceso rapido Eliminada!", vbInformation, "Eliminar Tabla de Acceso Rapido")
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Private Function EliminarTablaL() As Boolean
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\TableHCCs.baq") = True Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\TableHCCs.baq")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If lblfind.Text = "" Then
            Exit Sub
        End If
        ' Val returns 0 for empty or non-numeric text, so those values are rejected along with
        ' anything below 1.
        If Val(txtcant.Text) < 1 Then Exit Sub
        ' Hands the quantity to ventas, then resets the local controls so another button must be
        ' clicked before the next confirm.
        ventas.txtcant.Text = txtcant.Text
        ventas.EmularQuanty()
        txtcant.Text = 1
        txtcant.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        lblfind.Text = ""
    End Sub

    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        If ventas.txtsearch.Text = "" Then
            lblerror.Text = "No Ha Seleccionado Ningun Producto o No existe"
            Exit Sub
        End If
        ' When the unit matches DevUniMedidaStr(0), only digits, Backspace and Enter are accepted.
        ' For other units, "." or "," is first passed through Cambiadecimales.
        If ventas.lbltipounidad.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0" To "9", vbBack, vbCr
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", vbBack, ",", ".", vbCr 'solo acepta numeros
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        ' Enter confirms the quantity through Button1.
        If e.KeyChar = vbCr Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If lblfind.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If
        ' Decrements with a floor of 1; for example, "5" becomes 4 and "1" stays 1.
        If Val(txtcant.Text) > 1 Then
            txtcant.Text -= 1
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lblfind.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 1
        End If
        ' Increments with a ceiling of 1000; for example, "999" becomes 1000 and "1000" stays
        ' 1000.
        If Val(txtcant.Text) < 1000 Then
            txtcant.Text += 1
        End If
    End Sub

End Class
