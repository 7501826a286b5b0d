''' <summary>
''' Fiscal printer console for the invoice printer (ImpFact): reads the printer's data (serial,
''' tax ID, date and time, next invoice and Z numbers) and checks its date through the fiscal
''' layer (Fiscales), prints the X report and the Z closing, and the fiscal memory reports by
''' dates or by Z numbers (ConsolaFiscal).
''' </summary>
Public Class FiscalInf

    ''' <summary>
    ''' The label holds the printer name, and every message box on this form uses its text as the
    ''' title. Both date pickers start at today.
    ''' </summary>
    Private Sub FiscalInf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblimpresora.Text = ImpFact.ToString
        dtdesde.Value = Today
        dthasta.Value = Today
        txtdatos.Text = ""
    End Sub

    Private Sub Resultado(ByVal nok As Boolean, ByVal nque As String)
        ' Success needs both a True result and a clear PFNerror flag. Each button clears the flag
        ' before its call, so an error left by an earlier call does not count here.
        If nok And Not PFNerror Then
            MsgBox("¡" & nque & " satisfactorio!", MsgBoxStyle.Information, lblimpresora.Text)
        Else
            MsgBox("¡No se pudo completar: " & nque & "!" & vbCrLf & "Verifique la conexión con la impresora fiscal.", MsgBoxStyle.Exclamation, lblimpresora.Text)
        End If
    End Sub

    Private Sub BtnLeer_Click(sender As Object, e As EventArgs) Handles BtnLeer.Click
        PFNerror = False
        Dim pf As New Fiscales
        ' When PFNerror is set after this read, the shared values below are not shown.
        pf.Get_FuncionesPF(ImpFact.ToString, 0)
        If PFNerror Then
            txtdatos.Text = "Sin comunicación con la impresora fiscal."
            Exit Sub
        End If
        txtdatos.Text = "Serial: " & SerialMaquinaN.ToString & vbCrLf &
                        IDpais.ToString & ": " & FraudeRif.ToString & vbCrLf &
                        "Fecha: " & Pfdate.ToString & vbCrLf &
                        "Hora: " & pftime.ToString & vbCrLf &
                        "Próxima factura: " & NFacturaGeneral & vbCrLf &
                        "Próximo cierre Z: " & lAZz
    End Sub

    Private Sub BtnFecha_Click(sender As Object, e As EventArgs) Handles BtnFecha.Click
        PFNerror = False
        Dim pf As New Fiscales
        pf.Get_FuncionesPF(ImpFact.ToString, 0)
        ' Only a True result gets a message from this handler; a mismatch gets none here.
        If pf.Get_fechayhoraPF(ImpFact.ToString) Then
            MsgBox("¡La fecha de la impresora fiscal coincide con la del sistema!", MsgBoxStyle.Information, lblimpresora.Text)
        End If
    End Sub

    Private Sub BtnReporteX_Click(sender As Object, e As EventArgs) Handles BtnReporteX.Click
        PFNerror = False
        Resultado(New ConsolaFiscal(ImpFact.ToString).ReporteX(), "Reporte X")
    End Sub

    Private Sub BtnCierreZ_Click(sender As Object, e As EventArgs) Handles BtnCierreZ.Click
        ' The Z closing runs only after an explicit Yes; any other answer leaves before the
        ' printer is called.
        If MsgBox("¿Confirme que desea realizar el Cierre Z de la impresora fiscal?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, lblimpresora.Text) <> MsgBoxResult.Yes Then Exit Sub
        PFNerror = False
        Dim pf As New Fiscales
        Resultado(pf.Set_CierreZ(ImpFact.ToString), "Cierre Z")
    End Sub

    Private Sub BtnMemFechas_Click(sender As Object, e As EventArgs) Handles BtnMemFechas.Click
        PFNerror = False
        Resultado(New ConsolaFiscal(ImpFact.ToString).MemoriaPorFechas(dtdesde.Value, dthasta.Value), "Reporte de memoria fiscal")
    End Sub

    Private Sub BtnMemZetas_Click(sender As Object, e As EventArgs) Handles BtnMemZetas.Click
        ' Val turns empty or non-numeric text into 0, so a missing start is rejected, as is an end
        ' below the start: 5 to 3 fails, 5 to 5 passes.
        If Val(txtz1.Text) = 0 Or Val(txtz2.Text) < Val(txtz1.Text) Then
            MsgBox("¡Indique los números de Z desde y hasta!", MsgBoxStyle.Exclamation, lblimpresora.Text)
            Exit Sub
        End If
        PFNerror = False
        ' The range goes on as the typed text, not as the Val results checked above.
        Resultado(New ConsolaFiscal(ImpFact.ToString).MemoriaPorZetas(txtz1.Text, txtz2.Text), "Reporte de memoria fiscal")
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
