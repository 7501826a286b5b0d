''' <summary>
''' Company selection: lists the companies of the settings file (Center\eLoad.ini) and makes the
''' chosen one the company in use, then loads it as the program does at start.
''' </summary>
Public Class EmpresaS

    ''' <summary>
    ''' One dictionary per company block in the settings file. Grid row i shows block i, and
    ''' Seleccionar relies on that match.
    ''' </summary>
    Private Bloques As New List(Of Dictionary(Of String, String))

    Private Sub EmpresaS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Bloques = ConfRut.LeerDatosServidor(ConfRut.ArchivoDatos())
        Dim enUso As Integer = ConfRut.BloqueEnUso(Bloques)
        dbempresas.Rows.Clear()
        For i As Integer = 0 To Bloques.Count - 1
            Dim b As Dictionary(Of String, String) = Bloques(i)
            ' A "*" marks the block that BloqueEnUso reports as in use.
            dbempresas.Rows.Add(If(i = enUso, "*", ""), b("NAME"), b("DBASE") & b("PATH4"), b("SERVER"), TnFold & b("PATH5"))
        Next
        ' When BloqueEnUso returns a negative value, the grid keeps its default current cell.
        If enUso >= 0 Then dbempresas.CurrentCell = dbempresas.Rows(enUso).Cells(1)
    End Sub

    Private Sub btnseleccionar_Click(sender As Object, e As EventArgs) Handles btnseleccionar.Click
        Seleccionar()
    End Sub

    Private Sub dbempresas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbempresas.CellDoubleClick
        If e.RowIndex >= 0 Then Seleccionar()
    End Sub

    Private Sub Seleccionar()
        If dbempresas.CurrentRow Is Nothing Then Exit Sub
        Dim elegida As Integer = dbempresas.CurrentRow.Index
        ' Choosing the company already in use only closes the window, with no file write and no
        ' reload.
        If elegida = ConfRut.BloqueEnUso(Bloques) Then
            Me.Close()
            Exit Sub
        End If
        For i As Integer = 0 To Bloques.Count - 1
            ' The chosen block gets PREF "1" and every other block gets "0".
            Bloques(i)("PREF") = If(i = elegida, "1", "0")
        Next
        ' If saving fails, the window stays open and nothing is reloaded, but the PREF values stay
        ' changed in Bloques.
        If Not ConfRut.GuardarDatosServidor(ConfRut.ArchivoDatos(), Bloques) Then
            MsgBox("¡No se pudo cambiar la empresa!", MsgBoxStyle.Critical, "Selección de Empresa")
            Exit Sub
        End If
        ' The window closes first, and ReinicioEmpresa runs only when LeerInicio returns True.
        Me.Close()
        If LeerInicio() Then ReinicioEmpresa()
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class
