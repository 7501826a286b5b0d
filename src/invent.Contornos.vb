' Part of the inventory product form, covering editing helpers, keystroke filters, price and
' currency refresh, and three contour slots. Each slot links a combo (cmbacc, cmbacc1, cmbacc2), a
' mode code box (txtcod*, holding 0, 1 or 2), a reference label (txtacc*) and a picture box
' (pbc*). llenarContornos draws the stored codes into the combos and pictures, the
' SelectedIndexChanged handlers write codes back while editing, and clicking a picture in mode 2
' opens the contour picker through AsignarContorno. cmdsalvar.Enabled serves as the edit-mode flag
' that several handlers check before acting, and most buttons simply fire a menu item's
' PerformClick.
Imports TfhkaNet.IF.VE
Imports TfhkaNet.IF
Imports System.IO
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Bitmap
Imports System.Security
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the shared Nimagenfile builder and writes one pipe-separated record of the form's
    ''' fields. Field position is the whole format, so adding, removing or reordering a value shifts
    ''' every later field for whatever reads the record. Several positions hold fixed literals
    ''' rather than control values. The currency goes in as the ID from DevMonedaID, not the combo
    ''' text.
    ''' </summary>
    Public Sub MakeImagenFile()
        Nimagenfile.Length = 0
        Nimagenfile.Append(txtdescribe.Text & "|" & txtiddep.Text & "|" & txtdepartamento.Text & "|" & Txtidsublinea.Text & "|" & TxtsubDepartamento.Text & "|" & "0" & "|" & "Marca" & "|" & txtidprovee.Text & "|" & txtprovee.Text & "|" & "Garantia" & "|" & txtextras.Text & "|" & cmbClasificaDish.Text & "|" & lblCostoOtrMoney.Text & "|" & txtprecio1.Text & "|" & txtpr1.Text & "|" & txtprecio2.Text & "|" & txtpr2.Text & "|" & txtprecio3.Text & "|" & txtpr3.Text & "|" & txtprecio4.Text & "|" & txtpr4.Text & "|" & txtprecio5.Text & "|" & txtpr5.Text & "|" & txt2mas.Text & "|" & txt3mas.Text & "|" & txtagotado.Text & "|" & cmbuni.Text & "|" & cmbiva.Text & "|" & chkrestringe.CheckState & "|" & txtpzmax.Text & "|" & txtmaxdesc.Text & "|" & "txtmaxcomis.Text" & "|" & txtcostfact.Text & "|" & txtprcosto1.Text & "|" & txtprcosto2.Text & "|" & "empaque" & "|" & "qtyempaque" & "|" & DevMonedaID(cmbmonedappal.Text) & "|" & cmbtipoA.Text & "|" & cmbacc.Text & "|" & cmbacc1.Text & "|" & cmbacc2.Text & "|" & txtcod.Text & "|" & txtcod1.Text & "|" & txtcod2.Text & "|" & cmbimpresion.Text & "|" & txtlitros.Text & "|" & txtgrado.Text & "|" & txtespecie.Text & "|" & 0 & "|" & "")
    End Sub
    ''' <summary>
    ''' Finds every ccode1 in comboss whose ccode2 equals bfind, skipping rows with pdepaid 4. It
    ''' returns False if the connection cannot be opened, no rows match, or anything in the fill or
    ''' the loop throws. Otherwise it passes each found product to frmcombo and then closes and
    ''' disposes that form.
    ''' </summary>
    Private Function RepararCombos(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode1 FROM comboss where ccode2 = @bfind and pdepaid <> 4;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            Dim BXCombos(MyData.Rows.Count) As String
            Dim i As Integer
            For i = 0 To MyData.Rows.Count - 1
                BXCombos(i) = MyData.Rows(i)("ccode1").ToString
            Next
            ' After the For loop, i equals Rows.Count, so this is the last filled index. For
            ' example, 3 rows leave i = 3, so mformcombos = 2 and j runs 0 to 2.
            Dim mformcombos As Integer = i - 1
            ' The query connection is closed before the per-product loop, so it is not held open
            ' while each product is loaded.
            CN_Close(CoN)
            Dim imag As Integer = 0
            For j As Integer = 0 To mformcombos
                ' FindProduct fills the form controls for this code, and IniciarLosCombos then
                ' reads its arguments from those controls. The call order matters, and the form
                ' ends up showing the last product processed.
                Call FindProduct(BXCombos(j))
                If frmcombo.IniciarLosCombos(txtcode.Text, txtdescribe.Text, 3, txtprcosto1.Text, txtprcosto2.Text, DevMonedaID(cmbmonedappal.Text)) = True Then imag = imag + 1
            Next
            frmcombo.Close()
            frmcombo.Dispose()
            Return True
        Catch ex As Exception
            ' On any exception the connection is closed and control falls through to Return False.
            CN_Close(CoN)
        End Try
        Return False
    End Function
    Private Sub cmdcancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdcancel.Click
        CancelarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmdsalvar_Click(sender As System.Object, e As System.EventArgs) Handles cmdsalvar.Click
        GuardarToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Does nothing unless lblCostoOtrMoney is numeric. A non-numeric invoice cost defaults to that
    ''' label's value. A non-numeric percentage resets both its text box and its label to 0, because
    ''' the colon keeps both assignments inside the single-line If.
    ''' </summary>
    Sub PreparaCostos()
        If IsNumeric(lblCostoOtrMoney.Text) = False Then Exit Sub
        If IsNumeric(txtcostfact.Text) = False Then txtcostfact.Text = lblCostoOtrMoney.Text
        If IsNumeric(txtprcosto1.Text) = False Then txtprcosto1.Text = 0 : lblprcosto1.Text = 0
        If IsNumeric(txtprcosto2.Text) = False Then txtprcosto2.Text = 0 : lblprcosto2.Text = 0

        ' The percentage labels are recomputed only when the invoice cost is below
        ' lblCostoOtrMoney; otherwise they keep their earlier values. Example: cost 80 with
        ' percentage 10 gives 80 * 10 / 100 = 8, formatted to decTot decimals.
        If CDbl(txtcostfact.Text) < CDbl(lblCostoOtrMoney.Text) Then
            lblprcosto1.Text = My_Formati(txtcostfact.Text * Format(CDbl(txtprcosto1.Text), "00.00") / 100, decTot, 0)
            lblprcosto2.Text = My_Formati(txtcostfact.Text * Format(CDbl(txtprcosto2.Text), "00.00") / 100, decTot, 0)
        End If

    End Sub

    ''' <summary>
    ''' Discards the current edit. For an existing product (Esnuevo = 0), its fields are reloaded
    ''' from storage through FindProduct. For a new one, the code box is blanked. Afterwards the
    ''' form returns to search mode with Esnuevo reset.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        Inv_bloqCotroles(True)
        MsgBox("¡Se ha cancelado el Proceso!", MsgBoxStyle.Exclamation, "Proceso Cancelado")
        toton = False
        If Esnuevo = 0 Then
            If txtcode.Text <> "" Then Call FindProduct(txtcode.Text)
        Else
            txtcode.Text = ""
        End If
        Esnuevo = 0
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Text = ""
        txtsearch.Focus()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Takes a snapshot of the stock box and the ten deposit boxes as numbers, reloads the product
    ''' with FindProduct, and compares each snapshot with the reloaded text. It returns True if any
    ''' box differs. As a side effect, the reload overwrites whatever the form was showing.
    ''' </summary>
    Friend Function havechagenProduct() As Boolean
        If True Then
            Dim estadoDep(11) As Double
            estadoDep(0) = txtexistencia.Text
            estadoDep(1) = txtdeposito1.Text
            estadoDep(2) = txtdeposito2.Text
            estadoDep(3) = txtdeposito3.Text
            estadoDep(4) = txtdeposito4.Text
            estadoDep(5) = txtdeposito5.Text
            estadoDep(6) = txtdeposito6.Text
            estadoDep(7) = txtdeposito7.Text
            estadoDep(8) = txtdeposito8.Text
            estadoDep(9) = txtdeposito9.Text
            estadoDep(10) = txtdeposito10.Text
            If txtcode.Text <> "" Then Call FindProduct(txtcode.Text)
            ' Counts how many boxes differ; only whether the count is above zero matters to the
            ' caller.
            Dim MaxChange As Short = 0
            If estadoDep(0) <> txtexistencia.Text Then MaxChange = MaxChange + 1
            If estadoDep(1) <> txtdeposito1.Text Then MaxChange = MaxChange + 1
            If estadoDep(2) <> txtdeposito2.Text Then MaxChange = MaxChange + 1
            If estadoDep(3) <> txtdeposito3.Text Then MaxChange = MaxChange + 1
            If estadoDep(4) <> txtdeposito4.Text Then MaxChange = MaxChange + 1
            If estadoDep(5) <> txtdeposito5.Text Then MaxChange = MaxChange + 1
            If estadoDep(6) <> txtdeposito6.Text Then MaxChange = MaxChange + 1
            If estadoDep(7) <> txtdeposito7.Text Then MaxChange = MaxChange + 1
            If estadoDep(8) <> txtdeposito8.Text Then MaxChange = MaxChange + 1
            If estadoDep(9) <> txtdeposito9.Text Then MaxChange = MaxChange + 1
            If estadoDep(10) <> txtdeposito10.Text Then MaxChange = MaxChange + 1
            If MaxChange > 0 Then
                Return True
            Else
                Return False
            End If
        End If

    End Function
    Private Sub btninicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        ToolStripMenuItem2.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens help on the "inventario" topic with an empty second argument.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Showhelp1("inventario", "")


    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        InsertarImagenDeProductoToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub btnrevisar_Click(sender As System.Object, e As System.EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Keeps the product picture 19 pixels from the form's right edge on every resize. Example:
    ''' form width 800 and picture width 150 give Left = 800 - 169 = 631.
    ''' </summary>
    Private Sub invent_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        pbpicture.Left = Me.Width - (pbpicture.Width + 19)
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the selection, so llenarceldasIva runs on
    ''' loads as well as on user picks.
    ''' </summary>
    Private Sub cmbiva_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbiva.SelectedIndexChanged
        Call llenarceldasIva()
    End Sub


    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        EntradaDeProToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reloads the product only outside edit mode and only when a code is present, so a refresh can
    ''' never wipe unsaved edits.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Call FindProduct(txtcode.Text)
    End Sub

    ''' <summary>
    ''' Accepts digits, Backspace and Enter; any other key is replaced so it types nothing. Enter
    ''' then moves focus to the toolbar.
    ''' </summary>
    Private Sub txtpzmax_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtpzmax.KeyPress
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then ToolStrip1.Focus()

    End Sub

    ''' <summary>
    ''' Focus goes to txtextras first so that is where it lands when the modal provider dialog
    ''' closes. lblaccion is set to 2 on the dialog instance before it is shown.
    ''' </summary>
    Private Sub cmdprovee_Click(sender As System.Object, e As System.EventArgs) Handles cmdprovee.Click
        txtextras.Focus()
        proveedor.lblaccion.Text = 2
        proveedor.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sets Label6 from the product type number that DevTipoProdINT returns. Types 3 and 2 get
    ''' their own texts, while 1 and every other value share the same text.
    ''' </summary>
    Private Sub loExplica()
        Dim ltipo As Integer = DevTipoProdINT(cmbtipoA.Text)
        If ltipo = 3 Then
            Label6.Text = "Es un Contorno"
        ElseIf ltipo = 2 Then
            Label6.Text = "No Puede Incluir Contornos"
        ElseIf ltipo = 1 Then
            Label6.Text = "Puede Incluirle Contornos"
        Else
            Label6.Text = "Puede Incluirle Contornos"
        End If
    End Sub
    ''' <summary>
    ''' Typing is blocked so the print target can only be chosen from the list. Enter moves to the
    ''' first contour combo when gcont is enabled and to the unit combo when it is not.
    ''' </summary>
    Private Sub cmbimpresion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbimpresion.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ControlChars.Cr Then
            If gcont.Enabled = True Then
                cmbacc.Focus()
            Else
                cmbuni.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Typing is blocked so the contour mode changes only by list selection, which keeps the text
    ''' matching one of the strings the SelectedIndexChanged handler recognizes.
    ''' </summary>
    Private Sub cmbacc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbacc.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr : Exit Sub
            Case Else
                e.KeyChar = ""
        End Select


    End Sub
    Private Sub cmbacc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbacc1.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr : Exit Sub
            Case Else
                e.KeyChar = ""
        End Select


    End Sub
    Private Sub cmbacc2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbacc2.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr : Exit Sub
            Case Else
                e.KeyChar = ""
        End Select


    End Sub

    ''' <summary>
    ''' Only acts in edit mode, so the combo text that llenarContornos sets during a load does not
    ''' rewrite the stored code. "Escoger en Mesa" maps to 1 and "Contorno Fijo" to 2; any other
    ''' text maps to 0 and is forced to "Sin Contorno". Every change clears the contour reference
    ''' and picture, so a fixed contour must be picked again.
    ''' </summary>
    Private Sub cmbacc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbacc.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        If cmbacc.Text = "Escoger en Mesa" Then
            txtcod.Text = 1
            txtacc.Text = ""
            pbc.Image = Nothing
        ElseIf cmbacc.Text = "Contorno Fijo" Then
            txtcod.Text = 2
            txtacc.Text = ""
            pbc.Image = Nothing
        Else
            txtcod.Text = 0
            cmbacc.Text = "Sin Contorno"
            txtacc.Text = ""
            pbc.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as the first slot, applied to the second slot's code, reference and picture.
    ''' </summary>
    Private Sub cmbacc1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbacc1.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        If cmbacc1.Text = "Escoger en Mesa" Then
            txtcod1.Text = 1
            txtacc1.Text = ""
            pbc1.Image = Nothing
        ElseIf cmbacc1.Text = "Contorno Fijo" Then
            txtcod1.Text = 2
            txtacc1.Text = ""
            pbc1.Image = Nothing
        Else
            txtcod1.Text = 0
            cmbacc1.Text = "Sin Contorno"
            txtacc1.Text = ""
            pbc1.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the first slot, applied to the third slot's code, reference and picture.
    ''' </summary>
    Private Sub cmbacc2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbacc2.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        If cmbacc2.Text = "Escoger en Mesa" Then
            txtcod2.Text = 1
            txtacc2.Text = ""
            pbc2.Image = Nothing
        ElseIf cmbacc2.Text = "Contorno Fijo" Then
            txtcod2.Text = 2
            txtacc2.Text = ""
            pbc2.Image = Nothing
        Else
            txtcod2.Text = 0
            cmbacc2.Text = "Sin Contorno"
            txtacc2.Text = ""
            pbc2.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does the reverse of the SelectedIndexChanged handlers, turning stored codes into combo text
    ''' and pictures. Val treats empty or non-numeric codes as 0, which shows "Sin Contorno". Mode 1
    ''' loads the image named by the reference from RCust\Icount\; mode 2 loads it from Data\, both
    ''' with the .jpg extension.
    ''' </summary>
    Public Sub llenarContornos()
        If Val(txtcod.Text) = 1 Then
            cmbacc.Text = "Escoger en Mesa"
            pbc.Image = Nothing
            ' The picture is cleared first and then loaded only when the reference is nonzero, so
            ' a slot never keeps another product's image.
            If Val(txtacc.Text) <> 0 Then pbc.Image = Returnimage(txtacc.Text, RutaMain.ToString & EmpFolder & "RCust\Icount\", ".jpg") Else pbc.Image = Nothing
        ElseIf Val(txtcod.Text) = 2 Then
            cmbacc.Text = "Contorno Fijo"
            pbc.Image = Nothing
            If Val(txtacc.Text) <> 0 Then pbc.Image = Returnimage(txtacc.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg") Else pbc.Image = Nothing
        Else
            cmbacc.Text = "Sin Contorno"
            pbc.Image = Nothing
        End If
        If Val(txtcod1.Text) = 1 Then
            cmbacc1.Text = "Escoger en Mesa"
            pbc1.Image = Nothing
            If Val(txtacc1.Text) <> 0 Then pbc1.Image = Returnimage(txtacc1.Text, RutaMain.ToString & EmpFolder & "RCust\Icount\", ".jpg") Else pbc1.Image = Nothing
        ElseIf Val(txtcod1.Text) = 2 Then
            cmbacc1.Text = "Contorno Fijo"
            pbc1.Image = Nothing
            If txtacc1.Text <> "" Then pbc1.Image = Returnimage(txtacc1.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg") Else pbc1.Image = Nothing
        Else
            cmbacc1.Text = "Sin Contorno"
            pbc1.Image = Nothing
        End If
        If Val(txtcod2.Text) = 1 Then
            cmbacc2.Text = "Escoger en Mesa"
            pbc2.Image = Nothing
            If Val(txtacc2.Text) <> 0 Then pbc2.Image = Returnimage(txtacc2.Text, RutaMain.ToString & EmpFolder & "RCust\Icount\", ".jpg") Else pbc2.Image = Nothing
        ElseIf Val(txtcod2.Text) = 2 Then
            cmbacc2.Text = "Contorno Fijo"
            pbc2.Image = Nothing
            If txtacc2.Text <> "" Then pbc2.Image = Returnimage(txtacc2.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg") Else pbc2.Image = Nothing
        Else
            cmbacc2.Text = "Sin Contorno"
            pbc2.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Maps print target numbers 1 to 10 to "Impresora A" through "Impresora J"; any other number,
    ''' including 0, returns "Sin Impresión".
    ''' </summary>
    Public Function DevComandaSTR(cipo As Integer) As String
        If cipo = 1 Then
            Return "Impresora A"
        ElseIf cipo = 2 Then
            Return "Impresora B"
        ElseIf cipo = 3 Then
            Return "Impresora C"
        ElseIf cipo = 4 Then
            Return "Impresora D"
        ElseIf cipo = 5 Then
            Return "Impresora E"
        ElseIf cipo = 6 Then
            Return "Impresora F"
        ElseIf cipo = 7 Then
            Return "Impresora G"
        ElseIf cipo = 8 Then
            Return "Impresora H"
        ElseIf cipo = 9 Then
            Return "Impresora I"
        ElseIf cipo = 10 Then
            Return "Impresora J"
        Else
            Return "Sin Impresión"
        End If

    End Function
    ''' <summary>
    ''' Inverse of DevComandaSTR, using exact, case-sensitive matches. Example: 4 gives "Impresora
    ''' D", which gives back 4; 11 gives "Sin Impresión", which gives 0.
    ''' </summary>
    Public Function DevComandaInt(cipo As String) As Integer
        If cipo = "Impresora A" Then
            Return 1
        ElseIf cipo = "Impresora B" Then
            Return 2
        ElseIf cipo = "Impresora C" Then
            Return 3
        ElseIf cipo = "Impresora D" Then
            Return 4
        ElseIf cipo = "Impresora E" Then
            Return 5
        ElseIf cipo = "Impresora F" Then
            Return 6
        ElseIf cipo = "Impresora G" Then
            Return 7
        ElseIf cipo = "Impresora H" Then
            Return 8
        ElseIf cipo = "Impresora I" Then
            Return 9
        ElseIf cipo = "Impresora J" Then
            Return 10
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Opens the contour picker modally, then reads its reply from the shared DFactureAnswerSTR.
    ''' The reply is split on pipes: field 0 is the contour code written to the label, and field 3
    ''' is the image file path. A missing or empty reply leaves the slot unchanged.
    ''' </summary>
    Public Sub AsignarContorno(pbTarget As PictureBox, txtTarget As Label)
        ContornosI.PreparaEntorno(0)
        ContornosI.ShowDialog()
        If DFactureAnswerSTR Is Nothing Then Exit Sub
        If DFactureAnswerSTR.ToString = "" Then Exit Sub ' no hubo respuesta
        Dim cadenar As String = DFactureAnswerSTR.ToString
        Dim rspPaths() As String = cadenar.Split("|")
        ' The shared reply is cleared right after reading so a later call cannot pick up this
        ' answer again.
        DFactureAnswerSTR.Clear()
        If rspPaths.Length > 2 Then 'hya datos que mostrar
            txtTarget.Text = rspPaths(0) 'el codigo de la imagen
            Dim oldImage As Image = pbTarget.Image
            pbTarget.Image = Nothing
            ' The old image is disposed after being detached, which releases its resources before
            ' the replacement loads.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            pbTarget.BackColor = Color.Gray

            If rspPaths.Length > 1 Then 'hay path de imagen
                Dim rutafile1 As String = rspPaths(3)
                Try
                    If My.Computer.FileSystem.FileExists(rutafile1) = True Then
                        ' Image.FromFile keeps the file open for as long as the image exists. If
                        ' loading fails, the picture stays gray.
                        pbTarget.Image = Image.FromFile(rutafile1)
                    End If
                Catch ex As Exception
                    pbTarget.BackColor = Color.Gray
                End Try
            End If 'path de imagen 
        End If 'datos que mostrar

    End Sub


    ''' <summary>
    ''' The picker opens only in fixed-contour mode (code 2); clicks in other modes are ignored.
    ''' </summary>
    Private Sub Pbc_Click(sender As Object, e As EventArgs) Handles pbc.Click
        If Val(txtcod.Text) <> 2 Then Exit Sub
        AsignarContorno(pbc, txtacc)
    End Sub
    Private Sub Pbc1_Click(sender As Object, e As EventArgs) Handles pbc1.Click
        If Val(txtcod1.Text) <> 2 Then Exit Sub
        AsignarContorno(pbc1, txtacc1)

    End Sub
    Private Sub Pbc2_Click(sender As Object, e As EventArgs) Handles pbc2.Click
        If Val(txtcod2.Text) <> 2 Then Exit Sub
        AsignarContorno(pbc2, txtacc2)
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' In edit mode a picture click inserts a product image; otherwise it shows the current one.
    ''' </summary>
    Private Sub pbpicture_Click(sender As Object, e As EventArgs) Handles pbpicture.Click
        If cmdsalvar.Enabled Then InsertarImagenDeProductoToolStripMenuItem1.PerformClick() Else VerImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Works only outside edit mode. It shows Data\&lt;code&gt;.jpg in a non-modal viewer titled
    ''' with the upper-cased code, and nothing happens when that file does not exist.
    ''' </summary>
    Private Sub VerImagenDeProductoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If (My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & txtcode.Text & ".jpg")) Then
            invImagenB.pb1.Image = Returnimage(txtcode.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
            invImagenB.Text = UCase(txtcode.Text)
            invImagenB.Show()
        End If
    End Sub


    Private Sub cmbmonedappal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmonedappal.KeyPress
        ' Enter jumps to the first price box when it is editable, and otherwise to its percentage
        ' box.
        If e.KeyChar = ChrW(13) Then If txtprecio1.ReadOnly = False Then txtprecio1.Focus() Else txtpr1.Focus()

    End Sub

    Private Sub cmbmonedappal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' The Focused check lets only user-driven changes recalculate, so selecting a currency in
        ' code during a load does not convert the prices. The four calls run in order: reset from
        ' the tags, then currency values, then cost, then sale prices.
        If cmbmonedappal.Focused = False Then Exit Sub
        CambialoAntes()
        CalcularVmonedas()
        CalcularCosto()
        CalculoPreciosVenta()

    End Sub
    ''' <summary>
    ''' The Tag of the cost box and of the first two price boxes holds base amounts. Currency ID 0
    ''' copies those amounts back unchanged, and any other currency converts them with its internal
    ''' exchange rate. Because conversion always starts from the Tags and not the current text,
    ''' switching currencies repeatedly does not stack conversions.
    ''' </summary>
    Private Sub CambialoAntes()
        If IsNumeric(txtcostfact.Tag) Then
            Dim mpassGCost As Double
            Dim mpassGV1 As Double
            Dim mpassGV2 As Double
            Dim mNewMoneyID As Integer = DevMonedaID(cmbmonedappal.Text)
            ' All three values are computed before any box is written, so a conversion error exits
            ' with all three boxes unchanged.
            Try
                If mNewMoneyID = 0 Then
                    mpassGCost = CDbl(txtcostfact.Tag)
                    mpassGV1 = CDbl(txtprecio1.Tag)
                    mpassGV2 = CDbl(txtprecio2.Tag)
                Else
                    mpassGCost = PriceInDifMoneyDownS(CDbl(txtcostfact.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(mNewMoneyID)))
                    mpassGV1 = PriceInDifMoneyDownS(CDbl(txtprecio1.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(mNewMoneyID)))
                    mpassGV2 = PriceInDifMoneyDownS(CDbl(txtprecio2.Tag), DevMonedaValorcambioInternaDBL(DevMonedaSTR(mNewMoneyID)))
                End If
                txtcostfact.Text = mpassGCost
                txtprecio1.Text = mpassGV1
                txtprecio2.Text = mpassGV2
            Catch ex As Exception
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Hovering the first price label calls Lomuestraaqui with 1; the second label passes 2.
    ''' </summary>
    Private Sub lblpreciop1_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)

    End Sub

    Private Sub lblpreciop2_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub

End Class
