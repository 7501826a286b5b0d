' Code for a self-service order-and-payment form: on load it sets up the order, search and payment
' grids, then either shows the existing order or covers the screen with a welcome panel.
' MontarPanelMain switches between these two states, and ChangeSizeApariencia enlarges fonts and
' row heights on screens taller than full HD. ChangeSizeApariencia runs before
' LocaliniciaAutoGrid, so sizeItemsGrid is already set when that call is made.
Imports Hotel.ModMain
Imports MySql.Data.MySqlClient
Imports System.Media
Imports System.Drawing.Printing
Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        ' Each time the first tab is entered, the search box starts empty and holds the cursor.
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub

    Sub MontarPanelMain(nx As Boolean)
        If nx = True Then
            ' The second exchange-rate pair is appended after a dash separator.
            Dim mm As String = " - " & Mone.ToString & "/" & Monex2.ToString & Vmonexa2
            ' An empty second currency drops that suffix, so the label shows only the first rate
            ' pair.
            If Monex2.ToString = "" Then mm = ""
            lblTasaCool.Text = "Tasa Cambio " & Mone.ToString & "/" & Monex1.ToString & Vmonexa1 & mm
            PnlWelcome.Visible = True
            PnlWelcome.Dock = DockStyle.Fill
            TlMain.Dock = DockStyle.Fill
            ' The main table is disabled while the welcome overlay is visible, so only the overlay
            ' responds to input.
            TblMainAll.Enabled = False
            Timer3.Enabled = True
            ' The welcome state also calls NuevoCliente and returns to the first tab.
            NuevoCliente()
            TabMain.SelectTab(0)
        Else
            PnlWelcome.Visible = False
            TblMainAll.Enabled = True
            Timer3.Enabled = False
            TxtSearch.Focus()
        End If
    End Sub

    Private Sub AutoPagoPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IiniciaConfigPublicity()
        IniciarGridPedido()
        IniciarGridBusqueda()
        ConfiguraGridPagos(DbPagos)
        ComprobarEnusoResturantes()
        lbladd.BackColor = MyColorDordaBex
        ' And evaluates both sides; Val returns 0 for non-numeric text, so a label of "abc" or "0"
        ' leads to the welcome panel even when the grid has rows.
        If db1.RowCount > 0 And Val(lblPedido.Text) > 0 Then
            MontarPanelMain(False)
            TxtSearch.Focus()
        Else
            MontarPanelMain(True)
            Timer1.Interval = 2000
        End If
        ChangeSizeApariencia()
        LocaliniciaAutoGrid()
    End Sub

    Sub ChangeSizeApariencia()
        Dim cw As Integer = Me.Width
        Dim ch As Integer = Me.Height
        Dim tw As Integer = 1920
        Dim th As Integer = 1080
        lblResoluc.Text = "Resolución de Pantalla - Ancho: " & cw & " x Alto: " & ch
        ' The test is strict and checks only height: a form 1200 high is enlarged, one exactly
        ' 1080 high keeps the designer sizes.
        If ch > th Then

            '***** aumento de grafica del pagina completa
            TableAllP.RowStyles.Item(0).Height = 120
            TblMainAll.RowStyles.Item(0).Height = 100

            '******** parte cliente
            lblCustomer.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            ' These labels take lblCustomer's family and style, which the line above has already
            ' rebuilt at size 30.
            lblCountIn.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblBusqueda.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblPagar.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblDescartar.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            TblCustomers.RowStyles.Item(0).Height = 30
            TblCustomers.RowStyles.Item(1).Height = 40
            TblCustomers.RowStyles.Item(2).Height = 30

            '*******parte tabla principal boton mas y menos /cantidad y precio total
            tbl1.RowStyles.Item(0).Height = 400
            tbl1.RowStyles.Item(3).Height = 150
            tbl1.Font = New Font(tbl1.Font.FontFamily, 20, tbl1.Font.Style)
            TlAdd.Font = New Font(TlAdd.Font.FontFamily, 20, TlAdd.Font.Style)
            sizeItemsGrid = 90
            lblPrecioFin.Font = New Font(lblPrecioFin.Font.FontFamily, 22, lblPrecioFin.Font.Style)

            '********parte total de plato y descripcion y sevicios

            LblTotalMain.Font = New Font(LblTotalMain.Font.FontFamily, 40, LblTotalMain.Font.Style)
            lblTotalMainDiv.Font = New Font(lblTotalMainDiv.Font.FontFamily, 40, lblTotalMainDiv.Font.Style)
            Tbl5.RowStyles.Item(0).Height = 50
            ' These later assignments replace the 400 and 150 set above, so tbl1 ends with rows of
            ' 300 and 120.
            tbl1.RowStyles.Item(0).Height = 300
            tbl1.RowStyles.Item(3).Height = 120

            '*******Proceso de buscar

            tblBUsqueda.RowStyles.Item(0).Height = 120
            tblBUsqueda.RowStyles.Item(2).Height = 15

            'tablepagos

            BtnFacturar.Font = New Font(BtnFacturar.Font.FontFamily, 40, BtnFacturar.Font.Style)
            TbPay.RowStyles.Item(3).Height = 150
            TblPagos.RowStyles.Item(0).Height = 120
            BtnAddMedios.Font = New Font(BtnAddMedios.Font.FontFamily, 20, BtnAddMedios.Font.Style)
        End If

    End Sub

End Class
