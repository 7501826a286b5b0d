''' <summary>
''' Form that either renews a guest's stay or changes the room, depending on how Haberlo is called.
''' For a renewal, CalcularStatusRegistro uses the labels as shared state. It counts nights or
''' fractions, then calls TimeProcess to work out the checkout and the renewal time. It then
''' compares the stored checkout with today and the current time to flag overstays, and enables
''' tlpalicar only when a renewal is valid. Applying asks for confirmation, updates prereserv
''' through ChangueStatusProcessRenoval, and updates reservlstin only if that first update
''' succeeded.
''' </summary>
Public Class Renovar
    Private whoe As Short
    Dim amor As New Funcioncitas_Htl
    Private Sub Renovar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Renovar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.BackColor = MyColorDordaBex
    End Sub
    ''' <summary>
    ''' An inott of 1 only retitles the form; any other value also runs the full status calculation,
    ''' so the labels must already be filled in.
    ''' </summary>
    Friend Sub Haberlo(ByVal inott As Integer)
        If inott = 1 Then
            Me.Text = "Cambiar de Habitación"
        Else
            Me.Text = "Renovar Hospedaje"
            CalcularStatusRegistro()
        End If
    End Sub

    ''' <summary>
    ''' The stay type from EstadiasINT picks the unit: above 1 the stay is counted in fractions,
    ''' with at least 1; otherwise nights are whole days from the entry date to date2.
    ''' </summary>
    Sub Calcularnoches()
        Dim mint As Integer = amor.EstadiasINT(Label7.Text)

        If mint > 1 Then
            lblcuantoes.Text = "Fracción"
            If lblnoches.Text = 0 Then
                lblnoches.Text = 1
            End If
        Else
            lblcuantoes.Text = "Noches"
            lblnoches.Text = Calcnoches(CDate(lblfingreso.Text), date2.Value)
        End If

    End Sub
    ''' <summary>
    ''' A date after dFin gives a negative count, because the integer division truncates toward
    ''' zero: -129600 seconds gives -1.
    ''' </summary>
    Public Function Calcnoches(ByVal dInicio As DateTime, ByVal dFin As DateTime) As String
        Dim sRes As Integer
        Dim anos As Integer = 0
        ' Integer division counts whole 24-hour periods only; 129600
        ' seconds (a day and a half) gives 1.
        anos = Str(DateDiff("s", dInicio, dFin) \ 86400)
        sRes = anos
        Calcnoches = anos
    End Function
    Public Sub CalcularStatusRegistro()
        Dim mintelegido As Integer = 0
        ' Only the branches that set the green flag also add 20 to mintelegido, and reaching 20 is
        ' what enables tlpalicar at the end.
        pict4.BackgroundImage = My.Resources._error
        Calcularnoches()

        Dim mint As Integer = amor.EstadiasINT(Label7.Text)
        If mint > 1 Then
            date2.Enabled = False
            pict4.BackgroundImage = My.Resources.flag_green
            mintelegido = mintelegido + 20
        Else
            date2.Enabled = True
            If Val(lblnoches.Text) > 0 Then
                ' For a nightly stay the flag turns green only when the chosen date is later than
                ' the current checkout; the same or an earlier date keeps the error image and the
                ' button disabled.
                If date2.Value > CDate(lblfsalida.Text) Then
                    pict4.BackgroundImage = My.Resources.flag_green
                    mintelegido = mintelegido + 20
                End If
            Else
                pict4.BackgroundImage = My.Resources._error
            End If
        End If
        ' This runs before the overdue check, so for stay types other than 1 the checkout labels
        ' read below already hold the recomputed values.
        TimeProcess()
        'Revisamos el tema de la hora de salida del cliente
        Dim extemporaneo As Date = Today.Date
        Dim proximatiempo As Date = CDate(lblfsalida.Text)
        Dim cuanronato As String = ""
        Dim tt As Integer
        ' A checkout date after today leaves tt at 0 and reports the stay as within time.
        If proximatiempo > extemporaneo Then

        Else
            Dim gferr As String = lblhsalida.Text
            If proximatiempo = extemporaneo Then
                tt = 1
            ElseIf proximatiempo < extemporaneo Then
                tt = 2
                cuanronato = amor.CalcularRetrasoDate(extemporaneo, proximatiempo, False)
            End If

            Dim extempotime As Date = CDate(lblhsalida.Text)
            Dim proximatime As Date = CDate(Format(TimeOfDay, "HH:mm:ss"))
            ' If the current time is past the checkout hour, the stay is marked overdue. A date
            ' delay already found is kept and the time delay is appended to it.
            If proximatime < extempotime Then

            ElseIf proximatime = extempotime Then
                tt = 1
                If tt = 2 Then
                    tt = 2
                    cuanronato = cuanronato & amor.CalcularRetrasoDate(proximatime, extempotime, True)
                End If
            Else
                tt = 2
                cuanronato = cuanronato & amor.CalcularRetrasoDate(proximatime, extempotime, True)
            End If
        End If
        If tt = 2 Then
            Label2.Text = "Tiempo excedido por " & cuanronato
            Label2.ForeColor = Color.Red
        Else
            Label2.Text = "Dentro del tiempo aceptable"
            Label2.ForeColor = Color.Black
        End If

        If mintelegido >= 20 Then
            tlpalicar.Enabled = True
        Else
            tlpalicar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' For stay type 1, stimeinoutel holds two six-digit HHmmss values separated by "|", and the
    ''' second becomes the renewal time. Without it, 11:00:00 is used.
    ''' </summary>
    Sub TimeProcess()
        Dim mint As Integer = amor.EstadiasINT(Label7.Text)
        Dim mintelegido As Integer = 0
        Dim fechamax As String = "13:00:00"
        Dim horamax As String = "11:00:00"
        If mint = 1 Then
            If stimeinoutel.ToString <> "" Then
                ' Appending "|" makes Split return at least two elements: "120000|110000" gives
                ' 12:00:00 and 11:00:00.
                Dim TIMEmIN1 As String() = Split(stimeinoutel.ToString & "|", "|")
                fechamax = Microsoft.VisualBasic.Left(TIMEmIN1(0), 2) & ":" & Mid(TIMEmIN1(0), 3, 2) & ":" & Mid(TIMEmIN1(0), 5, 2)
                horamax = Microsoft.VisualBasic.Left(TIMEmIN1(1), 2) & ":" & Mid(TIMEmIN1(1), 3, 2) & ":" & Mid(TIMEmIN1(1), 5, 2)
            End If
            mintelegido = 0
            lblhorarenovada.Text = horamax
        Else
            ' Types 2 and 3 take their hours per unit from tmestmedia and tmestcorta; any other
            ' type adds 0 hours, so the times don't move.
            If mint = 2 Then
                mintelegido = tmestmedia
            ElseIf mint = 3 Then
                mintelegido = tmestcorta
            Else
                mintelegido = 0
            End If
            ' Example: entry at 10:00 with lbllasnoches 2 and 6-hour units puts checkout at 22:00
            ' the same day. One more unit puts the renewal at 04:00 the next day.
            Dim mintNews As Integer = Val(lbllasnoches.Text) * mintelegido
            Dim date1 As String = lblfingreso.Text & " " & Format(CDate(lblhingreso.Text), "HH:mm:ss")
            Dim FechaHoraDeNuevo As Date = DateAdd(DateInterval.Hour, mintNews, CDate(date1))
            Dim fecha As String = Format(FechaHoraDeNuevo.Day, "00") & "/" & Format(FechaHoraDeNuevo.Month, "00") & "/" & Format(FechaHoraDeNuevo.Year, "0000")
            ' When eDec is set the month goes first, matching the order that CDate later reads
            ' these strings in.
            If eDec Then fecha = Format(FechaHoraDeNuevo.Month, "00") & "/" & Format(FechaHoraDeNuevo.Day, "00") & "/" & Format(FechaHoraDeNuevo.Year, "0000")
            Dim Hora As String = Format(CDate(FechaHoraDeNuevo.TimeOfDay.ToString), "HH:mm:ss")
            horamax = Hora
            lblfsalida.Text = fecha
            lblhsalida.Text = horamax
            mintNews = mintelegido

            date1 = lblfsalida.Text & " " & Format(CDate(lblhsalida.Text), "HH:mm:ss")

            FechaHoraDeNuevo = DateAdd(DateInterval.Hour, mintNews, CDate(date1))
            fecha = Format(FechaHoraDeNuevo.Day, "00") & "/" & Format(FechaHoraDeNuevo.Month, "00") & "/" & Format(FechaHoraDeNuevo.Year, "0000")
            If eDec Then fecha = Format(FechaHoraDeNuevo.Month, "00") & "/" & Format(FechaHoraDeNuevo.Day, "00") & "/" & Format(FechaHoraDeNuevo.Year, "0000")
            Hora = Format(CDate(FechaHoraDeNuevo.TimeOfDay.ToString), "HH:mm:ss")
            date2.Value = fecha
            lblhorarenovada.Text = Hora

            ' The text is added as a number, giving one unit more than those already used.
            lblnoches.Text = lbllasnoches.Text + 1
        End If

    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub

    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        ' Reacting only while date2 has focus keeps the value set by TimeProcess from starting the
        ' recalculation again.
        If date2.Focused Then
            CalcularStatusRegistro()
        End If
    End Sub

    Private Sub tlpalicar_Click(sender As Object, e As EventArgs) Handles tlpalicar.Click
        Dim whceo As Short = MsgBox("¿Confirme que desea Renovar esta Cuenta?",
                                     vbQuestion + vbYesNo, "Renovar hasta el " & lblfsalida.Text & " " & lblhsalida.Text)
        If whceo = vbNo Then
            Exit Sub
        Else

            Dim feee As Integer
            ' The form closes after the prereserv update succeeds, whatever the result of the
            ' reservlstin update.
            If ChangueStatusProcessRenoval(Val(lblidcta.Text), lblfsalida.Text, lblhorarenovada.Text) Then
                Dim lolo As String = "Update reservlstin set pdatefinish='" & FechaDateTimeYYYYMMDDHHmmSS(date2.Value) & "',pnoche=" & Val(lblnoches.Text) & " where pidpresereva=" & Val(lblidcta.Text) & ";"
                If CrearVarios(lolo, 1) Then feee = feee + 1
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The checkout date comes from date2 rather than fsalida. Colons are removed from hsalida to
    ''' store HHmmss, and the result is whatever CrearVarios reports.
    ''' </summary>
    Public Function ChangueStatusProcessRenoval(ByVal idreserv1 As Integer, ByVal fsalida As String, ByVal hsalida As String) As Boolean
        Dim updatestraust As String = "Update prereserv Set prchout='" & FechaFormatedYMD(date2.Value) & "',prhout='" & Replace(hsalida, ":", "") & "',prfct=" & Val(lblnoches.Text) & " where prid=" & idreserv1 & ";"
        If CrearVarios(updatestraust, 0) Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
