''' <summary>
''' Customer display: while a sale is made, the items (DbCuenta), the customer (Label7) and the
''' totals (LblDesign) that EscribeInVisorPublicity copies; between sales the items column is
''' closed and the screen shows the advertising pictures of the Publicidad folder, one after
''' another in random order (the program's notice when there are none). It opens on a second
''' screen when there is one.
''' </summary>
Public Class Publicidad
    Dim Imagenes As New List(Of String)
    Dim Azar As New Random

    Private ReadOnly Property CarpetaPublicidad As String
        Get
            Return RutaMain.ToString & EmpFolder & "Publicidad\"
        End Get
    End Property

    Private Sub Publicidad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
        Me.Dispose()
    End Sub

    Private Sub Publicidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DbCuenta.Columns.Clear()
        DbCuenta.Columns.Add("cant", "Cant.")
        DbCuenta.Columns.Add("describe", "Descripción")
        DbCuenta.Columns.Add("precio", "Precio")
        DbCuenta.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCuenta.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Label7.BackColor = MyColorDordaBex
        LblDesign.BackColor = MyColorDordaBex
        LblDesign.Text = "Sistemas DordaBex - Hotel "
        lblanuncio.Text = Publicity
        Dim pantallas() As Screen = Screen.AllScreens
        If pantallas.Length > 1 Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = pantallas(1).WorkingArea.Location
            Me.WindowState = FormWindowState.Maximized
        End If
        Try
            If My.Computer.FileSystem.DirectoryExists(CarpetaPublicidad) Then
                For Each f As String In My.Computer.FileSystem.GetFiles(CarpetaPublicidad, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg", "*.png", "*.bmp", "*.gif")
                    Imagenes.Add(f)
                Next
            End If
        Catch ex As Exception
        End Try
        SiguienteImagen()
        Timer1.Enabled = True
        ReOrdenarColumnas()
    End Sub

    ''' <summary>
    ''' Fits the items' columns to the width the items column has now and shows the last item.
    ''' </summary>
    Friend Sub ReOrdenarColumnas()
        If DbCuenta.Columns.Count < 3 Then Exit Sub
        tl2.PerformLayout()
        Dim ancho As Integer = Math.Max(60, DbCuenta.ClientSize.Width - 4)
        DbCuenta.Columns(0).Width = CInt(ancho * 0.15)
        DbCuenta.Columns(2).Width = CInt(ancho * 0.25)
        DbCuenta.Columns(1).Width = Math.Max(20, ancho - DbCuenta.Columns(0).Width - DbCuenta.Columns(2).Width)
        If DbCuenta.RowCount > 0 Then DbCuenta.FirstDisplayedScrollingRowIndex = DbCuenta.RowCount - 1
        DbCuenta.ClearSelection()
    End Sub

    Private Sub SiguienteImagen()
        If Imagenes.Count = 0 Then
            pbpublicidad.Visible = False
            lblanuncio.Visible = True
            Exit Sub
        End If
        Dim f As String = Imagenes(Azar.Next(Imagenes.Count))
        Try
            Dim anterior As Image = pbpublicidad.Image
            Using s As New IO.FileStream(f, IO.FileMode.Open, IO.FileAccess.Read)
                pbpublicidad.Image = New Bitmap(Image.FromStream(s))
            End Using
            If anterior IsNot Nothing Then anterior.Dispose()
            pbpublicidad.Visible = True
            lblanuncio.Visible = False
        Catch ex As Exception
            Imagenes.Remove(f)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        SiguienteImagen()
    End Sub

    Private Sub Publicidad_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If tl2.ColumnStyles.Count > 0 AndAlso tl2.ColumnStyles(0).Width > 0 Then tl2.ColumnStyles(0).Width = tl2.Width / 2
        ReOrdenarColumnas()
    End Sub
End Class
