' Menu and button handlers for the product form, grouped around creating and editing products.
' When a new product is being created, the duplicate handler splits the pipe-delimited record held
' in Nimagenfile and copies its fields, by position, into the form's controls. The unlock handler
' swaps which of the five price and percentage boxes are editable, using the menu caption as its
' toggle state. The other handlers open the combo dialog for products whose type code is 1, or
' send the user to the search box to start a new product. Each handler checks whether cmdsalvar is
' enabled to tell edit mode from browsing.
Imports System.Text

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Variables usadas para el Duplicado de elementos
    'NO CAMBIAR: Bandera para bloquear el formulario

    Private Sub DuplicarImagenDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicarImagenDeProductoToolStripMenuItem.Click
        ' Duplication is allowed only while creating, meaning the save button is enabled and
        ' Esnuevo is 1; otherwise the closing message explains this.
        If cmdsalvar.Enabled = True And Esnuevo = 1 Then
            ' An empty Nimagenfile means there is no earlier product record to copy.
            If Nimagenfile.Length = 0 Then
                MsgBox("¡No hay Data anterior para Duplicar!", vbExclamation, "Sin Data Anterior")
                Exit Sub
            End If
            ' Existing text in the description box is never overwritten, so the user must clear it
            ' first.
            If txtdescribe.Text <> "" Then
                MsgBox("¡Ya Existen datos de descripción!" + vbNewLine + "Borre la descripción para poder Traer los datos Previos", vbExclamation, "Duplicar Datos (producto Anterior)")
                Exit Sub
            End If

            MsgBox("¡Recuerde Modificar La Descripción Para evitar valores Duplicados!", vbInformation, "Duplicar Datos")
            Dim Ifilas As String
            Dim i() As String
            Ifilas = Nimagenfile.ToString
            ' Fields are read by position, for example "Cafe|3|Bebidas|..." gives i(0)="Cafe" and
            ' i(1)="3". Indexes 5, 6, 9, 31, 35 and 36 are skipped, and the record needs at least
            ' 49 fields because index 48 is read.
            i = Split(Ifilas, "|")

            'Data Principal
            txtdescribe.Text = i(0)
            txtiddep.Text = i(1)
            txtdepartamento.Text = i(2)
            Txtidsublinea.Text = i(3)
            TxtsubDepartamento.Text = i(4)
            txtidprovee.Text = i(7)
            txtprovee.Text = i(8)

            'Daata Secundaria
            txtextras.Text = i(10)
            cmbClasificaDish.Text = i(11)
            lblCostoOtrMoney.Text = i(12)

            'Precio de Venta
            txtprecio1.Text = i(13)
            txtpr1.Text = i(14)
            txtprecio2.Text = i(15)
            txtpr2.Text = i(16)

            'for 3-4-5
            txtprecio3.Text = i(17)
            txtpr3.Text = i(18)
            txtprecio4.Text = i(19)
            txtpr4.Text = i(20)
            txtprecio5.Text = i(21)
            txtpr5.Text = i(22)

            'Los adicionales
            txt2mas.Text = i(23)
            txt3mas.Text = i(24)

            'Otras conciciones
            txtagotado.Text = i(25)
            cmbuni.Text = i(26)
            cmbiva.Text = i(27)
            ' Val turns the text into a number for the CheckState value: "1" checks the box, and
            ' non-numeric text gives 0, which unchecks it.
            chkrestringe.CheckState = Val(i(28))
            txtpzmax.Text = i(29)
            txtmaxdesc.Text = i(30)

            'Costo factura
            If IsNumeric(i(32)) = False Then i(32) = 0
            If IsNumeric(i(33)) = False Then i(33) = 0
            If IsNumeric(i(34)) = False Then i(34) = 0
            txtcostfact.Text = (i(32) / 1)
            txtprcosto1.Text = (i(33) / 1)
            txtprcosto2.Text = (i(34) / 1)

            ' Val converts the stored currency id to a number, which DevMonedaSTR maps to the name
            ' shown in the combo.
            cmbmonedappal.Text = DevMonedaSTR(Val(i(37)))

            'Las cuentas
            cmbtipoA.Text = i(38)
            cmbacc.Text = i(39)
            cmbacc1.Text = i(40)
            cmbacc2.Text = i(41)
            txtcod.Text = i(42)
            txtcod1.Text = i(43)
            txtcod2.Text = i(44)
            cmbimpresion.Text = i(45)
            txtlitros.Text = i(46) / 1
            ' Val gives 0 for non-numeric grade text instead of failing.
            txtgrado.Text = Val(i(47))
            txtespecie.Text = i(48)
            ' Runs only after every field has been filled from the record.
            CalcularVmonedas()
            txtdescribe.Focus()
        Else
            MsgBox("¡Función para duplicar los datos de un producto existente, En uno nuevo!", vbExclamation, "Solo Disponibe al Crear")
        End If
    End Sub

    Private Sub DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Click
        ' Works only in edit mode and when a product code is loaded.
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' The menu caption doubles as the toggle state, so this string must match the caption set
        ' in the Else branch exactly. After either branch, one box of each price and percentage
        ' pair is editable and the other is read-only.
        If DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia" Then
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtpr3.ReadOnly = False
            txtpr4.ReadOnly = False
            txtpr5.ReadOnly = False
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            txtprecio3.ReadOnly = True
            txtprecio4.ReadOnly = True
            txtprecio5.ReadOnly = True
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de de Precios de venta"
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Precio de Venta"
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtpr3.ReadOnly = True
            txtpr4.ReadOnly = True
            txtpr5.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            txtprecio3.ReadOnly = False
            txtprecio4.ReadOnly = False
            txtprecio5.ReadOnly = False
            DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear campo de Porcentaje de Ganancia"
            lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Porcentaje de Ganancia"
        End If
    End Sub

    ''' <summary>
    ''' The combo dialog opens only outside edit mode, for a loaded product.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub

        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", vbExclamation, "No autorizado a Editar")
            Exit Sub
        ElseIf DevTipoProdINT(cmbtipoA.Text) = 1 Then
            If txtcomprometido.Text > 0 Then
                MsgBox("¡El producto " + txtcode.Text + ", Tiene articulos comprometidos actualmente!", vbCritical, "Producto comprometido")
                Exit Sub
            ElseIf txtcomprometido.Text > 0 Then

                MsgBox("¡El producto " + txtcode.Text + ", Tiene articulos comprometidos actualmente!", vbCritical, "Producto comprometido")
                Exit Sub
            Else

                'Cargamos el pocedimiento
                frmcombo.IniciarLosCombos(txtcode.Text, txtdescribe.Text, 0, txtprcosto1.Text, txtprcosto2.Text, DevMonedaID(cmbmonedappal.Text))

                frmcombo.btnsearch.Focus()
                ' ShowDialog blocks this handler until the combo form closes.
                frmcombo.ShowDialog()
            End If
        ElseIf DevTipoProdINT(cmbtipoA.Text) = 2 Then
            ' Type 2 and every other type get the same message.
            MsgBox("¡Este producto No es Compuesto!", vbExclamation, "Productos Compuestos")
        Else
            MsgBox("¡Este producto No es Compuesto!", vbExclamation, "Productos Compuestos")
        End If
    End Sub

    ''' <summary>
    ''' Ignored in edit mode. A new product is started by typing its code in the search box and
    ''' pressing Enter.
    ''' </summary>
    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        MsgBox("¡Escriba el Código del Producto a Crear en el Campo de Busqueda y Pulse Enter!", vbInformation, "Crear Producto Nuevo")
        txtsearch.Focus()
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles button2.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' Reuses the menu handler. PerformClick raises its Click event, so the same guard runs
        ' again.
        NuevoToolStripMenuItem.PerformClick()
    End Sub

End Class
