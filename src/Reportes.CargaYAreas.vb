' Runs the report picker form: it offers day, month or range choices with two dates, and a list
' view that shows either the main report categories or the reports inside one category.
' PrepararEntorno can preset the dates, range and category before the form loads. It sets
' DondeRespondo to a nonzero value so Reportes_Load keeps those values instead of its defaults.
' AMainReportes_List fills the category rows, each carrying a numeric code. AReportes_List takes
' such a code and hands it to the category's Rep_ method. lbldondel.Tag and Text hold the current
' category, 0 meaning the main list.
Imports MySql.Data.MySqlClient
Imports System.Web.Script.Serialization
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' fecha1 and fecha2 must be text that CDate can parse, otherwise a cast exception is raised.
    ''' Tag 1 with text "Productos" marks the Productos category as current. If nanswer is 0,
    ''' Reportes_Load overwrites everything set here with its defaults.
    ''' </summary>
    Friend Sub PrepararEntorno(ByVal nanswer As Byte, ByVal fecha1 As String, ByVal fecha2 As String, ByVal nrango As String)
        DondeRespondo = nanswer
        Call CargarParametros()
        date1.Value = CDate(fecha1)
        date2.Value = CDate(fecha2)
        cmbramgo.Text = nrango
        lbldondel.Tag = 1
        lbldondel.Text = "Productos"
    End Sub
    ''' <summary>
    ''' The list is cleared first, so being called from both PrepararEntorno and Reportes_Load never
    ''' duplicates the three options.
    ''' </summary>
    Public Sub CargarParametros()
        cmbramgo.Items.Clear()
        cmbramgo.Items.Add("Día")
        cmbramgo.Items.Add("Mes")
        cmbramgo.Items.Add("Rango")
    End Sub
    Private Sub Reportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitulo.Text = ("Selección de Reportes Historicos")
        LvReportes.Items.Clear()
        LvReportes.GridLines = True
        LvReportes.View = View.Tile
        ' Defaults apply only when no caller preset the form: both dates take the date shown in
        ' Main.lblfecaja, and the main list becomes current (Tag 0).
        If DondeRespondo = 0 Then
            Call CargarParametros()
            date1.Value = CDate(Main.lblfecaja.Text)
            date2.Value = CDate(Main.lblfecaja.Text)
            cmbramgo.Text = "Día"
            lbldondel.Text = ""
            lbldondel.Tag = 0
        End If
        Call SiSeleccionar()
        Me.Location = New Point(4, 6)
    End Sub
    ''' <summary>
    ''' Each row gets its text and image index, then subitem 1 holds the category code that
    ''' AReportes_List expects as worepor (Productos 1 through Licores 8), subitem 2 a description
    ''' and subitem 3 a zero. tlrestar is disabled because there is no upper level to return to.
    ''' </summary>
    Sub AMainReportes_List()
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        lbldondel.Tag = 0
        tlrestar.Enabled = False
        ' Clear also removes the columns, so the single full-width column must be added again.
        LvReportes.Clear()
        LvReportes.Items.Clear()
        LvReportes.Columns.Add("Reportes Principales", LvReportes.Width, HorizontalAlignment.Left)
        ' ik is the index of the row just added, so its subitems attach to it; it must advance
        ' after every row.
        Dim ik As Integer = 0
        LvReportes.Items.Add("Productos", 3) : LvReportes.Items(ik).SubItems.Add(1) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes referente a productos") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Servicios", 6) : LvReportes.Items(ik).SubItems.Add(2) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes referente a servicios") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Libros", 0) : LvReportes.Items(ik).SubItems.Add(3) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes referente a libros legales") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Seguridad", 4) : LvReportes.Items(ik).SubItems.Add(4) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes referente a Seguridad") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Gerencial", 7) : LvReportes.Items(ik).SubItems.Add(5) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes gerenciales") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Pagos y Cobros", 1) : LvReportes.Items(ik).SubItems.Add(6) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes referente a movimientos de dinero") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        LvReportes.Items.Add("Hotelería", 8) : LvReportes.Items(ik).SubItems.Add(7) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes con referencia al area de Hotel") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        ' The Licores row (code 8) is added only when ModMain.ManejaLicores is True; otherwise the
        ' list has seven rows.
        If ModMain.ManejaLicores = True Then : LvReportes.Items.Add("Licores", 9) : LvReportes.Items(ik).SubItems.Add(8) : LvReportes.Items(ik).SubItems.Add("Muestra todos los reportes vinculados a licores") : LvReportes.Items(ik).SubItems.Add(0) : ik += 1
        End If
    End Sub
    ''' <summary>
    ''' sel_cmd is passed unchanged to the chosen Rep_ method. For a worepor outside 1 to 8, Tag
    ''' still takes that value but the list keeps only its header and lbldondel's text is not
    ''' changed.
    ''' </summary>
    Friend Sub AReportes_List(ByVal sel_cmd As String, ByVal worepor As Integer)
        tlrestar.Enabled = True
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        LvReportes.Clear()
        LvReportes.Items.Clear()
        LvReportes.Columns.Add("Reportes Disponibles", LvReportes.Width, HorizontalAlignment.Left)
        lbldondel.Tag = worepor
        If worepor = 1 Then
            lbldondel.Text = "Productos"
            Call Rep_Productos(sel_cmd)
        ElseIf worepor = 2 Then
            lbldondel.Text = "Servicios"
            Call Rep_Servicios(sel_cmd)
        ElseIf worepor = 3 Then
            lbldondel.Text = "Libros"
            Call Rep_Libros(sel_cmd)
        ElseIf worepor = 4 Then
            lbldondel.Text = "Seguridad"
            Call Rep_Seguridad(sel_cmd)
        ElseIf worepor = 5 Then
            lbldondel.Text = "Gerencial"
            Call Rep_Gerencial(sel_cmd)
        ElseIf worepor = 6 Then
            lbldondel.Text = "Pagos y Cobros"
            Call Rep_PagosyCobros(sel_cmd)
        ElseIf worepor = 7 Then
            lbldondel.Text = "Hotelería"
            Call Rep_Hoteleria(sel_cmd)
        ElseIf worepor = 8 Then
            lbldondel.Text = "Licores"
            Call Rep_LicoresAll(sel_cmd)
        End If
    End Sub
End Class
