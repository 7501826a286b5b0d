' Drives the restaurant floor screen: it builds button grids for tables, bars, delivery slots and
' quick-sale slots, colours them from the npide rows, and opens the sales form for whichever place
' is clicked. Load creates the buttons first, then places them from the saved layout file or a
' default grid, then paints their status; the timer and the tab Enter handlers repaint later. A
' layout mode, switched by the Isinfconf flag, lets the user drag and resize table and bar buttons
' and write their positions back to the layout file. Opening a table or bar may first require a
' waiter to identify; the dialog used for that reports back through HRespA, which
' FinalIngresarPlace sets from TempPLace and TemPLaceNumber.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System.Text
Public Class Restaurantset
    Dim Actuakli As Integer
    ''' <summary>
    ''' Button arrays are filled from index 1 to their maximum, so slot 0 stays Nothing; each
    ''' button's number is stored both as its Text and as its Tag, and the click handlers read it
    ''' back from one or the other.
    ''' </summary>
    Dim BtnMesas() As Button
    ''' <summary>
    ''' Holds only the button being created in the current loop pass; the lasting references live in
    ''' BtnMesas.
    ''' </summary>
    Dim BtnMesasActivo As Button
    Dim BtnBarras() As Button
    Dim BtnBarrasActivo As Button
    Dim BtnDelivery() As Button
    ''' <summary>
    ''' Scratch reference used while creating delivery buttons; BtnDelivery keeps the lasting ones.
    ''' </summary>
    Dim aNupp As Button
    Dim BtnQuickSale() As Button
    Dim aQuickSaleNupp As Button

    ''' <summary>
    ''' Tick counter for tmrtime; when it reaches 2 it goes back to 0, so the full status refresh
    ''' runs on every third tick.
    ''' </summary>
    Dim Seis6 As Int16
    ''' <summary>
    ''' Toggled between 0 and 1 by tlmessage; at 1, clicking a place only calls SoloInforma and
    ''' never opens an account.
    ''' </summary>
    Dim Detallelugar As Int32
    ''' <summary>
    ''' True while the layout mode is on; click, drag and move handlers of table and bar buttons
    ''' branch on it.
    ''' </summary>
    Dim Isinfconf As Boolean = False
    ''' <summary>
    ''' Number of the table or bar last clicked in layout mode; 0 means none, and the resize buttons
    ''' then do nothing.
    ''' </summary>
    Dim Lonfih As Int32 = 0
    ''' <summary>
    ''' Place type and number of the table or bar being opened, kept in fields so that
    ''' FinalIngresarPlace can check the waiter's allowed range.
    ''' </summary>
    Dim TempPLace As Int32 = 0
    Dim TemPLaceNumber As Int32 = 0
    ''' <summary>
    ''' Row index of the orders grid last selected, read by SuperMono.
    ''' </summary>
    Dim Slrow As Int32

    Private Sub menumain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The buttons must exist before AreaDefineNowi positions them and before ARojos repaints them,
    ''' so the creation calls come first.
    ''' </summary>
    Private Sub menumain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Refresh()
        CargarAreas(cmbarea)
        cmbarea.Text = VipNameArea.ToString

        TabPage1.BackColor = MyColorSpace
        Label113.BackColor = MyColorDordaBex
        CrearMesasyBarras()
        AreaDefineNowi(VipNameArea.ToString)
        CrearDelivery()
        CrearQuickSale()
        Me.Text = "Restaurant - " + NombreEmpresa.ToString

        ' First status paint; the timer and the tab Enter handlers repeat these same calls later.
        ARojos("M", MaxMesas)
        ARojos("B", MaxBarras)
        ADelivery()
        APedidos()
        AQuickSale()
        tlsaveconf.Visible = False
        ' Started only after every button array is filled, since each tick indexes into them.
        tmrtime.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the table and bar buttons on Panel2 without placing them; AreaDefineNowi sets their
    ''' position, size and visibility afterwards.
    ''' </summary>
    Sub CrearMesasyBarras()
        ReDim BtnMesas(MaxMesas)
        ReDim BtnBarras(MaxBarras)
        For i As Integer = 1 To MaxMesas 'Recorre las mesas
            BtnMesasActivo = New Button
            BtnMesasActivo.Parent = Me.Panel2
            BtnMesasActivo.Text = i
            BtnMesasActivo.BackgroundImage = My.Resources.button_tables
            BtnMesasActivo.FlatStyle = Windows.Forms.FlatStyle.Popup
            BtnMesasActivo.BackgroundImageLayout = ImageLayout.Stretch
            BtnMesasActivo.ForeColor = Color.Black
            ' Tables start hidden and bars visible, but AreaDefineNowi then overrides Visible for
            ' both from the area range.
            BtnMesasActivo.Visible = False
            BtnMesasActivo.Tag = CStr(i)
            AddHandler BtnMesasActivo.Click, AddressOf BtnMesasActivo_Click
            ' Move and MouseMove only have an effect while Isinfconf is True, so these handlers
            ' are inert during normal service.
            AddHandler BtnMesasActivo.Move, AddressOf BtnMesasActivo_Move
            AddHandler BtnMesasActivo.MouseMove, AddressOf BtnMesasActivo_MouseMove

            BtnMesas(i) = BtnMesasActivo


        Next
        For i As Integer = 1 To MaxBarras 'Recorre las barras
            BtnBarrasActivo = New Button
            BtnBarrasActivo.Parent = Me.Panel2
            BtnBarrasActivo.Text = i
            BtnBarrasActivo.BackgroundImage = My.Resources.button_bar
            BtnBarrasActivo.FlatStyle = Windows.Forms.FlatStyle.Popup
            BtnBarrasActivo.BackgroundImageLayout = ImageLayout.Stretch
            BtnBarrasActivo.ForeColor = Color.Black
            BtnBarrasActivo.Visible = True
            BtnBarrasActivo.Tag = CStr(i)
            AddHandler BtnBarrasActivo.Click, AddressOf BtnBarrasActivo_Click
            AddHandler BtnBarrasActivo.Move, AddressOf BtnBarrasActivo_Move

            AddHandler BtnBarrasActivo.MouseMove, AddressOf BtnBarrasActivo_MouseMove

            BtnBarras(i) = BtnBarrasActivo

        Next
        ' With neither tables nor bars configured, Panel2 gets a background image in place of
        ' buttons.
        If MaxMesas = 0 And MaxBarras = 0 Then
            MyFondoImagen(0)
        End If

    End Sub

    ''' <summary>
    ''' Lays out table and bar buttons for one area: saved geometry comes from the layout file, the
    ''' visible range comes from the area's row in areatables, and anything not saved falls back to
    ''' a left-to-right grid. The Boolean result is never assigned, so callers ignore it.
    ''' </summary>
    Friend Function AreaDefineNowi(itopel As String) As Boolean
        Dim FileNamriH As String = RutaMain.ToString + EmpFolder + "Data\_xpstabs_set.dat"
        Dim SacaMesas As String = ""
        Dim SacaBarras As String = ""

        ' The file holds at most one line starting with M for tables and one starting with B for
        ' bars; with no file both strings stay empty and every button gets the default grid.
        If My.Computer.FileSystem.FileExists(FileNamriH) Then
            Try
                ' File number 1 is also used by DefineAreaSave, so it is closed on both the normal
                ' and the error path before anything else can reuse it.
                FileOpen(1, FileNamriH, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(1)
                    Dim alindata As String = LineInput(1)
                    If Microsoft.VisualBasic.Left(alindata, 1) = "M" Then
                        SacaMesas = Mid(alindata, 2)
                    ElseIf Microsoft.VisualBasic.Left(alindata, 1) = "B" Then
                        SacaBarras = Mid(alindata, 2)
                    End If
                Loop
                FileClose(1)
            Catch ex As Exception
                FileClose(1)
            End Try
        End If

        ' Without area data every table from 1 to MaxMesas and every bar from 1 to MaxBarras stays
        ' visible.
        Dim maMi As Int32 = MaxMesas
        Dim DeLaMe As Int32 = 1
        Dim HAlaMe As Int32 = MaxMesas
        Dim maMaB As Int32 = MaxBarras
        Dim DeLaBa As Int32 = 1
        Dim HAlaBa As Int32 = MaxBarras
        Dim DatosArea As String = ObtenerDatosdeArea(itopel)
        If DatosArea <> "" Then
            Dim ArArea() = Split(DatosArea, "|")
            ' Needs all four fields, tables from, tables to, bars from, bars to; a shorter answer
            ' keeps the full ranges.
            If UBound(ArArea) > 2 Then
                DeLaMe = CInt(ArArea(0))
                HAlaMe = CInt(ArArea(1))
                DeLaBa = CInt(ArArea(2))
                HAlaBa = CInt(ArArea(3))
            End If
        End If

        Dim ImExit As Boolean = True

        ' Each saved entry ends in a pipe, so a line for 12 tables splits into 13 parts and UBound
        ' is 12; that is why the checks below compare UBound with the current maximum.
        Dim ArrayMee() As String = Split(SacaMesas, "|")
        Dim ArrayBaas() As String = Split(SacaBarras, "|")

        ' TopLeft is the index into the saved entries, separate from the 1-based button number;
        ' TopTop and LeftTop carry the running position of the default grid.
        Dim TopLeft As Int32 = 0
        Dim TopTop As Int32 = 50
        Dim LeftTop As Int32 = 0
        Dim MesasWidth As Int32 = 90
        Dim MesasHeigth As Int32 = 90
        Dim BarrasWidth As Int32 = 90
        Dim BarrasHeigth As Int32 = 90

        For ewp = 1 To MaxMesas
            Dim ImCi As Boolean = False
            ' Saved geometry is used only if the file holds at least as many entries as there are
            ' tables now; if MaxMesas has grown past the saved count, every table falls back to
            ' the grid.
            If UBound(ArrayMee) >= MaxMesas Then
                Dim ArMe() As String = Split(ArrayMee(TopLeft), "*")
                ' An entry is top*left*width*height*0; only the first four fields are read, and an
                ' entry with fewer than four leaves this table on the grid.
                If UBound(ArMe) > 2 Then
                    TopTop = Val(ArMe(0))
                    LeftTop = Val(ArMe(1))
                    MesasWidth = Val(ArMe(2))
                    MesasHeigth = Val(ArMe(3))
                    ImCi = True
                End If
            End If

            TopLeft += 1

            ' Grid fallback: 90 by 90 buttons with a 1 pixel gap. Example with a 1000 pixel tab:
            ' the wrap threshold is 1000 - 180 = 820, tables 1 to 11 sit at left 0, 91, up to 910,
            ' and table 12 wraps to left 0 one row lower at top 141.
            If Not ImCi Then
                MesasWidth = 90
                MesasHeigth = 90
                ' The wrap test looks at the left of the previous button before moving on, so a
                ' row can end with one button past the threshold.
                If LeftTop >= Me.TabPage1.Width - (MesasWidth * 2) Then
                    TopTop = TopTop + (MesasWidth + 1)
                    LeftTop = 0
                Else
                    ' The first table resets the grid to top 50 and left 0; later tables step
                    ' right by width plus 1.
                    If ewp > 1 Then
                        LeftTop = LeftTop + MesasWidth + 1
                    Else
                        TopTop = 50
                        LeftTop = 0
                    End If

                End If
            End If

            BtnMesas(ewp).Top = TopTop
            BtnMesas(ewp).Left = LeftTop
            BtnMesas(ewp).Width = MesasWidth
            BtnMesas(ewp).Height = MesasHeigth
            ' Buttons outside the area's range stay created but are hidden, so switching area only
            ' toggles Visible.
            If ewp >= DeLaMe And ewp <= HAlaMe Then
                BtnMesas(ewp).Visible = True
            Else
                BtnMesas(ewp).Visible = False
            End If

        Next ewp

        ' Bars start one row below the last table, using the last table's height, at left 0.
        TopLeft = 0
        TopTop = TopTop + (MesasHeigth + 1)
        LeftTop = 0

        For ewp = 1 To MaxBarras
            Dim ImCi As Boolean = False
            ' Same rule as for tables: the saved bar line must hold at least MaxBarras entries.
            If UBound(ArrayBaas) >= MaxBarras Then
                Dim ArMe() As String = Split(ArrayBaas(TopLeft), "*")
                If UBound(ArMe) > 2 Then
                    TopTop = Val(ArMe(0))
                    LeftTop = Val(ArMe(1))
                    BarrasWidth = Val(ArMe(2))
                    BarrasHeigth = Val(ArMe(3))
                    ImCi = True
                End If
            End If
            TopLeft += 1

            If Not ImCi Then
                BarrasWidth = 90
                BarrasHeigth = 90
                ' Bars wrap one button earlier than tables: the threshold is the tab width minus
                ' three widths, for example 1000 - 270 = 730.
                If LeftTop >= Me.TabPage1.Width - (BarrasWidth * 3) Then
                    TopTop = TopTop + (BarrasHeigth + 1)
                    LeftTop = 0
                Else
                    ' The first bar keeps the starting left of 0 and the top set just above.
                    If ewp > 1 Then
                        LeftTop = LeftTop + BarrasWidth + 1
                    End If

                End If
            End If

            BtnBarras(ewp).Top = TopTop
            BtnBarras(ewp).Left = LeftTop
            BtnBarras(ewp).Width = BarrasWidth
            BtnBarras(ewp).Height = BarrasHeigth
            If ewp >= DeLaBa And ewp <= HAlaBa Then
                BtnBarras(ewp).Visible = True
            Else
                BtnBarras(ewp).Visible = False
            End If

        Next ewp
    End Function

    ''' <summary>
    ''' Returns the area's ranges as "tablesFrom|tablesTo|barsFrom|barsTo" from the first matching
    ''' areatables row, or an empty string when connecting fails, no row matches, or the query
    ''' throws.
    ''' </summary>
    Friend Function ObtenerDatosdeArea(opl As String) As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return ""
        Else
            Dim salida As String = ""

            MyData = New DataTable()
            Try
                MyCommand.Connection = CoN
                MyCommand.CommandText = "select * from areatables where aanombre=@aanombre order by aanombre asc;"
                MyCommand.Parameters.Clear()
                ' The area name is passed as a parameter, and the list is cleared again after the
                ' fill so that later commands on the shared MyCommand do not inherit it.
                MyCommand.Parameters.AddWithValue("@aanombre", opl)
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                MyCommand.Parameters.Clear()
                If MyData.Rows.Count > 0 Then
                    salida = MyData.Rows(0).Item("amesadesde").ToString + "|" + MyData.Rows(0).Item("amesahasta").ToString + "|" + MyData.Rows(0).Item("abarradesde").ToString + "|" + MyData.Rows(0).Item("abarrahasta").ToString
                End If

                CN_Close(CoN)
                Return salida
            Catch ex As Exception
                CN_Close(CoN)
                Return ""
            End Try
        End If
    End Function
    ''' <summary>
    ''' Rows needed to hold itope buttons at imax per row. The division gives a Double that the
    ''' Integer conversion rounds half to even, and the check adds a row when that falls short: 20
    ''' over 8 is 2.5, rounded to 2, 16 is less than 20, so 3; 4 over 8 is 0.5, rounded to 0, giving
    ''' 1; 0 gives 0.
    ''' </summary>
    Friend Function GetSizeMes(imax As Integer, itope As Integer) As Integer
        Dim Salida As Integer = itope / imax
        If (Salida * imax) < itope Then
            Salida += 1
        End If
        Return Salida
    End Function
    ''' <summary>
    ''' Fills the delivery TableLayoutPanel with 8 columns and as many 60 pixel rows as GetSizeMes
    ''' returns, adding one docked button per delivery slot in order.
    ''' </summary>
    Sub CrearDelivery()
        ReDim BtnDelivery(MaxDelivery)
        Dim t As Int32
        Dim lenhCol As Int32 = 8
        Dim lenhRow As Int32 = 60
        Dim st As Int32
        ' 99 split over 8 columns gives 12.375 percent per column.
        Dim porcentajeCol As Single = 99 / lenhCol
        Me.tbldelivery.RowStyles.Clear()
        Me.tbldelivery.ColumnStyles.Clear()

        Me.tbldelivery.ColumnCount = lenhCol
        For st = 0 To lenhCol - 1
            Me.tbldelivery.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, porcentajeCol))
        Next st

        ' For example 20 delivery slots need 3 rows of 8.
        Dim rowCount As Int32 = GetSizeMes(lenhCol, MaxDelivery)
        Dim kjKi As Single = lenhRow
        Me.tbldelivery.RowCount = rowCount
        For st = 0 To rowCount - 1
            Me.tbldelivery.RowStyles.Add(New RowStyle(SizeType.Absolute, kjKi))
        Next st


        For t = 1 To MaxDelivery
            aNupp = New Button
            aNupp.Parent = Me.tbldelivery
            aNupp.Top = (t - 1) * 30
            ' Dock Fill makes each button take its whole cell, so the table layout rather than Top
            ' decides the placement.
            aNupp.Dock = DockStyle.Fill
            aNupp.Margin = New Padding(0, 0, 0, 0)
            aNupp.BackgroundImage = My.Resources.button_delivery
            aNupp.FlatStyle = Windows.Forms.FlatStyle.Popup
            aNupp.BackgroundImageLayout = ImageLayout.Stretch
            aNupp.ForeColor = Color.WhiteSmoke
            aNupp.TextAlign = ContentAlignment.BottomCenter
            aNupp.Visible = True
            ' aNupp_Click reads the slot number from this Tag.
            aNupp.Tag = CStr(t)
            AddHandler aNupp.Click, AddressOf aNupp_Click
            BtnDelivery(t) = aNupp
        Next

        If MaxDelivery = 0 Then
            MyFondoImagen(1)
        End If

    End Sub

    ''' <summary>
    ''' In layout mode a click only selects the table for the resize buttons; in service it first
    ''' refreshes the day state on Main and refuses to open a table while that state reads
    ''' Finalizado.
    ''' </summary>
    Private Sub BtnMesasActivo_Click(sender As System.Object, e As System.EventArgs)
        If Isinfconf Then
            ' Val on the caption turns the button number back into an Integer, for example "7"
            ' gives 7.
            Lonfih = CInt(Val(sender.text))
            lbltone.Text = "Mesa"
        Else
            Main.UpdateHeres()
            If Main.lblestado.Text = "Finalizado" Then
                MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
            Else
                Call MandaMesa(CInt(sender.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the button, so adding them to Left and Top while the left button
    ''' is held drags the button so that its corner follows the pointer.
    ''' </summary>
    Private Sub BtnMesasActivo_MouseMove(sender As Object, e As MouseEventArgs)
        If Isinfconf Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                sender.Left = e.X + sender.Left - 1
                sender.Top = e.Y + sender.Top - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the dragged button's coordinates in the form caption while laying out.
    ''' </summary>
    Private Sub BtnMesasActivo_Move(sender As System.Object, e As System.EventArgs)
        If Isinfconf Then
            Text = "Left= " & CType(sender, Button).Left.ToString & ", Top= " & CType(sender, Button).Top.ToString
        End If
    End Sub

    ''' <summary>
    ''' Bar counterpart of the table click: selects the bar in layout mode, or opens it through
    ''' MandaBarra when the day is not finished.
    ''' </summary>
    Private Sub BtnBarrasActivo_Click(sender As System.Object, e As System.EventArgs)
        If Isinfconf Then
            Lonfih = CInt(Val(sender.text))
            lbltone.Text = "Barra"
        Else
            Main.UpdateHeres()
            If Main.lblestado.Text = "Finalizado" Then
                MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
            Else
                Call MandaBarra(CInt(sender.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same drag behaviour as for tables.
    ''' </summary>
    Private Sub BtnBarrasActivo_MouseMove(sender As Object, e As MouseEventArgs)
        If Isinfconf Then
            If e.Button = MouseButtons.Left Then
                sender.Left = e.X + sender.Left - 1
                sender.Top = e.Y + sender.Top - 1
            End If
        End If
    End Sub

    Private Sub BtnBarrasActivo_Move(sender As System.Object, e As System.EventArgs)
        If Isinfconf Then
            Text = "Left= " & CType(sender, Button).Left.ToString & ", Top= " & CType(sender, Button).Top.ToString
        End If
    End Sub

    ''' <summary>
    ''' Same layout as CrearDelivery, 8 columns of 60 pixel rows, for the quick-sale slots, with
    ''' black captions.
    ''' </summary>
    Sub CrearQuickSale()
        ReDim BtnQuickSale(MaxQuickSale)
        Dim t As Int32
        Dim lenhCol As Int32 = 8
        Dim lenhRow As Int32 = 60
        Dim st As Int32
        Dim porcentajeCol As Single = 99 / lenhCol
        Me.TlQuickSale.RowStyles.Clear()
        Me.TlQuickSale.ColumnStyles.Clear()

        Me.TlQuickSale.ColumnCount = lenhCol
        For st = 0 To lenhCol - 1
            Me.TlQuickSale.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, porcentajeCol))
        Next st

        Dim rowCount As Int32 = GetSizeMes(lenhCol, MaxQuickSale)
        Dim kjKi As Single = lenhRow
        Me.TlQuickSale.RowCount = rowCount
        For st = 0 To rowCount - 1
            Me.TlQuickSale.RowStyles.Add(New RowStyle(SizeType.Absolute, kjKi))
        Next st


        For t = 1 To MaxQuickSale
            aQuickSaleNupp = New Button
            aQuickSaleNupp.Parent = Me.TlQuickSale
            aQuickSaleNupp.Top = (t - 1) * 30
            aQuickSaleNupp.Dock = DockStyle.Fill
            aQuickSaleNupp.Margin = New Padding(0, 0, 0, 0)
            aQuickSaleNupp.BackgroundImage = My.Resources.button_delivery
            aQuickSaleNupp.FlatStyle = Windows.Forms.FlatStyle.Popup
            aQuickSaleNupp.BackgroundImageLayout = ImageLayout.Stretch
            aQuickSaleNupp.ForeColor = Color.Black
            aQuickSaleNupp.TextAlign = ContentAlignment.BottomCenter
            aQuickSaleNupp.Visible = True
            aQuickSaleNupp.Tag = CStr(t)
            AddHandler aQuickSaleNupp.Click, AddressOf aQuickSaleNupp_Click
            BtnQuickSale(t) = aQuickSaleNupp
        Next


        If MaxQuickSale = 0 Then
            MyFondoImagen(3)
        End If

    End Sub

    ''' <summary>
    ''' Opens a delivery slot: day check, operators-on-shift check, then the info-only mode, then
    ''' the check for another station, then the sales form.
    ''' </summary>
    Private Sub aNupp_Click(sender As System.Object, e As System.EventArgs)
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
            Exit Sub
        End If

        ' Nothing opens unless VerificarOperadoresEnTurno returns True.
        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If

        ' The slot number comes from the Tag, because the Text of delivery buttons is overwritten
        ' with customer details by ADelivery.
        Dim neki As String = sender.Tag
        Dim mesa1 As Int32 = Val(neki)
        Dim deTitk As String = "Delivery"
        Dim itipopf As String = "D"

        'El usuario se ha logueado y llego a la mesa a timar la comanda

        If Detallelugar = 1 Then
            SoloInforma(itipopf, mesa1)
            Exit Sub
        End If

        ' A True result from CheckTableOn means the place is reported as open on another station,
        ' so the user is told and nothing is opened.
        If CheckTableOn(itipopf, mesa1) Then
            MsgBox("¡El Puesto (" + deTitk + " " + mesa1.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deTitk + ") Abierto")
            Exit Sub
        End If


        ' The sales form is filled through its labels before it is shown; the place type text,
        ' number and area name are what it receives.
        ventas.lblTipoPlace.Text = deTitk
        ventas.lblNroPlace.Text = CStr(mesa1)
        If cmbarea.Text <> "" Then
            ventas.LblAreaMesas.Text = cmbarea.Text
        End If

        ' The same check is made again after the labels are set, right before the account is
        ' opened.
        If CheckTableOn(itipopf, mesa1) Then
            MsgBox("¡El Puesto (" + deTitk + " " + mesa1.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deTitk + ") Abierto")
            Exit Sub
        End If

        ' The value placed in lblmiserv depends on the YesDeliv setting; otherwise the label keeps
        ' whatever it held.
        If YesDeliv Then
            ventas.lblmiserv.Text = d10
        End If

        ' If the account does not open, the Delivery form opens in "Nuevo" state first, and
        ' ventas once it is accepted.
        If AbrirCuentaPLace(True, DevTiposPuestosINT(itipopf), mesa1, DevNumeroCuentaAjustadoInt(1)) = False Then
            Delivery.lblestatus.Text = "Nuevo"
            If Delivery.ShowDialog() = DialogResult.OK Then Delivery.Dispose() : ventas.ShowDialog()
        Else
            ventas.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Quick-sale counterpart of aNupp_Click with place type Q, with no waiter step and no Delivery
    ''' dialog.
    ''' </summary>
    Private Sub aQuickSaleNupp_Click(sender As System.Object, e As System.EventArgs)
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
            Exit Sub
        End If

        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If

        Dim neki As String = sender.Tag
        Dim mesa1 As Int32 = Val(neki)
        Dim deTitk As String = "QuickSale"
        Dim itipopf As String = "Q"

        'El usuario se ha logueado y llego a la mesa a timar la comanda

        If Detallelugar = 1 Then
            SoloInforma(itipopf, mesa1)
            Exit Sub
        End If

        If CheckTableOn(itipopf, mesa1) Then
            MsgBox("¡El Puesto (" + deTitk + " " + mesa1.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deTitk + ") Abierto")
            Exit Sub
        End If


        ventas.lblTipoPlace.Text = deTitk
        ventas.lblNroPlace.Text = CStr(mesa1)
        If cmbarea.Text <> "" Then
            ventas.LblAreaMesas.Text = cmbarea.Text
        End If

        ' Quick sales always get 0 in lblmiserv.
        ventas.lblmiserv.Text = 0

        ' The result of AbrirCuentaPLace is not checked here, so the sales form opens either way.
        AbrirCuentaPLace(True, DevTiposPuestosINT(itipopf), mesa1, DevNumeroCuentaAjustadoInt(1))
        ventas.ShowDialog()

    End Sub
    ''' <summary>
    ''' Opens a table. Order: info-only mode, busy check, waiter identification or operator check,
    ''' busy check again, then the sales form.
    ''' </summary>
    Private Sub MandaMesa(InuMber As Int32)
        'El usuario se ha logueado y llego a la mesa a timar la comanda
        Dim deptab As String = "Mesa"
        Dim itipopf As String = "M"

        If Detallelugar = 1 Then
            SoloInforma(itipopf, InuMber)
            Exit Sub
        End If

        If CheckTableOn(itipopf, InuMber) Then
            MsgBox("¡El Puesto (" + deptab + " " + InuMber.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deptab + ") Abierto")
            Exit Sub
        End If


        ' When ObligaMes is set and NoPedirCard is not, a waiter must identify before the table
        ' opens; otherwise only the operators-on-shift check applies.
        If ObligaMes = True And NoPedirCard = False Then
            ' Stored before any dialog opens, since FinalIngresarPlace reads these fields to check
            ' the waiter's range.
            TempPLace = DevTiposPuestosINT(itipopf)
            TemPLaceNumber = InuMber
            ' A fingerprint dialog is used when UsarBiometricFingerKeyToMesoneros is above 0 and
            ' BiometroMesaReemplacINT is False; otherwise the PassMaximo dialog is shown.
            If UsarBiometricFingerKeyToMesoneros > 0 And BiometroMesaReemplacINT = False Then
                HRespA = False
                HuellaReader.Tag = "1"
                HuellaReader.LblAccion.Text = 1
                HuellaReader.LblAccion.Tag = "Mesoneros"
                HuellaReader.ShowDialog()
            Else
                PassMaximo.ShowDialog()
            End If

            ' HRespA is the outcome the dialog leaves behind; False stops the opening.
            If HRespA = False Then
                Exit Sub
            End If
        Else
            If VerificarOperadoresEnTurno() = False Then
                Exit Sub
            End If
        End If

        ' Checked again because the identification dialog can stay open a while, during which
        ' another station may open the same table.
        If CheckTableOn(itipopf, InuMber) Then
            MsgBox("¡El Puesto (" + deptab + " " + InuMber.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deptab + ") Abierto")
            Exit Sub
        End If

        ventas.lblTipoPlace.Text = deptab
        ventas.lblNroPlace.Text = InuMber
        If cmbarea.Text <> "" Then
            ventas.LblAreaMesas.Text = cmbarea.Text
        End If
        ' The value placed in lblmiserv depends on the YesMes setting for tables.
        If YesMes Then
            ventas.lblmiserv.Text = d10
        End If

        ' The last argument comes from DevNumeroCuentaAjustadoInt(1); the same call shape is used
        ' for every place type on this form.
        AbrirCuentaPLace(True, DevTiposPuestosINT(itipopf), CInt(InuMber), DevNumeroCuentaAjustadoInt(1))
        ventas.ShowDialog()

    End Sub
    ''' <summary>
    ''' Same flow as MandaMesa for bars, with place type B, the YesBar setting, and the bar number
    ''' written to the sales form as text.
    ''' </summary>
    Private Sub MandaBarra(InuMber As Int32)
        'El usuario se ha logueado y llego a la mesa a timar la comanda
        Dim deptab As String = "Barra"
        Dim itipopf As String = "B"


        If Detallelugar = 1 Then
            SoloInforma(itipopf, InuMber)
            Exit Sub
        End If
        If CheckTableOn(itipopf, InuMber) Then
            MsgBox("¡El Puesto (" + deptab + " " + InuMber.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deptab + ") Abierto")
            Exit Sub
        End If

        ' Same waiter rule as for tables; the fields below let FinalIngresarPlace check the bar
        ' range.
        If ObligaMes = True And NoPedirCard = False Then

            TempPLace = DevTiposPuestosINT(itipopf)
            TemPLaceNumber = InuMber
            If UsarBiometricFingerKeyToMesoneros > 0 And BiometroMesaReemplacINT = False Then
                HRespA = False
                HuellaReader.Tag = "1"
                HuellaReader.LblAccion.Text = 1
                HuellaReader.LblAccion.Tag = "Mesoneros"
                HuellaReader.ShowDialog()
            Else
                PassMaximo.ShowDialog()
            End If

            If HRespA = False Then
                Exit Sub
            End If
        Else
            If VerificarOperadoresEnTurno() = False Then
                Exit Sub
            End If

        End If

        If CheckTableOn(itipopf, InuMber) Then
            MsgBox("¡El Puesto (" + deptab + " " + InuMber.ToString + ") esta abierto por Otro Equipo!", vbExclamation, "Puesto (" + deptab + ") Abierto")
            Exit Sub
        End If

        ventas.lblTipoPlace.Text = deptab
        ventas.lblNroPlace.Text = CStr(InuMber)
        If cmbarea.Text <> "" Then
            ventas.LblAreaMesas.Text = cmbarea.Text
        End If

        If YesBar Then
            ventas.lblmiserv.Text = d10
        End If
        AbrirCuentaPLace(True, DevTiposPuestosINT(itipopf), CInt(InuMber), DevNumeroCuentaAjustadoInt(1))
        ventas.ShowDialog()

    End Sub

    ''' <summary>
    ''' Repaints every table (eup "M") or bar (eup "B") from 1 to maP in its free image, then
    ''' repaints each npide row of that type by its ncuenta state. Returns how many rows had a state
    ''' other than 1, 2 or 3, or 0 if the reset loop fails.
    ''' </summary>
    Friend Function ARojos(eup As Char, maP As Int16) As Int32 'eup/M/B 
        Dim iT As Int32 = 0
        ' The branches below treat 0 as tables and 1 as bars; any other result resets no buttons.
        Dim iTipoP As Int32 = DevTiposPuestosINT(eup)
        'Busca las mesas ocupadas y las pone en rojo
        Try

            ' Every button is reset first, so a place whose row has gone from npide shows as free
            ' again.
            For nPuesto As Int32 = 1 To maP
                If iTipoP = 0 Then
                    BtnMesas(nPuesto).BackgroundImage = My.Resources.button_tables
                ElseIf iTipoP = 1 Then
                    BtnBarras(nPuesto).BackgroundImage = My.Resources.button_bar

                End If
            Next

        Catch exp As Exception
            MsgBox("¡Ha ocurrido un error en la verificación de Status de Mesas y barras!", vbCritical, "Debe reiniciar el prorama")
            Return 0
        End Try
        iT = 0
        Dim accSpm As New MySqlConnectionStringBuilder
        accSpm.Server = Ser_localHost
        accSpm.Database = DBGlobal
        accSpm.UserID = UserDordaBexRoot
        accSpm.Password = PassDordaBexRoot
        accSpm.ConnectionTimeout = 240
        Dim ConDBs As MySqlConnectionStringBuilder = accSpm
        Try
            Using connectioneO As New MySqlConnection(ConDBs.ToString())
                connectioneO.Open()
                ' The type is an Integer concatenated into the query, so the text only ever holds
                ' digits.
                Dim strSelct1 As String = "select nmesa, ncuenta FROM npide where ntipoi=" & iTipoP
                Dim commando1 As MySqlCommand = New MySqlCommand(strSelct1, connectioneO)
                Using readerA As MySqlDataReader = commando1.ExecuteReader()
                    While readerA.Read
                        Dim EstaNmesa As Int32 = readerA.GetInt32("nmesa")
                        Dim EstaCuenta As Int32 = readerA.GetInt32("ncuenta")
                        ' ncuenta 1 shows busy, 2 shows leave and 3 shows reserve; nmesa picks the
                        ' button, so it must lie within the array bounds or the catch below
                        ' reports a structure error.
                        Select Case EstaCuenta
                            Case 1
                                If iTipoP = 0 Then
                                    BtnMesas(EstaNmesa).BackgroundImage = My.Resources.button_tables_busy
                                Else
                                    BtnBarras(EstaNmesa).BackgroundImage = My.Resources.button_bar_busy
                                End If
                            Case 2
                                If iTipoP = 0 Then
                                    BtnMesas(EstaNmesa).BackgroundImage = My.Resources.button_tables_leave
                                Else
                                    BtnBarras(EstaNmesa).BackgroundImage = My.Resources.button_bar_leave
                                End If
                            Case 3
                                If iTipoP = 0 Then
                                    BtnMesas(EstaNmesa).BackgroundImage = My.Resources.button_tables_reserve
                                Else
                                    BtnBarras(EstaNmesa).BackgroundImage = My.Resources.button_bar_reserve
                                End If

                            ' Rows with any other ncuenta leave the button free and are only
                            ' counted.
                            Case Else
                                iT += 1
                        End Select
                    End While
                    connectioneO.Close()
                    ' Returning inside the Using blocks still disposes the reader and the
                    ' connection.
                    Return iT

                End Using
            End Using

        Catch expO As Exception
            ' Reached when the database fails or when an nmesa has no matching button.
            MsgBox("¡Existe un error con la estructura de las Mesas,Barras y Deliverys!", vbExclamation + vbOKOnly, "Es necesaria Re-Nombrar el maximo de los puestos")
            Return iT
        End Try

    End Function

    ''' <summary>
    ''' Clears every delivery button and then labels each delivery row of npide (type 3) by state;
    ''' returns the count of rows whose ncuenta is neither 1 nor 5, or 0 when there are no delivery
    ''' slots.
    ''' </summary>
    Friend Function ADelivery() As Int32
        Dim iT As Int32 = 0
        If MaxDelivery = 0 Then
            Return iT
        End If

        Try
            Dim clmr As Integer
            ' Captions are cleared so that a slot whose row is gone no longer shows the old
            ' customer.
            For clmr = 1 To MaxDelivery
                BtnDelivery(clmr).BackgroundImage = My.Resources.button_delivery
                BtnDelivery(clmr).Text = ""
            Next

        Catch exp As Exception
            MsgBox("¡Existe un error con la estructura de las Mesas,Barras y Deliverys!", vbExclamation + vbOKOnly, "Es necesaria Re-Nombrar el maximo de los puestos")
            Return iT

        End Try

        Dim accSpm As New MySqlConnectionStringBuilder
        accSpm.Server = Ser_localHost
        accSpm.Database = DBGlobal
        accSpm.UserID = UserDordaBexRoot
        accSpm.Password = PassDordaBexRoot
        accSpm.ConnectionTimeout = 240
        Dim ConDBs As MySqlConnectionStringBuilder = accSpm
        Try
            Using connectioneO As New MySqlConnection(ConDBs.ToString())

                connectioneO.Open()
                Dim strSelct1 As String = "select nmesa, ncuenta, nname, ndir, nici,nidcust FROM npide where ntipoi=3"
                Dim commando1 As MySqlCommand = New MySqlCommand(strSelct1, connectioneO)

                Using readerA As MySqlDataReader = commando1.ExecuteReader()

                    While readerA.Read
                        Dim EstaNmesa As Int32 = readerA.GetInt32("nmesa")
                        Dim EstaCuenta As Int32 = readerA.GetInt32("ncuenta")

                        ' Caption text is the first 25 characters of the name and the first 35 of
                        ' the address, for example "Ana - Calle 5", prefixed below by the state
                        ' word.
                        Dim Cadena As String = Microsoft.VisualBasic.Left(readerA.GetString("nname"), 25) + " - " + Microsoft.VisualBasic.Left(readerA.GetString("ndir"), 35)
                        ' ncuenta 1 shows the busy image with PREPARANDO, 5 shows the leave image
                        ' in dark blue with DESPACHADO.
                        Select Case EstaCuenta
                            Case 1
                                BtnDelivery(EstaNmesa).Font = New Font("Arial", 10, FontStyle.Bold)
                                BtnDelivery(EstaNmesa).BackgroundImage = My.Resources.button_delivery_busy
                                BtnDelivery(EstaNmesa).Text = " PREPARANDO A: " & Cadena
                                BtnDelivery(EstaNmesa).ForeColor = System.Drawing.Color.WhiteSmoke
                            Case 5
                                BtnDelivery(EstaNmesa).Font = New Font("Arial", 10, FontStyle.Bold)
                                BtnDelivery(EstaNmesa).BackgroundImage = My.Resources.button_delivery_leave
                                BtnDelivery(EstaNmesa).ForeColor = System.Drawing.Color.DarkBlue
                                BtnDelivery(EstaNmesa).Text = " DESPACHADO A: " & Cadena
                            Case Else
                                iT += 1
                        End Select


                    End While
                    connectioneO.Close()

                    Return iT
                End Using
            End Using

        Catch expO As Exception
            MsgBox("¡Existe un error con la estructura de las Mesas,Barras y Deliverys!", vbExclamation + vbOKOnly, "Es necesaria Re-Nombrar el maximo de los puestos")
            Return iT
        End Try


    End Function

    ''' <summary>
    ''' Quick-sale counterpart of ADelivery for npide rows of type 6; only ncuenta 1 changes a
    ''' button, any other state is just counted.
    ''' </summary>
    Friend Function AQuickSale() As Int32
        Dim iT As Int32 = 0
        If MaxQuickSale = 0 Then
            Return iT
        End If

        Try
            Dim clmr As Integer
            For clmr = 1 To MaxQuickSale
                BtnQuickSale(clmr).BackgroundImage = My.Resources.tagEmptyFree
                BtnQuickSale(clmr).Text = ""
            Next

        Catch exp As Exception
            MsgBox("¡Existe un error con la estructura de las Mesas,Barras y Deliverys!", vbExclamation + vbOKOnly, "Es necesaria Re-Nombrar el maximo de los puestos")
            Return iT

        End Try

        Dim accSpm As New MySqlConnectionStringBuilder
        accSpm.Server = Ser_localHost
        accSpm.Database = DBGlobal
        accSpm.UserID = UserDordaBexRoot
        accSpm.Password = PassDordaBexRoot
        accSpm.ConnectionTimeout = 240
        Dim ConDBs As MySqlConnectionStringBuilder = accSpm
        Try
            Using connectioneO As New MySqlConnection(ConDBs.ToString())

                connectioneO.Open()
                Dim strSelct1 As String = "select nmesa, ncuenta, nname, ndir, nici,nidcust FROM npide where ntipoi=6"
                Dim commando1 As MySqlCommand = New MySqlCommand(strSelct1, connectioneO)

                Using readerA As MySqlDataReader = commando1.ExecuteReader()

                    While readerA.Read
                        Dim EstaNmesa As Int32 = readerA.GetInt32("nmesa")
                        Dim EstaCuenta As Int32 = readerA.GetInt32("ncuenta")

                        Dim Cadena As String = Microsoft.VisualBasic.Left(readerA.GetString("nname"), 25) + " - " + Microsoft.VisualBasic.Left(readerA.GetString("ndir"), 35)
                        ' A busy quick sale shows the customer name and address in black on the
                        ' busy tag image.
                        Select Case EstaCuenta
                            Case 1
                                BtnQuickSale(EstaNmesa).Font = New Font("Arial", 10, FontStyle.Bold)
                                BtnQuickSale(EstaNmesa).BackgroundImage = My.Resources.tagEmptyBusy
                                BtnQuickSale(EstaNmesa).Text = " Cliente: " & Cadena
                                BtnQuickSale(EstaNmesa).ForeColor = System.Drawing.Color.Black
                            Case Else
                                iT += 1
                        End Select

                    End While
                    connectioneO.Close()
                    Return iT

                End Using
            End Using

        Catch expO As Exception
            MsgBox("¡Existe un error con la estructura de las Mesas,Barras y Deliverys!", vbExclamation + vbOKOnly, "Es necesaria Re-Nombrar el maximo de los puestos")
            Return iT
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the orders grid from npide rows of type 5, newest date first. Any failure is caught
    ''' with no message, leaving the grid with whatever rows were added before it.
    ''' </summary>
    Friend Sub APedidos()
        db1.Columns.Clear()
        Dim lts As Integer
        ' Column keys are the strings "0" to "4", and SuperMono reads the cells by position 0 and
        ' 1 in this same order.
        db1.Columns.Add(CStr(lts), "Fecha")
        lts += 1
        db1.Columns.Add(CStr(lts), "Pedido")
        lts += 1
        db1.Columns.Add(CStr(lts), "Cliente")
        lts += 1
        ' The fourth column's header is taken from IDpais and holds the nici value.
        db1.Columns.Add(CStr(lts), IDpais.ToString)
        lts += 1
        db1.Columns.Add(CStr(lts), "Status")
        lts += 1

        db1.Columns(2).Width = 200

        Dim accspm As New MySqlConnectionStringBuilder
        accspm.Server = Ser_localHost
        accspm.Database = DBGlobal
        accspm.UserID = UserDordaBexRoot
        accspm.Password = PassDordaBexRoot
        accspm.ConnectionTimeout = 240
        Dim constringSpm As MySqlConnectionStringBuilder = accspm
        Try
            Using connectionerP As New MySqlConnection(constringSpm.ToString())
                connectionerP.Open()
                Dim strSelnact5 As String = "select nmesa,nname,nici,nfecha,st,npedpago FROM npide where ntipoi=5 order by nfecha desc"
                Dim commandsle As MySqlCommand = New MySqlCommand(strSelnact5, connectionerP)
                Using readListTickets = commandsle.ExecuteReader
                    Dim Statuspedidos As String
                    db1.Rows.Clear()
                    While readListTickets.Read()
                        Statuspedidos = "No Aplica"
                        ' Status is En Uso when st is true and No Aplica otherwise.
                        Dim StrAbierto As Boolean = readListTickets.GetBoolean("st")
                        If StrAbierto = True Then Statuspedidos = "En Uso"

                        db1.Rows.Add(FechaFormatedCustomFromYMD(readListTickets.GetDateTime("nfecha")), readListTickets.GetInt32("nmesa"), readListTickets.GetString("nname"), readListTickets.GetString("nici"), Statuspedidos)

                    End While
                    connectionerP.Close()
                End Using
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Entering the tables tab repaints tables and bars at once, instead of waiting for the timer.
    ''' </summary>
    Private Sub TabPage1_Enter1(sender As System.Object, e As System.EventArgs) Handles TabPage1.Enter
        ARojos("M", MaxMesas)
        ARojos("B", MaxBarras)
    End Sub



    Private Sub TabPage2_Enter1(sender As System.Object, e As System.EventArgs) Handles TabPage2.Enter
        ADelivery()
    End Sub

    Private Sub TabPage4_Enter1(sender As System.Object, e As System.EventArgs) Handles TabPage4.Enter
        AQuickSale()
    End Sub

    ''' <summary>
    ''' Refreshes everything only when the counter has already reached 2, so two ticks are skipped
    ''' between refreshes.
    ''' </summary>
    Private Sub tmrtime_Tick(sender As System.Object, e As System.EventArgs) Handles tmrtime.Tick
        If Seis6 = 2 Then
            Seis6 = 0
            ARojos("M", MaxMesas)
            ARojos("B", MaxBarras)
            ADelivery()
            APedidos()
            AQuickSale()
        Else
            Seis6 += 1
        End If

    End Sub

    ''' <summary>
    ''' The Focused test lets only a change made by the user relayout the area, so the selection set
    ''' in Load does not trigger it; cmbarea_SelectedIndexChanged is attached to the same event and
    ''' makes the same call.
    ''' </summary>
    Private Sub tlcmbarea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbarea.SelectedIndexChanged
        If cmbarea.Focused = False Then Exit Sub
        AreaDefineNowi(cmbarea.Text)
    End Sub

    ''' <summary>
    ''' Copies the size of the selected table or bar to every one in the current area's range, after
    ''' confirmation. The range comes from ObtenerDatosdeArea, and nothing changes when no area data
    ''' is returned.
    ''' </summary>
    Private Sub tlaplicaoll_Click(sender As System.Object, e As System.EventArgs) Handles tlaplicaoll.Click
        If lbltone.Text = "" Then Exit Sub
        If Lonfih = 0 Then Exit Sub
        Dim Titlemesa As String = "Duplicar datos del Objeto"
        Dim MessyBox As String = "¿Confirme el cambio de tamaño de todas las " & lbltone.Text & " igual al tamaño de la " & lbltone.Text & " " & Lonfih & "?"
        Dim TitkD As Int16 = MsgBox(MessyBox, vbQuestion + vbYesNo, Titlemesa)
        If TitkD = vbNo Then Exit Sub

        Dim Wider As Int32 = 0
        Dim Height As Int32 = 0


        If lbltone.Text = "Mesa" Then
            ' The source size is read before the area lookup, from the button chosen in layout
            ' mode.
            Wider = BtnMesas(Lonfih).Width
            Height = BtnMesas(Lonfih).Height
        Else
            Wider = BtnBarras(Lonfih).Width
            Height = BtnBarras(Lonfih).Height

        End If

        Dim DatosArea As String = ObtenerDatosdeArea(cmbarea.Text)
        Dim DeLaMe As Int32
        Dim HAlaMe As Int32
        Dim DeLaBa As Int32
        Dim HAlaBa As Int32
        If DatosArea <> "" Then
            Dim ArArea() = Split(DatosArea, "|")
            If UBound(ArArea) > 2 Then
                DeLaMe = CInt(Val(ArArea(0)))
                HAlaMe = CInt(Val(ArArea(1)))
                DeLaBa = CInt(Val(ArArea(2)))
                HAlaBa = CInt(Val(ArArea(3)))
            End If
        Else
            MsgBox("¡No se puede obtener la configuración de los parametros de area!", vbExclamation, "Error al recopilar Datos")
            Exit Sub
        End If

        Dim Ider As Int32 = 0

        ' Only buttons inside the area's from-to range are resized; positions stay as they are.
        If lbltone.Text = "Mesa" Then
            For Ider = DeLaMe To HAlaMe
                BtnMesas(Ider).Width = Wider
                BtnMesas(Ider).Height = Height
            Next Ider
        Else
            For Ider = DeLaBa To HAlaBa
                BtnBarras(Ider).Width = Wider
                BtnBarras(Ider).Height = Height
            Next
        End If
    End Sub

    ''' <summary>
    ''' Leaves layout mode and writes every table and bar geometry to the layout file through
    ''' DefineAreaSave.
    ''' </summary>
    Private Sub tlalmacenafocnf_Click(sender As System.Object, e As System.EventArgs) Handles tlalmacenafocnf.Click
        lbltone.Text = ""
        tlsaveconf.Visible = False
        Isinfconf = False
        cmbarea.Enabled = True
        DefineAreaSave()
    End Sub

    ''' <summary>
    ''' Each click adds 10 to the selected button's width; growth is refused once the width is 500
    ''' or more, so a width of 495 can still reach 505.
    ''' </summary>
    Private Sub tlwplus_Click(sender As System.Object, e As System.EventArgs) Handles tlwplus.Click
        If lbltone.Text = "" Then Exit Sub
        If Lonfih = 0 Then Exit Sub
        If lbltone.Text = "Mesa" Then
            If BtnMesas(Lonfih).Width >= 500 Then Exit Sub
            BtnMesas(Lonfih).Width = BtnMesas(Lonfih).Width + 10
        Else
            If BtnBarras(Lonfih).Width >= 500 Then Exit Sub
            BtnBarras(Lonfih).Width = BtnBarras(Lonfih).Width + 10
        End If
    End Sub

    ''' <summary>
    ''' Height counterpart of tlwplus, with the same step of 10 and the same limit of 500.
    ''' </summary>
    Private Sub tlhplus_Click(sender As System.Object, e As System.EventArgs) Handles tlhplus.Click
        If lbltone.Text = "" Then Exit Sub
        If Lonfih = 0 Then Exit Sub
        If lbltone.Text = "Mesa" Then
            If BtnMesas(Lonfih).Height >= 500 Then Exit Sub
            BtnMesas(Lonfih).Height = BtnMesas(Lonfih).Height + 10
        Else
            If BtnBarras(Lonfih).Height >= 500 Then Exit Sub
            BtnBarras(Lonfih).Height = BtnBarras(Lonfih).Height + 10
        End If
    End Sub

    ''' <summary>
    ''' Each click removes 10 from the width and is refused at 10 or below, so from 15 the width can
    ''' still fall to 5.
    ''' </summary>
    Private Sub tlwmenos_Click(sender As System.Object, e As System.EventArgs) Handles tlwmenos.Click
        If lbltone.Text = "" Then Exit Sub
        If Lonfih = 0 Then Exit Sub
        If lbltone.Text = "Mesa" Then
            If BtnMesas(Lonfih).Width <= 10 Then Exit Sub
            BtnMesas(Lonfih).Width = BtnMesas(Lonfih).Width - 10
        Else
            If BtnBarras(Lonfih).Width <= 10 Then Exit Sub
            BtnBarras(Lonfih).Width = BtnBarras(Lonfih).Width - 10
        End If
    End Sub

    ''' <summary>
    ''' Height counterpart of tlwmenos, with the same step and limit.
    ''' </summary>
    Private Sub tlhminus_Click(sender As System.Object, e As System.EventArgs) Handles tlhminus.Click
        If lbltone.Text = "" Then Exit Sub
        If Lonfih = 0 Then Exit Sub
        If lbltone.Text = "Mesa" Then
            If BtnMesas(Lonfih).Height <= 10 Then Exit Sub
            BtnMesas(Lonfih).Height = BtnMesas(Lonfih).Height - 10
        Else
            If BtnBarras(Lonfih).Height <= 10 Then Exit Sub
            BtnBarras(Lonfih).Height = BtnBarras(Lonfih).Height - 10
        End If
    End Sub

    ''' <summary>
    ''' Same guard and same call as tlcmbarea_SelectedIndexChanged on the same event.
    ''' </summary>
    Private Sub cmbarea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbarea.SelectedIndexChanged
        If cmbarea.Focused = False Then Exit Sub
        AreaDefineNowi(cmbarea.Text)
    End Sub
    ''' <summary>
    ''' Writes the layout file AreaDefineNowi reads: one M line for all tables and one B line for
    ''' all bars, every button in index order whatever the area. A line is left out when its count
    ''' is 0.
    ''' </summary>
    Private Function DefineAreaSave() As Boolean
        Dim FileNamriH As String = RutaMain.ToString + EmpFolder + "Data\_xpstabs_set.dat"
        Try
            ' Output mode replaces any previous file, so the file always mirrors the current
            ' buttons.
            FileOpen(1, FileNamriH, OpenMode.Output)
            Dim StrMesas As String = ""
            If MaxMesas > 0 Then
                For eki As Int32 = 1 To MaxMesas
                    ' Each entry is top*left*width*height*0 followed by a pipe, for example
                    ' "50*0*90*90*0|"; the trailing pipe gives the split count that AreaDefineNowi
                    ' checks against MaxMesas.
                    StrMesas += CStr(BtnMesas(eki).Top) + "*" + CStr(BtnMesas(eki).Left) + "*" + CStr(BtnMesas(eki).Width) + "*" + CStr(BtnMesas(eki).Height) + "*0|"
                Next
                PrintLine(1, "M" & StrMesas)
            End If
            Dim StrBarras As String = ""
            If MaxBarras > 0 Then
                For enx = 1 To MaxBarras
                    StrBarras += CStr(BtnBarras(enx).Top) + "*" + CStr(BtnBarras(enx).Left) + "*" + CStr(BtnBarras(enx).Width) + "*" + CStr(BtnBarras(enx).Height) + "*0|"
                Next enx
                PrintLine(1, "B" & StrBarras)
            End If
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            ' On failure the error is passed to Errores_locales and False is returned; the file
            ' may then be partly written.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            Return False
        End Try
    End Function

    Private Sub mnusalir_Click(sender As System.Object, e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the product search in General mode with its add button disabled.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles tlbuscarprod.Click
        Busqueda.lblllamada.Text = "General"
        Busqueda.Tladd.Enabled = False
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles tlexit.Click
        mnusalir.PerformClick()
    End Sub

    Private Sub restauranteset_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles tloperadores.Click
        Main.mnuinfo.PerformClick()
    End Sub

    ''' <summary>
    ''' Switches info-only mode and swaps the toolbar icon to show the current state.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles tlmessage.Click
        If Detallelugar = 0 Then
            Detallelugar = 1
            tlmessage.Image = My.Resources.comment_delete
        Else
            Detallelugar = 0
            tlmessage.Image = My.Resources.comment
        End If
    End Sub

    ''' <summary>
    ''' Returns require operators on shift and go through Seguro with code 24.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles tldevoluciones.Click
        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If
        Main.UpdateHeres()
        Seguro(24, "")
    End Sub

    ''' <summary>
    ''' Clicking a row only loads it into the labels; opening it needs a double click, Enter, or
    ''' tlfct.
    ''' </summary>
    Private Sub Db1_Click(sender As System.Object, e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub

        Slrow = db1.CurrentRow.Index
        SuperMono()
    End Sub

    Private Sub Db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub

        Slrow = db1.CurrentRow.Index
        SuperMono()
    End Sub

    ''' <summary>
    ''' A double click selects the row and then opens it, unless its order number reads as 0.
    ''' </summary>
    Private Sub Db1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles db1.DoubleClick

        If db1.Rows.Count = 0 Then Exit Sub

        Slrow = db1.CurrentRow.Index
        SuperMono()

        If Val(lblpedido.Text) = 0 Then Exit Sub
        tlfct.PerformClick()

    End Sub

    ''' <summary>
    ''' Enter opens the order already selected in lblpedido, without reselecting.
    ''' </summary>
    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = vbCr Then
            If Val(lblpedido.Text) = 0 Then Exit Sub
            tlfct.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Copies the date and the order number of row Slrow into the labels and enables tlfct; Val
    ''' turns a non-numeric order cell into 0.
    ''' </summary>
    Private Sub SuperMono()
        If db1.Rows.Count = 0 Then Exit Sub

        tlfct.Enabled = True
        lblfecha.Text = CStr(db1.Item(0, Slrow).Value)
        lblpedido.Text = CStr(Val(db1.Item(1, Slrow).Value))
    End Sub
    ''' <summary>
    ''' Opens the selected order as place type P, after the operators check, the day check,
    ''' info-only mode and the busy check.
    ''' </summary>
    Private Sub Tlfct_Click(sender As System.Object, e As System.EventArgs) Handles tlfct.Click
        If VerificarOperadoresEnTurno() = False Then
            Exit Sub
        End If
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("¡Debe iniciar el dia!", vbInformation, "Dia Finalizado")
            Exit Sub
        End If

        If Detallelugar = 1 Then
            SoloInforma("P", Val(lblpedido.Text))
            Exit Sub
        End If
        If CheckTableOn("P", Val(lblpedido.Text)) Then
            MsgBox("¡El Pedido esta siendo editado por Otro Equipo!", vbExclamation, "Despacho en Edición")
            Exit Sub
        End If
        ' The button stays disabled until another row is selected through SuperMono, which stops
        ' the same order being opened twice.
        tlfct.Enabled = False
        ' Orders carry no waiter name into the sales form.
        ventas.LblMesname.Text = ""
        ventas.lblTipoPlace.Text = "Pedido"
        ventas.lblNroPlace.Text = CStr(Val(lblpedido.Text))
        AbrirCuentaPLace(True, DevTiposPuestosINT("P"), Val(lblpedido.Text), DevNumeroCuentaAjustadoInt(1))
        ventas.ShowDialog()


    End Sub

    Private Sub tlrefresh_Click(sender As System.Object, e As System.EventArgs) Handles tlrefresh.Click
        APedidos()
    End Sub

    ''' <summary>
    ''' Enters layout mode and shows the save toolbar; lbltone is cleared so that no button counts
    ''' as selected until one is clicked.
    ''' </summary>
    Private Sub DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirUbicacionesYTamañoDeMesasYBarrasToolStripMenuItem.Click
        lbltone.Text = ""
        Isinfconf = True
        tlsaveconf.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the layout file after confirmation and relays the default area on the grid; if no
    ''' file exists nothing happens and no message appears.
    ''' </summary>
    Private Sub RestaurarValoresDeMesasYBarrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarValoresDeMesasYBarrasToolStripMenuItem.Click
        Dim MessyBox As String = "Confirme qe desea eliminar las configuraciones previas de organización de Mesas y Barras"
        Dim TitkD As Int16 = MsgBox(MessyBox, vbQuestion + vbYesNo, "Restaurar configuración por defecto")
        If TitkD = vbNo Then Exit Sub
        Dim FileNamriH As String = RutaMain.ToString + EmpFolder + "Data\_xpstabs_set.dat"

        If My.Computer.FileSystem.FileExists(FileNamriH) Then
            My.Computer.FileSystem.DeleteFile(FileNamriH)
            ' The success message and relayout happen only when the file is confirmed gone.
            If Not My.Computer.FileSystem.FileExists(FileNamriH) Then
                MsgBox("¡Restaurada la configuración de posicionamiento y distribución satisfactoriamente!", vbInformation, "Cambios ejecutados")
                AreaDefineNowi(VipNameArea.ToString)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks a waiter for the place in TempPLace and TemPLaceNumber and stores the outcome in
    ''' HRespA as well as returning it. Nopcion 1 looks up by numeric id, any other value by code;
    ''' the waiter's range, the vcom1 flag and any waiter already assigned to the place decide the
    ''' answer.
    ''' </summary>
    Friend Function FinalIngresarPlace(Nkey As String, Nopcion As Int16) As Boolean
        ' HRespA is cleared first, so every early exit leaves it False.
        HRespA = False
        If Nkey = "" Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim PermiteE As Boolean = False
        Dim nombreMesonero As String = ""
        Dim vcom1 As Int32 = 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        Dim componentQuery As String = "vcode=@vcode"
        ' With Nopcion 1 the id is inserted as a number through Val, for example "12a" becomes 12;
        ' otherwise the code goes in as the @vcode parameter.
        If Nopcion = 1 Then
            componentQuery = "vid=" & Val(Nkey)
        Else
            MyCommand.Parameters.AddWithValue("@vcode", Nkey)
        End If
        MyCommand.CommandText = "select vid,vnombre,mb1,mb2,mb3,mb4,vcom1 from mesoneros where " & componentQuery
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' A matching row allows entry unless a range below excludes this place; with no row
            ' PermiteE stays False.
            If MyData.Rows.Count > 0 Then
                PermiteE = True
                nombreMesonero = MyData.Rows(0).Item("vid").ToString + "-" + MyData.Rows(0).Item("vnombre").ToString
                vcom1 = CInt(Val(MyData.Rows(0).Item("vcom1").ToString))
                ' For tables (TempPLace 0) a range is applied only when mb1 and mb2 are both above
                ' 0. Example: mb1 1 and mb2 10 allow table 7 and refuse table 12.
                If TempPLace = 0 And Val(MyData.Rows(0).Item("mb1").ToString) > 0 And Val(MyData.Rows(0).Item("mb2").ToString) > 0 Then
                    If TemPLaceNumber >= Val(MyData.Rows(0).Item("mb1").ToString) And TemPLaceNumber <= Val(MyData.Rows(0).Item("mb2").ToString) Then
                        PermiteE = True
                    Else
                        PermiteE = False
                    End If
                End If

                ' Bars (TempPLace 1) use mb3 and mb4 the same way.
                If TempPLace = 1 And Val(MyData.Rows(0).Item("mb3").ToString) > 0 And Val(MyData.Rows(0).Item("mb4").ToString) > 0 Then
                    If TemPLaceNumber >= Val(MyData.Rows(0).Item("mb3").ToString) And TemPLaceNumber <= Val(MyData.Rows(0).Item("mb4").ToString) Then
                        PermiteE = True
                    Else
                        PermiteE = False
                    End If
                End If

            End If

            CN_Close(CoN)
            ' The connection is closed before GetMesoneroNameFromDb runs, so that call works with
            ' its own connection state.
            Dim EnTurno As String = GetMesoneroNameFromDb(CType(TempPLace, Int16), CType(TemPLaceNumber, Int32))
            Dim ImAlloowEnless As Boolean = False
            ' vcom1 equal to 1 lifts any range restriction.
            If vcom1 = 1 Then
                PermiteE = True
            End If
            If EnTurno <> "" Then
                ' Names are compared on their first 25 characters in the form id-name. A different
                ' waiter already on the place blocks entry unless vcom1 is 1.
                If Microsoft.VisualBasic.Left(EnTurno, 25) <> Microsoft.VisualBasic.Left(nombreMesonero, 25) Then
                    If vcom1 = 0 Then
                        MsgBox("¡Existe un Mesonero asignado a esta mesa o Barra!", vbExclamation, "Mesonero previo Asignado (" + EnTurno + ")")
                        PermiteE = False
                    Else
                        ImAlloowEnless = True
                        PermiteE = True
                    End If
                End If
            End If

            If PermiteE Then
                HRespA = True
                ' The sales form gets this waiter's name unless vcom1 is 1 and a waiter is already
                ' assigned, in which case the assigned name is left.
                If vcom1 = 0 Or EnTurno = "" Then
                    ventas.LblMesname.Text = nombreMesonero
                End If
            Else
                HRespA = False
            End If

            Return HRespA

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function


End Class
