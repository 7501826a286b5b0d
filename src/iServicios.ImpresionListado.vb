' Prints a listing of all services, guards the closing of the window and checks item codes for
' forbidden text. ListadosS fills the shared table MyData from the servicios table and sets
' maximoTotal. It then asks for a printer and hooks Imprimirhacer to imprimedoc.PrintPage.
' Imprimirhacer draws one page per call and keeps its place in the fields ItemsImpresos,
' itemsActuales and cory between pages, so MyData and maximoTotal must be set before Print starts.
' The closing handler and the Salir menu item both use the state of cmdsalvar to decide whether
' the form may go away.
Imports MySql.Data.MySqlClient

Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While cmdsalvar is enabled, the form counts as having unsaved modifications, so the close is
    ''' cancelled and a warning is shown; once it is disabled, closing goes ahead.
    ''' </summary>
    Private Sub iServicios_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdsalvar.Enabled = False Then
            e.Cancel = False
        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Finalizar Inventario")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Paints the header controls in the shared colour and writes the currency (Mone) and tax
    ''' (IVApais) names into the labels, then fills the view through ListarTodas and
    ''' CalcularVmonedas.
    ''' </summary>
    Private Sub iServicios_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Panel2.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label112.BackColor = MyColorDordaBex
        txtcode.BackColor = MyColorDordaBex
        Label59.BackColor = MyColorDordaBex

        Label3.BackColor = MyColorDordaBex
      
        Label6.BackColor = MyColorDordaBex
        lblenfact.Text = Mone.ToString
        Label2.Text = Mone.ToString

        Label12.Text = IVApais.ToString
        Label13.Text = "Formuala P. Costo: Costo Factura + Costos Directos + Otros Costos =  Costo Full"
        ' YesIva only chooses the wording: when it is True, the sale formula adds the tax and the
        ' label says the tax is included in the price.
        If YesIva = True Then
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia +  " & IVApais.ToString & " = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " Incluido en Precio"
        Else
            Label35.Text = "Formula P. Venta: Costo Full + Ganancia = Precio de Venta"
            lblpciva.Text = IVApais.ToString & " No Incluido en Precio"
        End If

        lblenfact.Text = Mone.ToString
        Label36.Text = "Total " & Mone.ToString
        Label42.Text = "Promedio " & Mone.ToString

        Label45.Text = "Total Venta " & Mone.ToString
        Label46.Text = "Total Promedio " & Mone.ToString

        Call ListarTodas()
        Call CalcularVmonedas()
        Me.Location = New Point(10, 10)
    End Sub
    ''' <summary>
    ''' Opens the connection and loads every service into MyData. It prints only when at least one
    ''' row comes back and the user confirms the print dialog. The connection is closed on each
    ''' path.
    ''' </summary>
    Private Sub ListadosS()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Only scode, sdescribe, sgarantia, sventa1, sventa2, smedida and siva are printed;
            ' sorting by description sets the order of the listing.
            MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, sventa1, sventa2, sventa3, sventa4, smedida, siva, scmd, ssalidasx, stotalsalidas, shoy, stotalhoy, sgarantia FROM servicios Order By sdescribe ASC"
            MyAdapter.SelectCommand = MyCommand
            Try

                MyAdapter.Fill(MyData)
                ' With no rows, a message is shown and nothing is printed; Exit Sub still runs the
                ' Finally block, which closes the connection.
                If MyData.Rows.Count = 0 Then
                    MsgBox("¡No existen registros para imprimir este listado")
                    Exit Sub
                Else


                    ' Index of the last row, which the page handler uses as its stop test; for 3
                    ' rows it is 2.
                    maximoTotal = MyData.Rows.Count - 1

                    Dim pgSettings As New System.Drawing.Printing.PageSettings

                    Dim PV As New PrintPreviewDialog
                    Dim impresion As New PrintDialog
                    impresion.UseEXDialog = True

                    Try


                        imprimedoc.DefaultPageSettings = pgSettings
                        impresion.Document = imprimedoc
                        Dim result As DialogResult = impresion.ShowDialog()
                        If (result = DialogResult.OK) Then
                            ' Removing the handler before adding it keeps a single subscription,
                            ' so printing again does not draw every page twice.
                            RemoveHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                            AddHandler imprimedoc.PrintPage, AddressOf Imprimirhacer
                            ' StandardPrintController sends the pages without showing the
                            ' page-progress window.
                            imprimedoc.PrintController = New System.Drawing.Printing.StandardPrintController()
                            imprimedoc.Print()
                        End If
                        CN_Close(CoN)
                    Catch ex As Exception
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        CN_Close(CoN)
                    End Try

                End If
            Catch ex As Exception
                MsgBox("No se puede generar el listado, Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
                CN_Close(CoN)
            Finally
                CN_Close(CoN)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Runs once per printed page. It draws the company header and column titles, then prints rows
    ''' from ItemsImpresos until the page holds maxItems rows or the data runs out. At the end it
    ''' sets HasMorePages and resets the counters for the next page or the next job.
    ''' </summary>
    Private Sub Imprimirhacer(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Far
        cory = 20 'Posición vertical
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 12, FontStyle.Bold), Brushes.Blue, 20, cory)
        ' The logo is optional; Using releases the image file as soon as it has been drawn.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\" & "logo.png") Then
            Using logo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\" & "logo.png")
                ev.Graphics.DrawImage(logo, 700, cory, 100, 100) 'Dibujamos una imagen
            End Using
        End If


        cory = cory + 20
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, cory)

        cory = cory + 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory = cory + 10
        ev.Graphics.DrawString(TelEmpresa.ToString, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
        cory = cory + 10
        cory = cory + 20
        ev.Graphics.DrawString("LISTADO GENERAL DE SERVICIOS AL " & Main.lblfecaja.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 20, cory)

        cory = cory + 40
        ev.Graphics.DrawString("Codigo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 10, cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 100, cory)

        ev.Graphics.DrawString("Extras", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 350, cory)

        ev.Graphics.DrawString("Garantia.", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 450, cory)
        ' sf uses far alignment, so the x value given is the right edge of each price column and
        ' the numbers line up on their last digit.
        ev.Graphics.DrawString("Precio 1", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 600, cory, sf)
        ev.Graphics.DrawString("Precio 2", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, cory, sf)
        ev.Graphics.DrawString("Tipo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 720, cory)
        ev.Graphics.DrawString("IVA", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 750, cory)

        cory = cory + 13

        Dim fuente6 As New Font("Arial", 6, FontStyle.Regular)
        Dim fuente7 As New Font("Arial", 7, FontStyle.Regular)
        ' itemsActuales counts rows on the current page, and ItemsImpresos counts rows across all
        ' pages. If maxItems were 50 and there were 120 rows, the pages would hold 50, 50 and 20
        ' rows.
        While itemsActuales <> maxItems
            If ItemsImpresos > maximoTotal Then Exit While

            ev.Graphics.DrawString(Strings.Left(MyData.Rows(ItemsImpresos).Item("scode").ToString, 15), fuente6, Brushes.Black, 10, cory)
            ev.Graphics.DrawString(Strings.Left(MyData.Rows(ItemsImpresos).Item("sdescribe").ToString, 60), fuente7, Brushes.Black, 100, cory)

            ev.Graphics.DrawString(Strings.Left("SERVICIOS", 10), fuente6, Brushes.Black, 350, cory)

            ev.Graphics.DrawString(Strings.Left(MyData.Rows(ItemsImpresos).Item("sgarantia").ToString, 12), fuente7, Brushes.Black, 450, cory)
            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("sventa1").ToString), fuente7, Brushes.Black, 600, cory, sf)
            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("sventa2").ToString), fuente7, Brushes.Black, 700, cory, sf)
            ev.Graphics.DrawString(Reemplazardecimales(MyData.Rows(ItemsImpresos).Item("smedida").ToString), fuente7, Brushes.Black, 720, cory)
            ' The tax code is read as a number with Val, so text that is not numeric becomes 0
            ' before DevTaxNameSTR turns it into a name.
            ev.Graphics.DrawString(Strings.Left(DevTaxNameSTR(CInt(Val(MyData.Rows(ItemsImpresos).Item("siva").ToString))), 10), fuente6, Brushes.Black, 750, cory)

            ItemsImpresos = ItemsImpresos + 1
            itemsActuales = itemsActuales + 1
            cory = cory + 15 'espaciado
        End While
        fuente6.Dispose()
        fuente7.Dispose()

        ' After the last row, both counters go back to 0 so the next print starts from the first
        ' row again. The footer is drawn at the fixed height 1020, whatever cory holds.
        If ItemsImpresos > maximoTotal Then

            cory = cory + 20
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel 1.0.29, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)

            itemsActuales = 0
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else

            ' When rows remain, only the per-page counter and cory are reset. ItemsImpresos keeps
            ' its place, and HasMorePages makes the print system call this handler again for the
            ' next page.
            cory = cory + 20
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
            ev.Graphics.DrawString("Sistemas DordaBex - Hotel 1.0.29, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)


            itemsActuales = 0

            cory = 20
            ev.HasMorePages = True

        End If

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which may cancel it; Dispose only follows when cmdsalvar is
    ''' disabled, the same case in which the close is allowed.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        If cmdsalvar.Enabled = False Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True when a code must be rejected, after showing why. An empty code returns False
    ''' without a message. "SERVICIO" in any letter case is reserved. Any single character from the
    ''' list rejects the code, so "AB#1" fails on '#'.
    ''' </summary>
    Public Function HayErroresCaracteresCodigo(ByVal Bfind As String) As Boolean
        If Bfind = "" Then
            Return False
        Else
            If UCase(Bfind) = "SERVICIO" Then
                MsgBox("¡No se puede crear un producto con este codigo!", vbExclamation, "Código prohibido")
                Return True
            End If
            Dim chars As String() = New String() {"\", "/", "*", "?", "'", """", "<", ">", "|", ":", ";", "!", "#", "$", "&"}
            Dim myVariable1 As Boolean = False
            ' The loop stops at the first forbidden character found, because one match is enough
            ' to reject the code.
            For mycar As Integer = 0 To chars.Length - 1
                Dim myVariable2 As Integer = Bfind.IndexOf(chars(mycar))
                If Not (myVariable2 < 0) Then
                    myVariable1 = True
                    Exit For
                End If
            Next

            If myVariable1 Then
                MsgBox("¡No se permiten estos caracteres especiales en un codigo \ / * ? ' "" < > | : ; ! ? # $ &", vbExclamation, "Use formato estandar alfanumerico")
            End If
            Return myVariable1
        End If


    End Function
End Class
