' Lists the waiters stored in the MySQL table mesoneros in the grid db1, with summed commission,
' service and sales totals, and edits one record at a time on a second tab. Cargar_vendedores
' fills the grid. A double click or Enter on a row calls Laccion1, which uses FindVende to load
' that row into the shared MyData table and LimpiarCtrl(True) to copy it into the controls. New
' and Edit set Esnuevo to 1 or 2 and unlock the fields with BloquearF(False); TLSave then inserts
' or updates, relocks and reloads. An enabled TlSave marks an entry in progress and blocks
' closing, printing and the period actions.
Imports MySql.Data.MySqlClient

Public Class mesoneros
    ''' <summary>
    ''' Entry mode read by TLSave: 0 when idle, 1 while a new waiter is being entered, 2 while the
    ''' loaded one is being edited.
    ''' </summary>
    Dim Esnuevo As Integer
    ''' <summary>
    ''' slrow is the grid row index recorded by the last click and is the row a double click opens;
    ''' cory is the running vertical drawing position shared by both print handlers.
    ''' </summary>
    Dim slrow As Integer, cory As Integer, corx As Integer
    ''' <summary>
    ''' Pagination state for VendeLista1: itemsActuales counts rows on the current page, maxItems
    ''' caps them, ItemsImpresos is the next grid row to print across pages, and maximoTotal is the
    ''' last grid index. ImprimirToolStripMenuItem_Click must reset all four before each job.
    ''' </summary>
    Dim itemsActuales As Integer, maxItems As Integer, ItemsImpresos As Integer, maximoTotal As Integer
    Private Sub Vendedores_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While Save is enabled a new or edited record is pending, so the close is cancelled until
        ' the user saves or cancels.
        If TlSave.Enabled = True Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub Vendedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is loaded first; every total label then gets the currency text Mone appended.
        Cargar_vendedores()
        Label1.Text = "Total Anterior " & Mone.ToString
        Label8.Text = "Total Acumulado " & Mone.ToString
        Label21.Text = "Monto Total Vendido " & Mone.ToString
        Label22.Text = "Monto Total Servicio " & Mone.ToString
        lb1.Text = "Comisión acumulada " & Mone.ToString
        lb2.Text = "Servicio acumulado " & Mone.ToString
        lb3.Text = "Total Vendido " & Mone.ToString

        Label27.Text = "Monto Total Vendido " & Mone.ToString
        Label25.Text = "Monto Total Servicio " & Mone.ToString
        Me.Text = MesoneroName.ToString & ",Acumulados y Configuraciones"
        LblTitular.Text = MesoneroName.ToString & " y Comisiones"

        ' The four counters cannot exceed the configured MaxMesas and MaxBarras limits, which also
        ' bound the values FindVende can load into them.
        nu1.Maximum = MaxMesas
        nu2.Maximum = MaxMesas
        nu3.Maximum = MaxBarras
        nu4.Maximum = MaxBarras
        If MaxMesas = 0 Then
            nu1.Maximum = 0
            nu2.Maximum = 0
        End If
        If MaxBarras = 0 Then
            nu3.Maximum = 0
            nu4.Maximum = 0
        End If

        Me.Location = New Point(4, 5)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Same guard as the FormClosing handler: exit is ignored while an entry is pending.
        If TlSave.Enabled = True Then Return

        Dispose()
        Close()
    End Sub

    ''' <summary>
    ''' With False it blanks every field and disables the record-specific buttons. With True it
    ''' copies row 0 of MyData, so FindVende must have filled MyData with the chosen waiter just
    ''' before.
    ''' </summary>
    Private Sub LimpiarCtrl(truep As Boolean)
        If truep = False Then
            txtvendedor.Clear()
            txtrif.Clear()
            txtarea.Clear()
            TxtID.Text = 0
            txtacces.Clear()
            lblcomision.Text = 0
            lblcomision2.Text = 0
            lblonce.Text = 0
            lbldoce.Text = 0
            lbltrece.Text = 0
            lblcatorce.Text = 0
            lblfecha1.Text = ""
            lblfecha2.Text = ""
            lblfechahoy.Text = ""
            chklider.CheckState = CheckState.Unchecked
            txtpr.Text = 0
            nu1.Value = 0
            nu2.Value = 0
            nu3.Value = 0
            nu4.Value = 0
            TlEdit.Enabled = False
            TlKill.Enabled = False
            TlCapturarHuella.Enabled = False
        Else
            Dim vporcent As Double, verror As String, vcalculo As Double
            ' vporcent is converted implicitly from text to Double, so a non-numeric value raises
            ' an exception, which the Try in FindVende catches.
            vporcent = MyData.Rows(0).Item("vporcent").ToString
            ' The displayed commission is vdoce times vporcent / 100, rounded by My_Formati with
            ' decTot, e.g. vdoce 2000 at 5 % gives 100. Here vdoce has no IsNumeric check, so a
            ' NULL sales total throws inside FindVende's Try.
            vcalculo = My_Formati(MyData.Rows(0).Item("vdoce").ToString * vporcent / 100, decTot, 0)
            txtvendedor.Text = MyData.Rows(0).Item("vnombre").ToString
            txtrif.Text = MyData.Rows(0).Item("vrif").ToString
            txtarea.Text = MyData.Rows(0).Item("varea").ToString
            TxtID.Text = MyData.Rows(0).Item("vid").ToString
            txtacces.Text = MyData.Rows(0).Item("vcode").ToString
            lblonce.Text = My_Formati(MyData.Rows(0).Item("vonce").ToString, decTot, 1)
            lbldoce.Text = My_Formati(MyData.Rows(0).Item("vdoce").ToString, decTot, 1)
            lblcomision.Text = vcalculo
            ' vcom1 drives the checkbox directly: 0 gives Unchecked and 1 gives Checked. Anything
            ' above 1 is forced to Unchecked so it never becomes the Indeterminate state 2.
            If Val(MyData.Rows(0).Item("vcom1").ToString) > 1 Then
                chklider.CheckState = CheckState.Unchecked
            Else
                chklider.CheckState = Val(MyData.Rows(0).Item("vcom1").ToString)
            End If
            ' vtrece, vcatorce and vcom2 are shown only when numeric; otherwise the labels keep
            ' the 0 written by the LimpiarCtrl(False) call that FindVende makes first.
            verror = MyData.Rows(0).Item("vtrece").ToString
            If IsNumeric(verror) Then
                lbltrece.Text = My_Formati(verror, decTot, 1)
            End If
            verror = MyData.Rows(0).Item("vcatorce").ToString
            If IsNumeric(verror) Then
                lblcatorce.Text = My_Formati(verror, decTot, 1)
            End If
            verror = MyData.Rows(0).Item("vcom2").ToString
            If IsNumeric(verror) Then
                lblcomision2.Text = My_Formati(verror, decTot, 1)
            End If

            ' The three dates are stored as year-month-day strings and converted to the display
            ' format.
            lblfecha1.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("vfecha1").ToString)
            lblfecha2.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("vfecha2").ToString)
            lblfechahoy.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("vregistro").ToString)

            ' NumericUpDown.Value throws if the stored value lies outside the control's Minimum to
            ' Maximum range; FindVende's Try absorbs that and returns False.
            nu1.Value = Val(MyData.Rows(0).Item("mb1").ToString)
            nu2.Value = Val(MyData.Rows(0).Item("mb2").ToString)
            nu3.Value = Val(MyData.Rows(0).Item("mb3").ToString)
            nu4.Value = Val(MyData.Rows(0).Item("mb4").ToString)

            ' Setting txtpr.Text fires txtpr_TextChanged, which turns non-numeric text into 0.
            txtpr.Text = vporcent
            TlEdit.Enabled = True
            TlKill.Enabled = True
            TlCapturarHuella.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' True locks the text fields, enables the grid and disables Save, Cancel, both group boxes and
    ''' the checkbox. False reverses this, so the grid and Save are never enabled together. The
    ''' group boxes unlock, and their counter limits are refreshed, only when ObligaMes is True.
    ''' </summary>
    Private Sub BloquearF(truep As Boolean)
        txtrif.ReadOnly = truep
        txtarea.ReadOnly = truep
        txtvendedor.ReadOnly = truep

        txtpr.ReadOnly = truep
        txtacces.ReadOnly = truep

        If truep = True Then
            TlSave.Enabled = False
            TlCancel.Enabled = False
            db1.Enabled = True
            gpb1.Enabled = False
            gpb2.Enabled = False
            chklider.Enabled = False
        Else

            If ObligaMes = True Then
                gpb1.Enabled = True
                gpb2.Enabled = True
                nu1.Maximum = MaxMesas
                nu2.Maximum = MaxMesas
                nu3.Maximum = MaxBarras
                nu4.Maximum = MaxBarras
            End If

            chklider.Enabled = True
            TlSave.Enabled = True
            TlCancel.Enabled = True
            db1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid columns, reads every waiter ordered by name, adds one row per record and
    ''' writes the column sums and the row count into Ltot1, Ltot2, Ltot3 and Ltot5.
    ''' </summary>
    Private Sub Cargar_vendedores()

        db1.Columns.Clear()
        db1.Rows.Clear()

        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre")
        ' The third column is headed with the IDpais text and holds vrif.
        db1.Columns.Add(2, IDpais.ToString)
        db1.Columns.Add(3, "Porcentaje %")
        db1.Columns.Add(4, "Comision acumulada " & Mone.ToString)
        db1.Columns.Add(5, "Servicio acumulado " & Mone.ToString)
        db1.Columns.Add(6, "Total Vendido " & Mone.ToString)

        db1.Columns(0).Width = 50
        db1.Columns(1).Width = 220

        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' If the connection fails the grid keeps only its headers and the total labels keep their
        ' previous text.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from mesoneros order by vnombre asc;"
        MyAdapter.SelectCommand = MyCommand
        ' verrorCont counts vonce and vdoce cells that are not numeric, for example NULL, whose
        ' ToString is an empty string.
        Dim Currow As Integer, totspeed As Double, totspeed3 As Double, totspeed4 As Double, verrorCont As Byte = 0
        Try
            db1.Rows.Clear()
            Ltot1.Text = My_Formati(0, decTot, 1)
            Ltot2.Text = My_Formati(0, decTot, 1)
            Ltot3.Text = My_Formati(0, decTot, 1)
            Ltot5.Text = 0
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For Currow = 0 To MyData.Rows.Count - 1
                    Dim vporcent As Double, vcalculo As Double, vemitido As Double, vtotal As Double
                    ' A non-numeric vporcent throws here; the Catch then closes the connection and
                    ' runs VerificarNull.
                    vporcent = MyData.Rows(Currow).Item("vporcent").ToString
                    vcalculo = 0
                    vemitido = 0
                    vtotal = 0
                    ' A non-numeric vonce stays 0 in the row and its sum, and is counted so
                    ' VerificarNull repairs it after the loop.
                    If IsNumeric(MyData.Rows(Currow).Item("vonce").ToString) Then
                        vemitido = MyData.Rows(Currow).Item("vonce").ToString
                    Else
                        verrorCont = verrorCont + 1
                    End If

                    If IsNumeric(MyData.Rows(Currow).Item("vdoce").ToString) Then
                        vtotal = MyData.Rows(Currow).Item("vdoce").ToString
                    Else
                        verrorCont = verrorCont + 1
                    End If
                    ' The grid commission is vdoce times vporcent / 100 and stays 0 unless vdoce
                    ' is positive, e.g. vdoce 1500 at 10 % gives 150.
                    If vtotal > 0 Then
                        vcalculo = My_Formati(vtotal * vporcent / 100, decTot, 0)
                    End If
                    ' Grid order is id, name, vrif, percentage, computed commission, vonce as
                    ' service accumulated, and vdoce as total sold.
                    db1.Rows.Add(MyData.Rows(Currow).Item("vid").ToString, MyData.Rows(Currow).Item("vnombre").ToString, MyData.Rows(Currow).Item("vrif").ToString, My_Formati(vporcent, decTot, 1), My_Formati(vcalculo, decTot, 1), My_Formati(vemitido, decTot, 1), My_Formati(vtotal, decTot, 1))
                    totspeed = totspeed + vcalculo
                    totspeed3 = totspeed3 + vemitido
                    totspeed4 = totspeed4 + vtotal
                Next
            End If
            ' The connection is closed before VerificarNull, which issues its own updates through
            ' CrearVarios.
            CN_Close(CoN)
            ' The grid still shows the faulty rows counted as 0; VerificarNull rewrites the NULLs
            ' and asks the user to reopen the module.
            If verrorCont > 0 Then
                VerificarNull()
            End If
            Ltot1.Text = My_Formati(totspeed, decTot, 1)
            Ltot2.Text = My_Formati(totspeed3, decTot, 1)
            Ltot3.Text = My_Formati(totspeed4, decTot, 1)
            Ltot5.Text = db1.RowCount
        Catch ex As Exception
            CN_Close(CoN)
            VerificarNull()
        End Try
    End Sub

    ''' <summary>
    ''' Sets vonce and vdoce to 0 wherever they are NULL across the whole table, then shows a
    ''' message. It does not reload the grid.
    ''' </summary>
    Sub VerificarNull()
        CrearVarios("UPDATE mesoneros SET vonce=0 where vonce is NULL;", 0)
        CrearVarios("UPDATE mesoneros SET vdoce=0 where vdoce is NULL;", 0)
        MsgBox("Ocurrrio un error al cargar los registros, por favor ingrese de nuevo a este módulo", MsgBoxStyle.Information, "Error al recuperar listados")
    End Sub
    ''' <summary>
    ''' Returns False for id 0, a failed connection, an exception or no matching row. The controls
    ''' are cleared first, so any failure leaves a blank form. On True, MyData holds the row and
    ''' LimpiarCtrl(True) has filled the controls.
    ''' </summary>
    Public Function FindVende(Bfind As Integer) As Boolean
        If Bfind = 0 Then Return False
        LimpiarCtrl(False)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Bfind is an Integer, so only a number is appended to the query text.
        MyCommand.CommandText = "select vid,vnombre,vrif,varea,vregistro,vfecha1,vfecha2,vcom1,vcom2,vporcent,vonce,vdoce,vtrece,vcatorce,vcode,mb1,mb2,mb3,mb4 from mesoneros where vid=" & Bfind
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim rowExist As Boolean = False
            If MyData.Rows.Count > 0 Then
                LimpiarCtrl(True)
                rowExist = True
            End If
            CN_Close(CoN)

            Return rowExist
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub txtvendedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtvendedor.KeyPress
        ' Enter moves focus through the entry order txtrif, txtvendedor, txtarea, txtpr and
        ' txtacces; txtrif is where New and Edit place the cursor.
        If e.KeyChar = ChrW(13) Then
            txtarea.Focus()
        End If
    End Sub

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtvendedor.Focus()
        End If
    End Sub

    Private Sub txtarea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtarea.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtpr.Focus()
        End If
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        ' Remembers the clicked row so the double-click handler knows which waiter to open.
        If db1.CurrentRow Is Nothing Then Return
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' Uses slrow from the preceding click rather than CurrentRow.
        If db1.Rows.Count = 0 Then Return
        Laccion1(db1.Item(0, slrow).Value)
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = ChrW(13) Then
            If db1.Rows.Count = 0 Then Return
            If db1.CurrentRow Is Nothing Then Return
            ' The Enter key opens the row under the cursor directly, without relying on slrow.
            Laccion1(db1.Item(0, db1.CurrentRow.Index).Value)
        End If
    End Sub
    ''' <summary>
    ''' Clears the period's accumulated totals without printing a receipt, after the same checks
    ''' used by the pay action.
    ''' </summary>
    Private Sub FinalizarPeriodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinalizarPeriodoToolStripMenuItem.Click
        If TlSave.Enabled = True Then Return
        If Val(TxtID.Text) = 0 Then Return
        If lblcomision.Text = 0 Then
            MsgBox("¡No existen Acumulado que finalizar!", MsgBoxStyle.Exclamation, "Comisiones")
            Return
        End If
        Dim truak As Short
        ' MsgBox returns a MsgBoxResult, and vbNo stops the action.
        truak = MsgBox("¿Desea Eliminar el total Acumulado de este vendedor?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Total acumuladas")
        If truak = vbNo Then Return
        ' HRespA is reset before Seguro, so only a True set during Seguro(58) lets the action
        ' continue.
        HRespA = False
        Seguro(58, "")
        If HRespA = False Then Return
        If FinalizarLaComision(Val(TxtID.Text)) = True Then
            MsgBox("Cambios realizados Satisfactoriamente", MsgBoxStyle.Information, "Cambios realizados")
        Else
            MsgBox("Imposible realizar los cambios solicitados", MsgBoxStyle.Exclamation, "Cambios realizados")
        End If
    End Sub
    ''' <summary>
    ''' Writes the commission shown in lblcomision into vcom2, stamps vfecha2 with the date in
    ''' Main.lblfecaja and zeroes vonce and vdoce. It then reloads the record and the grid, so the
    ''' label drops to 0. Example: a label of 150 stores vcom2 = 150 and, with vdoce now 0, the
    ''' recomputed commission is 0. It reads lblcomision, so the same waiter must be loaded.
    ''' </summary>
    Friend Function FinalizarLaComision(miid As Integer) As Boolean
        If miid = 0 Then Return False

        If CrearVarios("UPDATE mesoneros SET vcom2=" & PrepararMontosDBLparaDB(lblcomision.Text) & ",vfecha2='" & FechaFormatedYMD(Main.lblfecaja.Text) & "',vonce=0,vdoce=0 WHERE vid=" & miid, 0) = True Then
            FindVende(miid)
            Cargar_vendedores()
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Loads the waiter and switches to the detail tab (index 1). bfind is converted implicitly to
    ''' FindVende's Integer parameter, and no result is assigned, so the function returns False.
    ''' </summary>
    Private Function Laccion1(bfind As String) As Boolean
        FindVende(bfind)
        TabControl1.SelectTab(1)
    End Function
    ''' <summary>
    ''' PrintDocument calls this once per page. It draws the company header and column titles, then
    ''' grid rows until the page or the grid runs out. Because the loop tests itemsActuales &lt;=
    ''' maxItems, a page holds maxItems + 1 rows. With 100 rows and maxItems 40, pages carry rows
    ''' 0–40, 41–81 and 82–99.
    ''' </summary>
    Private Sub VendeLista1(sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        'REDACTAMOS EL ARCHIVO
        Dim formato As New System.Drawing.StringFormat
        formato.Alignment = StringAlignment.Far
        cory = 20
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 12, FontStyle.Bold), Brushes.Blue, 20, cory)
        ' The logo is drawn only if the file exists, and Using disposes the Image so the file is
        ' not left open.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
            Using logo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logo, 700, cory, 100, 100)
            End Using
        End If
        cory += 20
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 8), Brushes.Black, 20, cory)
        cory += 20
        ev.Graphics.DrawString(DirEmpresa.ToString, New Font("Arial", 7), Brushes.Black, 20, cory)
        cory += 10
        ev.Graphics.DrawString(TelEmpresa.ToString, New Font("Arial", 7), Brushes.Black, 20, cory)
        cory += 10
        cory += 20
        ev.Graphics.DrawString("LISTA DE MESONEROS Y TOTALES ACUMULADOS ", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 20, cory)
        ev.Graphics.DrawString(Main.lblfecaja.Text, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 600, cory)
        cory += 40
        ev.Graphics.DrawString("ID", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 20, cory)
        ev.Graphics.DrawString("NOMBRE", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 50, cory)
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 280, cory)
        ' formato right-aligns these titles and the amounts below, so their x positions are right
        ' edges.
        ev.Graphics.DrawString("PORCENTAJE", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 500, cory, formato)
        ev.Graphics.DrawString("COMISION", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 600, cory, formato)
        ev.Graphics.DrawString("SERVICIO", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, cory, formato)
        ev.Graphics.DrawString("TOTAL VENDIDO", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 800, cory, formato)

        cory += 20

        Do While itemsActuales <= maxItems And ItemsImpresos <= maximoTotal

            ' Strings.Left trims id, name and vrif to 10, 80 and 18 characters to keep them inside
            ' their columns.
            ev.Graphics.DrawString(Strings.Left(db1.Item(0, ItemsImpresos).Value, 10), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, cory)
            ev.Graphics.DrawString(Strings.Left(db1.Item(1, ItemsImpresos).Value, 80), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 50, cory)
            ev.Graphics.DrawString(Strings.Left(db1.Item(2, ItemsImpresos).Value, 18), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 280, cory)

            ev.Graphics.DrawString(db1.Item(3, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 500, cory, formato)
            ev.Graphics.DrawString(db1.Item(4, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 600, cory, formato)
            ev.Graphics.DrawString(db1.Item(5, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 700, cory, formato)
            ev.Graphics.DrawString(db1.Item(6, ItemsImpresos).Value, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 800, cory, formato)
            ItemsImpresos += 1
            itemsActuales += 1
            cory += 15
        Loop
        ' After the last grid row the counters are reset so the next job starts at row 0.
        ' Otherwise HasMorePages makes PrintDocument call again, and printing continues from
        ' ItemsImpresos with only the page counter reset.
        If ItemsImpresos > maximoTotal Then
            ev.Graphics.DrawString("DordaBex Restaurant - Sistemas DordaBex -, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)
            ItemsImpresos = 0
            itemsActuales = 0
            cory = 20
            ev.HasMorePages = False
        Else
            cory += 20
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, cory)
            ev.Graphics.DrawString("DordaBex Restaurant - Sistemas DordaBex -, Impreso el " & Today.Date, New Font("Arial", 7, FontStyle.Regular), Brushes.Black, 20, 1020)
            itemsActuales = 0
            cory = 20
            ev.HasMorePages = True

        End If


    End Sub
    ''' <summary>
    ''' Prints one access card for the loaded waiter: a frame, company name and id, logo, waiter id
    ''' and name, and the barcode image that CodigosBarraAll builds from txtacces.
    ''' </summary>
    Private Sub ecard_Smart(sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


        Dim formato As New System.Drawing.StringFormat
        formato.Alignment = StringAlignment.Far
        cory = 20
        ' The top edge and both sides start at y 20; the sides run 300 units down to y 320, where
        ' the bottom edge is drawn.
        ev.Graphics.DrawLine(Pens.Black, 10, cory, 200, cory)
        ev.Graphics.DrawLine(Pens.Black, 10, cory, 10, cory + 300)
        ev.Graphics.DrawLine(Pens.Black, 200, cory, 200, cory + 300)
        cory += 10
        ev.Graphics.DrawString(NombreEmpresa.ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Blue, 20, cory)
        cory += 10
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, cory)
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
            Using logo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logo, 50, cory + 20, 100, 100)
            End Using
        End If
        cory += 140
        ev.Graphics.DrawString("ID", New Font("Arial", 10, FontStyle.Regular), Brushes.Black, 20, cory)
        ev.Graphics.DrawString(TxtID.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 50, cory)
        cory += 15
        ev.Graphics.DrawString("Nombre: ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, cory)
        cory += 15
        ev.Graphics.DrawString(txtvendedor.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, cory)
        cory += 20
        Dim bcodigo As New CodigosBarraAll
        'CODIGO DE BARRAS
        ev.Graphics.DrawImage(bcodigo.ReturnCodeBarCode128(txtacces.Text, False), 20, cory)

        ev.Graphics.DrawLine(Pens.Black, 10, 320, 200, 320)

        cory = 20
        ev.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Exports the grid through ExportarReporteS using line breaks and tab separators for either
    ''' chosen extension. Exceptions are swallowed with no message.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Return
        Dim SaveD As New SaveFileDialog
        SaveD.Title = "Exportar Informe "
        SaveD.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveD.ShowDialog() = DialogResult.OK Then
                If ExportarReporteS(db1, "LISTADO DE MESONEROS ", SaveD.FileName, vbNewLine, vbTab, True) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation and for permission 58, as the clear action does, then prints the
    ''' receipt through RecibosGenerales and closes the period with FinalizarLaComision, which
    ''' zeroes vonce and vdoce.
    ''' </summary>
    Private Sub PagarComisiónAcumuladaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagarComisiónAcumuladaToolStripMenuItem.Click
        If TlSave.Enabled = True Then Return
        If Val(TxtID.Text) = 0 Then Return
        If lblcomision.Text = 0 Then
            MsgBox("¡No existen Acumulado que finalizar!", MsgBoxStyle.Exclamation, "Comisiones")
            Return
        End If
        Dim truak As Short
        truak = MsgBox("¿Desea pagar y finalizar el total Acumulado de este vendedor?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Total acumuladas")
        If truak = vbNo Then Return
        HRespA = False
        Seguro(58, "")
        If HRespA = False Then Return
        Dim vcomision As Double
        vcomision = 0
        ' Both vcomision and vsubtotal are taken from the displayed commission, and are left at 0
        ' if it is not numeric.
        If IsNumeric(lblcomision.Text) Then vcomision = lblcomision.Text
        Dim vpteser As Double
        vpteser = 0
        If IsNumeric(0) Then vpteser = 0
        Dim vsubtotal As Double
        vsubtotal = 0
        If IsNumeric(lblcomision.Text) Then vsubtotal = lblcomision.Text
        Dim vtotal As Double
        vtotal = vcomision - (vpteser + vsubtotal)
        If vtotal < 0 Then vtotal = 0

        Dim tipodato As String = "COMISIONES DE VENTA", vNombre As String = txtvendedor.Text, vrif As String = txtrif.Text
        Dim RecGen As New ReciboDatosInlude("0", tipodato, vNombre,
                                vrif, Val(TxtID.Text),
                 lblfecha1.Text, lblfecha1.Text, PrepararFormatoTimeFree(Main.LblHora.Text), "0", "N/A", "N/A",
                My_Formati(vcomision, decTot, 1), My_Formati(vpteser, decTot, 1), My_Formati(vtotal, decTot, 1),
                DevMonedaValorcambioDeCobroDBL(Monex1.ToString),
                Mone.ToString, My_Formati(vsubtotal, decTot, 1), "N/A", "", "")
        ' The receipt is issued before FinalizarLaComision runs, while lblcomision still holds the
        ' amount being paid, which is the value FinalizarLaComision stores in vcom2.
        RecibosGenerales(0, RecGen)
        RecGen = Nothing
        ' TxtID.Text is converted implicitly to the Integer id.
        FinalizarLaComision(TxtID.Text)
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        If TlSave.Enabled = True Then Return
        If db1.Rows.Count < 1 Then Return
        ' All pagination fields are reset here before every job: 40 means 41 rows per page, and
        ' maximoTotal is the last grid index.
        maxItems = 40
        ItemsImpresos = 0
        maximoTotal = db1.Rows.Count - 1
        itemsActuales = 0
        Dim configPagina As New System.Drawing.Printing.PageSettings
        Dim Dialog As New System.Windows.Forms.PrintDialog
        ' A new PrintDocument is created for each job, so VendeLista1 is attached once per
        ' document. StandardPrintController prints without the progress dialog.
        Dim Imprimir As New System.Drawing.Printing.PrintDocument
        Try
            With Dialog
                Imprimir.DefaultPageSettings = configPagina
                .Document = Imprimir
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    AddHandler Imprimir.PrintPage, AddressOf VendeLista1
                    Imprimir.PrintController = New System.Drawing.Printing.StandardPrintController
                    Imprimir.Print()
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mesoneros_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub

    Private Sub txtpr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr.KeyPress
        ' A typed period or comma is replaced by the character code Cambiadecimales returns. Only
        ' digits, backspace, Enter, comma and period pass; any other key becomes Chr(0) and is
        ' discarded.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = ChrW(13) Then
            txtacces.Focus()
        End If
    End Sub

    Private Sub txtpr_TextChanged(sender As Object, e As EventArgs) Handles txtpr.TextChanged
        ' Non-numeric text, including an emptied box, becomes "0". The assignment fires this
        ' handler once more with numeric text, so it does not loop.
        If IsNumeric(txtpr.Text) = False Then txtpr.Text = 0
        txtpr.Focus()


    End Sub

    Private Sub CrearTarjetaDeAccesoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrearTarjetaDeAccesoToolStripMenuItem.Click
        If TlSave.Enabled = True Then Return
        If Val(TxtID.Text) = 0 Then Return
        ' A card needs an access code to encode.
        If txtacces.Text = "" Then
            MsgBox("¡No existen datos en la tarjeta de acceso!", MsgBoxStyle.Exclamation, "Tarjeta en Blanco")
            Return
        End If
        Dim truak As Short
        truak = MsgBox("¿Desea imprimir una tarjeta para acceso?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Tarjeta de acceso")
        If truak = vbNo Then Return
        Dim configPagina As New System.Drawing.Printing.PageSettings
        Dim Dialog As New System.Windows.Forms.PrintDialog
        Dim Imprimir As New System.Drawing.Printing.PrintDocument
        Try
            With Dialog
                Imprimir.DefaultPageSettings = configPagina
                .Document = Imprimir
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    AddHandler Imprimir.PrintPage, AddressOf ecard_Smart
                    Imprimir.PrintController = New System.Drawing.Printing.StandardPrintController
                    Imprimir.Print()
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only digits, backspace and Enter are accepted. Pasted text does not pass through KeyPress,
    ''' which is why TLSave checks IsNumeric again.
    ''' </summary>
    Private Sub txtacces_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtacces.KeyPress
        Select Case e.KeyChar
            Case "0" To "9", ChrW(8)
            Case ChrW(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub



    ''' <summary>
    ''' Starts a new entry: unlocks the fields, shows the detail tab, blanks it and sets Esnuevo to
    ''' 1. The clear comes after BloquearF because it also disables the record buttons.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles mnunuevo.Click
        If TlSave.Enabled = True Then Return
        BloquearF(False)
        TabControl1.SelectTab(1)
        LimpiarCtrl(False)
        Esnuevo = 1
        TlSave.Enabled = True
        TlCancel.Enabled = True
        mnunuevo.Enabled = False
        TlEdit.Enabled = False
        TlKill.Enabled = False
        TlCapturarHuella.Enabled = False
        txtrif.Focus()
    End Sub

    Private Sub TlCapturarHuella_Click(sender As Object, e As EventArgs) Handles TlCapturarHuella.Click
        If TlSave.Enabled = True Then Return
        If Val(TxtID.Text) = 0 Then Return
        ' Enrollment requires a configured fingerprint reader type in HuellasTipo.
        If HuellasTipo.ToString = "" Or HuellasTipo.ToString = "No Definido" Then
            MsgBox("¡No hay lector de huellas instalado para incluir las huellas de los mesoneros!", MsgBoxStyle.Exclamation, "Lector de huella no seleccionado")
            Return
        End If
        ' The action code, section caption and waiter id are handed to HuellaEnroll through its
        ' controls before it opens as a modal dialog.
        HuellaEnroll.LblAccion.Text = "1"

        HuellaEnroll.Label3.Text = "Mesoneros"
        HuellaEnroll.LblID.Text = Val(TxtID.Text)
        HuellaEnroll.ShowDialog()
    End Sub
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        ' The toolbar buttons reuse the menu handlers through PerformClick, so the same guards
        ' apply.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ExportarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Tlprint_Click(sender As Object, e As EventArgs) Handles Tlprint.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Edits the loaded waiter in place; the fields keep their values and Esnuevo becomes 2.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        If TlSave.Enabled = True Then Return
        If txtvendedor.Text = "" Then Return
        BloquearF(False)
        TabControl1.SelectTab(1)
        Esnuevo = 2
        TlSave.Enabled = True
        TlCancel.Enabled = True
        mnunuevo.Enabled = False
        TlEdit.Enabled = False
        TlKill.Enabled = False
        TlCapturarHuella.Enabled = False
        txtrif.Focus()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles TlKill.Click
        If txtvendedor.Text = "" Then Return
        If TlSave.Enabled = True Then Return
        Dim truak As String
        ' MsgBox returns 7 for No, which ends the delete.
        truak = MsgBox("¿Desea Eliminar este Mesonero?" & vbCrLf & Strings.Left(txtvendedor.Text, 30) & "...", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Mesonero")
        If truak = 7 Then Return
        HRespA = False
        ' Deletion requires permission 48 from Seguro. HRespA is reset first, so only a True set
        ' during that call deletes.
        Seguro(48, "")
        If HRespA = True Then
            If CrearVarios("DELETE FROM mesoneros where vid ='" & Val(TxtID.Text) & "'", 0) Then
                MsgBox("¡Mesonero Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Mesonero")
                Cargar_vendedores()
            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
            End If
        End If
        ' The record buttons are disabled whatever the outcome, including a refused permission.
        TlEdit.Enabled = False
        TlKill.Enabled = False
        TlCapturarHuella.Enabled = False
    End Sub

    Private Sub TLSave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        ' Validation order is name, vrif, percentage numeric and at most 100, then access code
        ' numeric. The first failure focuses its field and keeps the form in entry mode.
        If txtvendedor.Text = "" Then
            MsgBox("¡Falta el Nombre del Mesonero!", MsgBoxStyle.Exclamation, "Mesoneros")
            txtvendedor.Focus()
            Return
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Falta el " + IDpais.ToString + " del Mesoneros!", MsgBoxStyle.Exclamation, "Mesoneros")
            txtrif.Focus()
            Return
        End If
        If IsNumeric(txtpr.Text) = False Then
            MsgBox("¡El porcentaje debe ser un valor numérico!", MsgBoxStyle.Exclamation, "Mesoneros")
            txtpr.Focus()
            Return
        End If
        ' The text is converted to a number for this comparison; it is known to be numeric from
        ' the check above.
        If txtpr.Text > 100 Then
            MsgBox("¡El porcentaje no puede ser Mayor a 100 %!", MsgBoxStyle.Exclamation, "Mesoneros")
            txtpr.Focus()
            Return
        End If
        If IsNumeric(txtacces.Text) = False Then
            MsgBox("¡La tarjeta de acceso debe ser solo Numeros!", MsgBoxStyle.Exclamation, "Mesoneros")
            txtacces.Focus()
            Return
        End If
        If Esnuevo = 1 Then
            ' The insert stores the uppercased name cut to 70 characters, the uppercased area,
            ' vcom1 from the checkbox state and vregistro from Main.lblfecaja, and starts vcom2,
            ' vonce and vdoce at 0. The percentage is written with the invariant culture, so a
            ' typed 12,5 in a comma culture is sent as 12.5.
            If CrearVarios("INSERT INTO MESONEROS(vnombre,vrif,varea,vcom1,vcom2,
            vregistro,vporcent,vcode,mb1,mb2,mb3,mb4,vonce,vdoce) VALUES ('" & MySqlHelper.EscapeString(Strings.Left(txtvendedor.Text.ToUpper, 70)) & "','" & MySqlHelper.EscapeString(txtrif.Text) & "','" & MySqlHelper.EscapeString(txtarea.Text.ToUpper) & "'," & chklider.CheckState & ",0,
            '" & FechaFormatedYMD(Main.lblfecaja.Text) & "'," & CDbl(txtpr.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(Trim(txtacces.Text)) & "'," & nu1.Value & "," & nu2.Value & "," & nu3.Value & "," & nu4.Value & ",0,0);", 0) Then
                MsgBox("Mesonero creado satisfactoriamente", MsgBoxStyle.Information, "Mesoneros")
            Else
                MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Exclamation, "¡Existe algun valor incorrecto!")
                Return
            End If
            Esnuevo = 0
        ElseIf Esnuevo = 2 Then
            ' The update strips apostrophes from name and vrif, and dots from vrif, before
            ' escaping. It leaves vonce, vdoce and vcom2 alone, so accumulated totals survive an
            ' edit.
            If CrearVarios("UPDATE mesoneros SET vnombre ='" & MySqlHelper.EscapeString(Strings.Left(Replace(txtvendedor.Text.ToUpper, "'", ""), 70)) & "',vrif ='" & MySqlHelper.EscapeString(Replace(Replace(txtrif.Text, ".", ""), "'", "")) & "',varea ='" & MySqlHelper.EscapeString(txtarea.Text.ToUpper) & "',vcom1=" & chklider.CheckState & ",vporcent =" & CDbl(txtpr.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",vcode ='" & MySqlHelper.EscapeString(Trim(txtacces.Text)) & "',mb1 = " & nu1.Value & ",mb2 =" & nu2.Value & ",mb3 =" & nu3.Value & ",mb4 =" & nu4.Value & " where vid=" & Val(TxtID.Text), 0) Then
                MsgBox("Mesonero Modificado satisfactoriamente", MsgBoxStyle.Information, "Mesoneros")
                FindVende(TxtID.Text)
            Else
                MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Information, "¡Existe algun valor incorrecto!")
                Return
            End If
            Esnuevo = 0
        End If

        ' Reached only after a successful write: relocks, leaves entry mode, restores the buttons,
        ' blanks the form, reloads the grid and returns to the list tab.
        BloquearF(True)
        Esnuevo = 0
        TlSave.Enabled = False
        TlCancel.Enabled = False
        mnunuevo.Enabled = True
        TlEdit.Enabled = True
        TlKill.Enabled = True
        LimpiarCtrl(False)
        Cargar_vendedores()
        TabControl1.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Cancel discards the pending entry without writing: it relocks, blanks the form and reloads
    ''' the grid.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        BloquearF(True)
        Esnuevo = 0
        TlSave.Enabled = False
        TlCancel.Enabled = False
        mnunuevo.Enabled = True
        TlEdit.Enabled = True
        TlKill.Enabled = True
        LimpiarCtrl(False)
        Cargar_vendedores()
        Cargar_vendedores()
        TabControl1.SelectTab(0)
    End Sub


End Class
