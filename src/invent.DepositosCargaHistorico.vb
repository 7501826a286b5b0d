' Handles a product form's depot boxes 3 to 10, its startup setup, a printed product-movement
' history and attaching a product image. Each depot box filters keystrokes by the unit shown in
' cmbuni, and Enter moves focus along the chain of boxes. On load the form fills its combo lists
' through ListarTodas and, for a new record, picks defaults through LlamalistaSTR.
' Hist_comprasOpen reads a tab-separated history file into the dbtemp grid, sets the shared
' counters ItemsImpresos and maximoTotal, and calls ImprimirAqui. ImprimirAqui's preview then
' drives ImprimeOtro page by page, using those counters and page1.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When cmbuni reads UNI, only digits, Backspace and Enter pass. For any other unit a decimal
    ''' separator is also allowed. Enter then moves focus to the next depot box, so boxes 3 to 10
    ''' form a chain the user can fill by pressing Enter.
    ''' </summary>
    Private Sub txtdeposito3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                ' A Case with an empty body accepts the key unchanged.
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    ' Any other key has its KeyChar overwritten, so letters and separators are not
                    ' entered for products counted in whole units.
                    e.KeyChar = ("")
            End Select
        Else
            ' Both '.' and ',' are replaced by the character whose code Cambiadecimales returns
            ' for the typed key, so the user may press either separator.
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                ' The replaced separator passes only if it is itself '.' or ','. Anything else is
                ' overwritten like any other key.
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        ' Enter passes through both branches unchanged, so this check sees it whatever the unit
        ' is.
        If e.KeyChar = Chr(13) Then
            txtdeposito4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtdeposito3; Enter hands focus on to txtdeposito5.
    ''' </summary>
    Private Sub txtdeposito4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito4.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter hands focus on to txtdeposito6.
    ''' </summary>
    Private Sub txtdeposito5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito5.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter hands focus on to txtdeposito7.
    ''' </summary>
    Private Sub txtdeposito6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito6.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter hands focus on to txtdeposito8.
    ''' </summary>
    Private Sub txtdeposito7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito7.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter hands focus on to txtdeposito9.
    ''' </summary>
    Private Sub txtdeposito8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito8.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito9.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter hands focus on to txtdeposito10.
    ''' </summary>
    Private Sub txtdeposito9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito9.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito10.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Last box of the chain. It uses the same filter as the others, but Enter is accepted without
    ''' moving focus anywhere.
    ''' </summary>
    Private Sub txtdeposito10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito10.KeyPress
        If cmbuni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                    'No hace Nada.
                Case Else
                    e.KeyChar = ("")
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "."c, ","c
                Case Else
                    e.KeyChar = ("")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Colours the header controls, writes the cost and price formula captions and fills the lists.
    ''' Only then does it apply defaults for a new record and the user's view and edit permissions.
    ''' </summary>
    Private Sub invent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel2.BackColor = MyColorDordaBex
        Label96.BackColor = MyColorDordaBex
        Label59.BackColor = MyColorDordaBex
        Label7.BackColor = MyColorDordaBex
        Label61.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label112.BackColor = MyColorDordaBex
        Label56.BackColor = MyColorDordaBex
        Label51.BackColor = MyColorDordaBex
        txtcode.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex
        Label93.BackColor = MyColorDordaBex

        Label12.Text = IVApais.ToString
        Label12.Text = IVApais.ToString
        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos =  Costo Full"
        ' YesIva decides whether the sale price formula adds IVApais and whether the tax is
        ' captioned as included in or excluded from the price.
        If YesIva Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & IVApais.ToString & " = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " No Incluido en Precio"
        End If
        lblenfact.Text = Mone.ToString
        Label2.Text = Mone.ToString

        ' The lists are filled before any default is set, so the texts chosen below are set on
        ' combos that already hold their entries.
        ListarTodas()
        ' The label text is compared numerically, so 1 marks a new product. That gives unit UNI,
        ' the first type and currency, no picture, and focus on the description on the first tab.
        If lblcrearaqui.Text = 1 Then
            cmbuni.Text = "UNI"
            cmbtipoA.Text = DevTipoProdSTR(0)
            cmbmonedappal.Text = DevMonedaSTR(0)
            pbpicture.Image = Nothing
            LlamalistaSTR()
            TabControl1.SelectTab(0)
            txtdescribe.Focus()
        End If
        If hCodiBool = False Then ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Visible = False
        CalcularVmonedas()
        ' The form opens 10 pixels from the top-left corner.
        Me.Location = New Point(10, 10)
        If ManejaLicores Then DesbloqLiquours(True)
        ' LimitarUsuarios results decide, through the two helpers below, whether TabControl2 is
        ' shown and whether KeepLock is set.
        Nomostrar(LimitarUsuarios(1000))
        Nomodificar(LimitarUsuarios(1002))
    End Sub
    ''' <summary>
    ''' A true argument shows TabControl2; false hides it.
    ''' </summary>
    Private Sub Nomostrar(truep As Boolean)
        TabControl2.Visible = truep
    End Sub
    ''' <summary>
    ''' Inverts its argument into KeepLock: a true argument clears the lock and a false one sets it.
    ''' </summary>
    Private Sub Nomodificar(truep As Boolean)
        If truep Then
            KeepLock = False
        Else
            KeepLock = True
        End If

    End Sub
    ''' <summary>
    ''' Refills every selection list. Clearing before each group of Adds keeps repeated calls from
    ''' duplicating entries.
    ''' </summary>
    Private Sub ListarTodas()

        Dev_Tax_ListAdd(cmbiva)
        ' The default tax name depends on IsContribuyente: entry 1 of DevTaxNameSTR for taxpayers,
        ' entry 0 otherwise.
        If IsContribuyente Then
            cmbiva.Text = DevTaxNameSTR(1)
        Else
            cmbiva.Text = DevTaxNameSTR(0)
        End If
        llenarceldasIva()
        Dev_Medidad_ListAdd(cmbuni)

        ' Ten printer slots, A to J, plus Sin Impresión, which is the value LlamalistaSTR falls
        ' back to.
        cmbimpresion.Items.Clear()
        cmbimpresion.Items.Add("Impresora A")
        cmbimpresion.Items.Add("Impresora B")
        cmbimpresion.Items.Add("Impresora C")
        cmbimpresion.Items.Add("Impresora D")
        cmbimpresion.Items.Add("Impresora E")
        cmbimpresion.Items.Add("Impresora F")
        cmbimpresion.Items.Add("Impresora G")
        cmbimpresion.Items.Add("Impresora H")
        cmbimpresion.Items.Add("Impresora I")
        cmbimpresion.Items.Add("Impresora J")
        cmbimpresion.Items.Add("Sin Impresión")

        ' These four types include Producto, the fallback LlamalistaSTR uses when cmbtipoA is
        ' empty.
        cmbtipoA.Items.Clear()
        cmbtipoA.Items.Add("Producto")
        cmbtipoA.Items.Add("Compuesto")
        cmbtipoA.Items.Add("Materia Prima")
        cmbtipoA.Items.Add("Contorno")

        ' The three side-dish lists share the same three choices.
        cmbacc.Items.Clear()
        cmbacc.Items.Add("Sin Contorno")
        cmbacc.Items.Add("Escoger en Mesa")
        cmbacc.Items.Add("Contorno Fijo")

        cmbacc1.Items.Clear()
        cmbacc1.Items.Add("Sin Contorno")
        cmbacc1.Items.Add("Escoger en Mesa")
        cmbacc1.Items.Add("Contorno Fijo")

        cmbacc2.Items.Clear()
        cmbacc2.Items.Add("Sin Contorno")
        cmbacc2.Items.Add("Escoger en Mesa")
        cmbacc2.Items.Add("Contorno Fijo")

        Dev_Moneda_ListAdd(cmbmonedappal)

        Dev_llenarPlatos_ListAdd(cmbClasificaDish)

    End Sub

    ''' <summary>
    ''' Each combo keeps its current text, and only an empty one receives a default. For example, an
    ''' empty cmbuni becomes UNI, while one showing KG stays KG.
    ''' </summary>
    Private Sub LlamalistaSTR()
        Dim sStr As String
        sStr = cmbiva.Text
        cmbiva.Text = sStr
        ' Empty tax text falls back to the same IsContribuyente choice that ListarTodas makes.
        If cmbiva.Text = "" Then
            If Not IsContribuyente Then
                cmbiva.Text = DevTaxNameSTR(0)
            Else : cmbiva.Text = DevTaxNameSTR(1)
            End If
        End If

        sStr = cmbuni.Text
        cmbuni.Text = sStr
        If cmbuni.Text = "" Then cmbuni.Text = "UNI"

        sStr = cmbimpresion.Text
        cmbimpresion.Text = sStr
        If cmbimpresion.Text = "" Then cmbimpresion.Text = "Sin Impresión"

        sStr = cmbtipoA.Text
        cmbtipoA.Text = sStr
        If cmbtipoA.Text = "" Then cmbtipoA.Text = "Producto"

        sStr = cmbmonedappal.Text
        cmbmonedappal.Text = sStr
        If cmbmonedappal.Text = "" Then cmbmonedappal.Text = DevMonedaSTR(0)


        ' The location text is saved before CargaUbicacPlacle and written back after it, so the
        ' box ends with the value it had before the call.
        sStr = txtubicaplace.Text
        CargaUbicacPlacle()
        txtubicaplace.Text = sStr
    End Sub

    ''' <summary>
    ''' Loads the history file of product elcode, optionally with suffix año, into dbtemp and opens
    ''' its print preview. It returns True only after the preview closes, and False on an empty code
    ''' or on any error, which is shown in a message box.
    ''' </summary>
    Friend Function Hist_comprasOpen(elcode As String, Optional año As String = "") As Boolean
        ' In VB, comparing a String with Nothing is also true for an empty string, so both an
        ' unset and a blank code return False without touching the file.
        If elcode = Nothing Then Return False
        Dim MiStr As New System.Text.StringBuilder
        Try
            ' dbtemp is rebuilt with nine columns named 0 to 8, all headed A. ImprimeOtro reads
            ' the cells by column index.
            dbtemp.Rows.Clear()
            dbtemp.Columns.Clear()
            dbtemp.Columns.Add(0, "A")
            dbtemp.Columns.Add(1, "A")
            dbtemp.Columns.Add(2, "A")
            dbtemp.Columns.Add(3, "A")
            dbtemp.Columns.Add(4, "A")
            dbtemp.Columns.Add(5, "A")
            dbtemp.Columns.Add(6, "A")
            dbtemp.Columns.Add(7, "A")
            dbtemp.Columns.Add(8, "A")
            ' The file name is the code followed directly by año. For example, code P01 with no
            ' año opens Data\inh\P01.d3x under the company folder. File number 1 is closed in
            ' Finally whether reading succeeds or not.
            FileOpen(1, RutaMain.ToString & EmpFolder + "Data\inh\" & elcode & año & ".d3x", OpenMode.Input)
            Dim Valor() As String = Nothing

            Do While Not EOF(1)
                MiStr.Append(LineInput(1))
                ' Three tabs are appended before splitting, so a line of five fields separated by
                ' four tabs yields eight values, the last three empty. A line with fewer tabs
                ' leaves Valor(7) out of range, and the Catch reports that.
                Valor = Split(MiStr.ToString() + Chr(9) + Chr(9) + Chr(9), Chr(9))
                dbtemp.Rows.Add(Valor(0), Valor(1), Valor(2), Valor(3), Valor(4), Valor(5), Valor(6), Valor(7))
                ' The builder is emptied because Append would otherwise join this line onto the
                ' next one.
                MiStr.Length = 0
            Loop
            ' These counters are shared with ImprimeOtro. ItemsImpresos is the next row to draw
            ' and maximoTotal is the last row index, which is -1 for an empty file.
            ItemsImpresos = 0
            maximoTotal = dbtemp.Rows.Count - 1
            ImprimirAqui(0)
            Return True
        Catch myEx As Exception
            MsgBox(myEx.Message)
            Return False
        Finally
            FileClose(1)
        End Try


    End Function


    ''' <summary>
    ''' Builds a fresh document and shows it in a modal preview. Only casol 0 attaches ImprimeOtro
    ''' as the page handler. page1 is reset so that page numbering restarts at 1 on each call.
    ''' </summary>
    Public Sub ImprimirAqui(casol As Short)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            Dim ppS As New System.Drawing.Printing.PageSettings
            Dim ppd As New System.Windows.Forms.PrintPreviewDialog

            pd.DefaultPageSettings = ppS
            page1 = 1
            If casol = 0 Then AddHandler pd.PrintPage, AddressOf ImprimeOtro

            ppd.Document = pd
            ' ShowDialog blocks until the user closes the preview, and the PrintPage events fire
            ' while it is open.
            ppd.ShowDialog()
            ppd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: title block, stock summary, column headers, then as many history rows as
    ''' fit, starting from ItemsImpresos. It sets HasMorePages to True until the row at maximoTotal
    ''' has been drawn.
    ''' </summary>
    Private Sub ImprimeOtro(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim MiPixeleria As New Font("Arial", 12, FontStyle.Bold)
        Dim MiPixeleria8 As New Font("Arial", 8, FontStyle.Bold)
        Dim MiPie As New Font("Arial", 6, FontStyle.Regular)
        ' Drawing starts 70 units above the top margin. TituloReportes draws the report heading
        ' and returns the Y position below it.
        Dim YS As Single = ev.MarginBounds.Top - 70
        Dim XS As Single = 20
        Dim Format As New StringFormat()
        Dim Formato1 As New StringFormat(StringFormatFlags.NoClip)
        Dim Formato2 As New StringFormat(StringFormatFlags.NoClip)
        Formato1.Alignment = StringAlignment.Center
        Formato2.Alignment = StringAlignment.Near
        ' Format right-aligns, so every column drawn with it ends at its X position instead of
        ' starting there.
        Format.Alignment = StringAlignment.Far
        Dim cuadro As Rectangle


        Dim mFact As New Facturacion

        YS = mFact.TituloReportes(ev, YS, XS, 0, 0, 0, page1, 1)
        YS += 10
        ' Tamaño del imprimible
        cuadro = New Rectangle(XS, YS, ev.MarginBounds.Width + 160, MiPixeleria.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("HISTORICO DE MOVIMIENTO DE PRODUCTO", MiPixeleria, Brushes.Blue, cuadro, Formato1)
        YS += MiPixeleria.GetHeight(ev.Graphics) + 2
        MiPixeleria = CambiarFuente(MiPixeleria, New Font("Arial", 10, FontStyle.Bold))
        cuadro = New Rectangle(XS, YS, ev.MarginBounds.Width + 160, MiPixeleria.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(Strings.Left(txtcode.Text.ToUpper + " - " + txtdescribe.Text.ToUpper, 120), MiPixeleria, Brushes.DarkGray, cuadro, Formato1)
        YS += MiPixeleria.GetHeight(ev.Graphics) + 5
        MiPixeleria8 = CambiarFuente(MiPixeleria8, New Font("Arial", 8, FontStyle.Regular))
        ev.Graphics.DrawLine(Pens.Gray, 20, YS, 800, YS)
        ' The stock figures come straight from the form's text boxes, not from dbtemp.
        ev.Graphics.DrawString("Existencias Local = " + txtexistencia.Text + "  ***  Deposito 1 = " + txtdeposito1.Text + "  ***  Deposito 2 = " + txtdeposito2.Text + "  ***  Deposito 3 = " + txtdeposito3.Text + "  ***  Deposito 4 = " + txtdeposito4.Text + "  ***  Deposito 5 = " + txtdeposito5.Text + "  ***  Deposito 6 = " + txtdeposito6.Text + "  ***  Deposito 7 = " + txtdeposito7.Text + "  ***  Deposito 8 = " + txtdeposito8.Text + "  ***  Deposito 9 = " + txtdeposito9.Text + "  ***  Deposito 10 = " + txtdeposito10.Text, MiPixeleria8, Brushes.Black, 20.0F, YS)
        YS += MiPixeleria8.GetHeight(ev.Graphics) + 1
        ' The general total adds local stock, all ten depots, committed stock and stock in
        ' production. Each of these boxes must hold text that CDbl can convert.
        ev.Graphics.DrawString("Productos Comprometidos = " + txtcomprometido.Text + "  ***  En Producción = " + txtenproduce.Text + "  ***  Total Existencias Generales = " + CStr(CDbl(txtdeposito2.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito3.Text) + CDbl(txtdeposito4.Text) + CDbl(txtdeposito5.Text) + CDbl(txtdeposito6.Text) + CDbl(txtdeposito7.Text) + CDbl(txtdeposito8.Text) + CDbl(txtdeposito9.Text) + CDbl(txtdeposito10.Text) + CDbl(txtexistencia.Text) + CDbl(txtcomprometido.Text) + CDbl(txtenproduce.Text)), MiPixeleria8, Brushes.Black, 20.0F, YS)
        YS += MiPixeleria8.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawLine(Pens.Gray, 20, YS, 800, YS)
        YS += MiPixeleria8.GetHeight(ev.Graphics) + 1
        MiPixeleria8 = CambiarFuente(MiPixeleria8, New Font("Arial", 10, FontStyle.Bold))
        ' Entradas heads the quantity and cost columns ending at 480 and 560; Salidas heads those
        ' ending at 640 and 720.
        ev.Graphics.DrawString("Entradas", MiPixeleria8, Brushes.Gray, 400, YS)
        ev.Graphics.DrawString("Salidas", MiPixeleria8, Brushes.Gray, 580, YS)
        YS += MiPixeleria8.GetHeight(ev.Graphics) + 2
        MiPixeleria8 = CambiarFuente(MiPixeleria8, New Font("Arial", 7, FontStyle.Bold))
        ev.Graphics.DrawLine(Pens.Gray, 400, YS, 560, YS)
        ev.Graphics.DrawLine(Pens.Gray, 580, YS, 800, YS)
        YS += MiPixeleria8.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Fecha", MiPixeleria8, Brushes.Black, 20, YS)
        ev.Graphics.DrawString("Documento", MiPixeleria8, Brushes.Black, 150, YS, Format)
        ev.Graphics.DrawString("Descripción o Detalle", MiPixeleria8, Brushes.Black, 170, YS)
        ev.Graphics.DrawString("Cantidad", MiPixeleria8, Brushes.Black, 480, YS, Format)
        ev.Graphics.DrawString("Costo Uni. " & Mone.ToString, MiPixeleria8, Brushes.Black, 560, YS, Format)
        ev.Graphics.DrawString("Cantidad", MiPixeleria8, Brushes.Black, 640, YS, Format)
        ev.Graphics.DrawString("PVP Uni. " & Mone.ToString, MiPixeleria8, Brushes.Black, 720, YS, Format)
        ev.Graphics.DrawString("Exist. Actual", MiPixeleria8, Brushes.Black, 800, YS, Format)
        YS += MiPixeleria8.GetHeight(ev.Graphics) + 1
        MiPixeleria8 = CambiarFuente(MiPixeleria8, New Font("Arial", 7, FontStyle.Regular))
        ' Do...Loop While draws at least one row per page before checking the space left. The loop
        ' stops 20 units above the bottom margin or after the row at index maximoTotal. An empty
        ' history (maximoTotal -1) draws no row.
        If maximoTotal >= 0 Then
        Do
            ' Row columns 0 to 7 map to the headers: date, document, detail, incoming quantity,
            ' unit cost, outgoing quantity, unit price and current stock. Each is cut to a fixed
            ' number of characters.
            ev.Graphics.DrawString(Strings.Left(dbtemp(0, ItemsImpresos).Value, 10), MiPixeleria8, Brushes.Black, 20, YS)
            ev.Graphics.DrawString(dbtemp(1, ItemsImpresos).Value, MiPixeleria8, Brushes.Black, 150, YS, Format)
            ev.Graphics.DrawString(Strings.Left(dbtemp(2, ItemsImpresos).Value, 70), MiPixeleria8, Brushes.Black, 170, YS)
            ev.Graphics.DrawString(Strings.Left(dbtemp(3, ItemsImpresos).Value, 20), MiPixeleria8, Brushes.Black, 480, YS, Format)
            ev.Graphics.DrawString(Strings.Left(dbtemp(4, ItemsImpresos).Value, 20), MiPixeleria8, Brushes.Black, 560, YS, Format)
            ev.Graphics.DrawString(Strings.Left(dbtemp(5, ItemsImpresos).Value, 20), MiPixeleria8, Brushes.Black, 640, YS, Format)
            ev.Graphics.DrawString(Strings.Left(dbtemp(6, ItemsImpresos).Value, 20), MiPixeleria8, Brushes.Black, 720, YS, Format)
            ev.Graphics.DrawString(Strings.Left(dbtemp(7, ItemsImpresos).Value, 20), MiPixeleria8, Brushes.Black, 800, YS, Format)
            ItemsImpresos += 1
            YS += MiPixeleria8.GetHeight(ev.Graphics) + 1

        Loop While (YS < (ev.MarginBounds.Bottom - 20)) And ItemsImpresos <= maximoTotal
        End If
        ' Worked case: 50 rows give maximoTotal 49. If 40 rows fit on page 1, ItemsImpresos is 40
        ' here, so another page is requested, and its loop resumes at row 40 until ItemsImpresos
        ' reaches 50.
        If ItemsImpresos > maximoTotal Then
            YS += MiPixeleria8.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", MiPie, Brushes.Black, XS, ev.MarginBounds.Bottom + 20)
            ' Resetting the counters lets a second rendering of the same document, such as
            ' printing from the preview, start again at row 0 and page 1.
            ItemsImpresos = 0
            page1 = 1
            ev.HasMorePages = False
        Else
            XS = 20
            YS += MiPixeleria8.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", MiPixeleria8, Brushes.Black, XS, YS)
            YS += MiPixeleria8.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel  Versión 1.0.29 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", MiPie, Brushes.Black, XS, ev.MarginBounds.Bottom + 20)
            ' page1 is passed to TituloReportes on the next call, so the heading of the following
            ' page carries the incremented number.
            page1 += 1
            ev.HasMorePages = True
        End If
        ' Disposes the fonts these variables hold at this point, which are the last ones assigned
        ' through CambiarFuente.
        MiPixeleria.Dispose()
        MiPixeleria8.Dispose()
        MiPie.Dispose()

    End Sub

    ''' <summary>
    ''' Runs only when cmdsalvar is disabled and a product code is set. The chosen picture goes
    ''' through CambiarImagePr at 120 by 120 and is stored as Data\ plus the code plus .jpg under
    ''' the company folder, then reloaded into pbpicture.
    ''' </summary>
    Private Sub InsertarImagenDeProductoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InsertarImagenDeProductoToolStripMenuItem1.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim cesta As New OpenFileDialog
        cesta.Title = "Seleccionar Imagen como logotipo ... "
        cesta.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If cesta.ShowDialog = DialogResult.OK Then
                ' pbpicture is refreshed only when CambiarImagePr reports success. A False result
                ' leaves the old picture in place and shows a warning.
                If CambiarImagePr(cesta.FileName, 120, 120, RutaMain.ToString & EmpFolder + "Data\" & txtcode.Text & ".jpg") Then
                    pbpicture.Image = Returnimage(txtcode.Text, RutaMain.ToString & EmpFolder + "Data\", ".jpg")
                    MsgBox("¡Imagen asociada a producto satisfactoriamente!", MsgBoxStyle.Information, "Imagen Asociada")
                Else
                    MsgBox("¡No se puede asociar esta imagen al producto " & txtcode.Text & "!", MsgBoxStyle.Exclamation, "Imagen de producto")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
