''' <summary>
''' A form that creates a batch of rooms with consecutive codes, starting from a model code shown in
''' lblmodelo. On load, subchargo splits that code into a letter prefix and a zero-padded number and
''' proposes the next number as the start. Preparacositas recalculates the first and last codes and
''' enables the apply button only when the inputs are valid. On apply, each code is set on
''' Habitaciones.lblcode and Habitaciones.CrearHabitacion is called, and the model's picture may be
''' copied to each new room. The TipTon flag blocks closing the form until the loop ends.
''' </summary>
Public Class HabLote
    ''' <summary>
    ''' Holds the digit count of the model's numeric part, used as the zero-pad width so generated
    ''' codes keep the model's length.
    ''' </summary>
    Dim clasformat As Integer = 0

    Private Sub HabLote_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If TipTon = True Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir del Programa")
            e.Cancel = True
        Else
            Me.Dispose()
        End If
    End Sub

    Private Sub HabLote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pb1.Value = 0
        Call subchargo()
    End Sub

    Sub subchargo()
        If lblmodelo.Text = "" Then Exit Sub
        txtprefijo.Enabled = False
        Dim i As Integer
        Dim numalfa As String = ""
        Dim numnum As String = ""
        ' Each character goes by type, not position: "AB012" gives prefix "AB", digits "012" and
        ' width 3, so the start becomes "013"; "A1B2" would give "AB" and "12".
        For i = 0 To lblmodelo.Text.Length - 1
            Dim cara As String = Mid(lblmodelo.Text, (i + 1), 1)
            If IsNumeric(cara) = False Then
                numalfa += cara
            Else
                numnum += cara
            End If
        Next
        txtprefijo.Text = numalfa
        clasformat = numnum.Length
        txtref.Text = Format(Val(numnum) + 1, StrDup(clasformat, "0"))

        Call Preparacositas()
    End Sub

    Sub Preparacositas()
        Dim esvalido As Integer = 0
        ' Each passing check adds 10, so all three must pass to reach 30; a count of exactly 1
        ' fails the first check.
        If Val(nhabitaciones.Value) > 1 Then
            esvalido += 10
        End If
        If IsNumeric(txtref.Text) = True Then
            esvalido += 10
        End If
        If Val(txtref.Text) > 0 Then
            esvalido += 10
        End If
        lblinicia.Text = txtprefijo.Text & txtref.Text
        ' The last code is start plus count minus 1, e.g. start 013 with 5 rooms gives 017.
        lbltermina.Text = txtprefijo.Text & Format(Val(txtref.Text) + Val(nhabitaciones.Value) - 1, StrDup(clasformat, "0"))
        If esvalido = 30 Then
            tlpalicar.Enabled = True
        Else
            tlpalicar.Enabled = False
        End If
    End Sub

    Private Sub nhabitaciones_ValueChanged(sender As Object, e As EventArgs) Handles nhabitaciones.ValueChanged
        ' Only changes the user makes while the control has focus trigger a recalculation.
        If nhabitaciones.Focused = False Then Exit Sub
        Call Preparacositas()
    End Sub

    Private Sub nhabitaciones_TextChanged(sender As Object, e As EventArgs) Handles nhabitaciones.TextChanged
        If nhabitaciones.Focused = False Then Exit Sub
        Call Preparacositas()
    End Sub

    Private Sub tlpalicar_Click(sender As Object, e As EventArgs) Handles tlpalicar.Click
        If IsNumeric(txtref.Text) = False Then Exit Sub
        Call Preparacositas()
        ' Style 36 is Yes/No with a question icon, and 7 is the No result.
        Dim nick As Int16 = MsgBox("¿Confirme la creación de " & nhabitaciones.Value & " " & Habitaciones.cmbtipo.Text & " " & Habitaciones.cmbnrocamas.Text & "?", 36, Habitaciones.cmbtipo.Text & " " & lblinicia.Text & " - " & lbltermina.Text)
        If nick = 7 Then Exit Sub
        cmdexit.Enabled = False
        lblstar.Text = "Comenzando"
        tlpalicar.Enabled = False
        TipTon = True
        Dim hi As Integer = 0
        ' hf is one past the last number, so the loop runs from the start to hf - 1.
        Dim hf As Integer = Val(txtref.Text) + nhabitaciones.Value
        Dim nuevashab As Integer = 0
        pb1.Maximum = hf
        For hi = Val(txtref.Text) To hf - 1
            Dim nuevarefe As String = txtprefijo.Text & Format(hi, StrDup(clasformat, "0"))
            Habitaciones.lblcode.Text = nuevarefe
            If Habitaciones.CrearHabitacion = True Then
                nuevashab = nuevashab + 1
                lblstar.Text = "Creada " & nuevashab
                If chkduplicpic.CheckState = CheckState.Checked Then
                    ' The source picture is named after this form's lblcode, and each copy takes
                    ' the new room's code; a failed copy is ignored and the loop continues.
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Places\" & lblcode.Text & ".jpg") = True Then
                        Try
                            My.Computer.FileSystem.CopyFile(RutaMain.ToString & EmpFolder & "Places\" & lblcode.Text & ".jpg", RutaMain.ToString & EmpFolder & "Places\" & nuevarefe & ".jpg")
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            Me.Refresh()
            pb1.Value = hi
        Next
        TipTon = False
        MsgBox("¡Creadas " & nuevashab & " Habitaciones!", MsgBoxStyle.Information, "Lote de habitaciones")
        ' After the loop, lblcode holds the last code tried, and Habitaciones then shows that
        ' room.
        Habitaciones.txtcode.Text = Habitaciones.lblcode.Text
        Habitaciones.FindHabita(Habitaciones.txtcode.Text)
        Me.Close()


    End Sub

    Private Sub cmdexit_Click(sender As Object, e As EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub
End Class
