''' <summary>
''' Banks and bank accounts (table banco, balance btotal) added, edited and deleted in the grid.
''' The movements that Guardar_Bancos_Moving writes for a bank in a month (the file
''' Servicios\ named by bid, month and year, "1ENE-2024.ban": date, concept, reference, amount, + or -,
''' ...) are listed
''' for the selected account and the month of dtmes, to reconcile them with the bank statement.
''' </summary>
Public Class Bancos
    Public Sub New()
        InitializeComponent()
        Tabla = "banco"
    End Sub

    Private Sub tlmovimientos_Click(sender As Object, e As EventArgs) Handles tlmovimientos.Click
        If dbtabla.CurrentRow Is Nothing OrElse dbtabla.CurrentRow.IsNewRow Then Exit Sub
        Dim nbid As Integer = Val(dbtabla.CurrentRow.Cells("bid").Value.ToString)
        Dim mes As Date = dtmes.Value
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & nbid & Strings.Left(Dev_Mes(mes.Month), 3).ToUpper & "-" & mes.Year & ".ban"
        Dim t As New DataTable
        For Each col As String In {"Fecha", "Concepto", "Referencia", "Monto", "Tipo", "Origen"}
            t.Columns.Add(col)
        Next
        Dim saldo As Double = 0
        If My.Computer.FileSystem.FileExists(archivo) Then
            For Each linea As String In IO.File.ReadAllLines(archivo)
                Dim p() As String = Split(Mid(linea, 2), vbTab)
                If UBound(p) < 4 Then Continue For
                t.Rows.Add(p(0), p(1), p(2), My_Formati(NumeroDe(p(3)), decTot, 1), IIf(Trim(p(4)) = "-", "Retiro", "Depósito"), IIf(UBound(p) >= 6, p(6), ""))
                saldo += IIf(Trim(p(4)) = "-", -NumeroDe(p(3)), NumeroDe(p(3)))
            Next
        End If
        t.Rows.Add("", "Neto del mes", "", My_Formati(saldo, decTot, 1), "", "")
        ImprimirListado("Movimientos " & dbtabla.CurrentRow.Cells("bnombre").Value.ToString & " " & Format(mes, "MM/yyyy"), t)
    End Sub
End Class
