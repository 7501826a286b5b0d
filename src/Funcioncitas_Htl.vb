''' <summary>
''' Converts the numeric codes that hotel records store into the Spanish labels shown on screen, and
''' back again. It also reads and appends small text files under RutaMain &amp; EmpFolder &amp;
''' "Servicios\" to fill ComboBox lists. Each pair is a mirror: the STR method turns a code into a
''' label, and the INT or Byte method turns the label back, with a default on each side for anything
''' unknown. Every file method uses file number 1 and closes it in Finally, so one must finish
''' before another starts. The include methods call their check first, and the check closes the file
''' before the append reopens it.
''' </summary>
Public Class Funcioncitas_Htl

    ''' <summary>
    ''' Only code 1 means "Hospedado"; every other integer, including 0 and negatives, reads as "No
    ''' Hospedado", which HuespedStatusINT maps back to 0.
    ''' </summary>
    Friend Function HuespedStatusSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Hospedado"
            Case Else
                Return "No Hospedado"
        End Select
    End Function
    ''' <summary>
    ''' Matches on the exact label text; any other text yields 0.
    ''' </summary>
    Friend Function HuespedStatusINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Hospedado"
                Return 1
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Room status uses codes 1 to 3, and 0 and every out-of-range code fall to "Desocupada". A
    ''' stored 7 therefore shows as "Desocupada" and becomes 0 once HabStatusINT saves it back.
    ''' </summary>
    Friend Function HabStatusSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Ocupada"
            Case 2
                Return "Reservada"
            Case 3
                Return "Fuera de Servicio"
            Case Else
                Return "Desocupada"
        End Select
    End Function
    Friend Function HabStatusINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Ocupada"
                Return 1
            Case "Reservada"
                Return 2
            Case "Fuera de Servicio"
                Return 3
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Cleaning flag: 1 means maintenance is needed, and any other value means it was done; the
    ''' reverse returns 0 for every label except "Requiere Mantenimiento".
    ''' </summary>
    Friend Function HabStatusCleanSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Requiere Mantenimiento"
            Case Else
                Return "Mantenimiento Realizado"
        End Select
    End Function
    Friend Function HabStatusCleanINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Requiere Mantenimiento"
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Visa types run from 1 to 7. Anything else, for example 0 or 8, shows "No Aplica", which
    ''' TipodeVisaINT turns into 0.
    ''' </summary>
    Public Function TipodeVisaSTR(ByVal ilol As Integer) As String
        Select Case ilol
            Case 1
                Return "Turista"
            Case 2
                Return "Residente"
            Case 3
                Return "Transeunte"
            Case 4
                Return "Trabajo"
            Case 5
                Return "Estudio"
            Case 6
                Return "Diplomatica"
            Case 7
                Return "Otros"
            Case Else
                Return "No Aplica"
        End Select
    End Function
    Public Function TipodeVisaINT(ByVal ilol As String) As Integer
        Select Case ilol
            Case "Turista"
                Return 1
            Case "Residente"
                Return 2
            Case "Transeunte"
                Return 3
            Case "Trabajo"
                Return 4
            Case "Estudio"
                Return 5
            Case "Diplomatica"
                Return 6
            Case "Otros"
                Return 7
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Single is the default label, so 0 and any code above 4 show "Soltero(a)". EstadoCivilINT
    ''' maps that label to 0, so unknown codes become 0 when saved back.
    ''' </summary>
    Public Function EstadoCivilSTR(ByVal ilol As Integer) As String
        Select Case ilol
            Case 1
                Return "Casado(a)"
            Case 2
                Return "Divorciado(a)"
            Case 3
                Return "Union Libre"
            Case 4
                Return "Otro"
            Case Else
                Return "Soltero(a)"
        End Select
    End Function
    Public Function EstadoCivilINT(ByVal ilol As String) As Integer
        Select Case ilol
            Case "Casado(a)"
                Return 1
            Case "Divorciado(a)"
                Return 2
            Case "Union Libre"
                Return 3
            Case "Otro"
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Unlike most pairs here, the first label uses 0. Any nonzero code shows the second label, and
    ''' on the way back any text other than "Masculino" gives 1.
    ''' </summary>
    Public Function TipoGeneroSTR(ByVal ilol As Integer) As String
        Select Case ilol
            Case 0
                Return "Masculino"
            Case Else
                Return "Femenino"
        End Select
    End Function
    Public Function TipoGeneroINT(ByVal ilol As String) As Integer
        Select Case ilol
            Case "Masculino"
                Return 0
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Document types run from 1 to 4, and "Cédula" must arrive with its accent in
    ''' TiposIdentificaINT or it returns 0.
    ''' </summary>
    Public Function TiposIdentificaSTR(ByVal ilol As Integer) As String
        Select Case ilol
            Case 1
                Return "Cédula"
            Case 2
                Return "Pasaporte"
            Case 3
                Return "Acta Nacimiento"
            Case 4
                Return "Otro documento"
            Case Else
                Return "No Aplica"
        End Select
    End Function
    Public Function TiposIdentificaINT(ByVal ilol As String) As Integer
        Select Case ilol
            Case "Cédula"
                Return 1
            Case "Pasaporte"
                Return 2
            Case "Acta Nacimiento"
                Return 3
            Case "Otro documento"
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Room kinds run from 1 to 5, and both directions use 0 and "No definido" for anything outside
    ''' that range.
    ''' </summary>
    Friend Function TiposHabitacionesSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Habitacion"
            Case 2
                Return "Suite"
            Case 3
                Return "Mini Suite"
            Case 4
                Return "Salon"
            Case 5
                Return "Otro espacio"
            Case Else
                Return "No definido"
        End Select
    End Function
    Friend Function TiposHabitacionesINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Habitacion"
                Return 1
            Case "Suite"
                Return 2
            Case "Mini Suite"
                Return 3
            Case "Salon"
                Return 4
            Case "Otro espacio"
                Return 5
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Byte flag: 1 is a guest and every other byte a customer; CustomerOrHuespedByte returns 0 for
    ''' any text but "Huesped".
    ''' </summary>
    Friend Function CustomerOrHuespedSTR(ByVal nid As Byte) As String

        If nid = 1 Then
            Return "Huesped"
        Else
            Return "Cliente"
        End If
    End Function
    Friend Function CustomerOrHuespedByte(ByVal nid As String) As Byte

        If nid = "Huesped" Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Record type: 1 is "Cuenta", and every other code, including the 0 returned for unknown text,
    ''' is "Reserva".
    ''' </summary>
    Friend Function TipoReservaCuentaSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Cuenta"
            Case Else
                Return "Reserva"
        End Select
    End Function
    Friend Function TipoReservaCuentaINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Cuenta"
                Return 1
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Codes follow this table, not head count: 8 "Estudio" sits between 7 "Sextuple" and 9
    ''' "Septuple", and 11 and 12 come after "Octuple". Both methods must keep identical numbers.
    ''' </summary>
    Friend Function CategoriasHabitacionesSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Individual"
            Case 2
                Return "Doble"
            Case 3
                Return "Twin"
            Case 4
                Return "Triple"
            Case 5
                Return "Cuatruple"
            Case 6
                Return "Quintuple"
            Case 7
                Return "Sextuple"
            Case 8
                Return "Estudio"
            Case 9
                Return "Septuple"
            Case 10
                Return "Octuple"
            Case 11
                Return "Matrimonial"
            Case 12
                Return "Familiar"
            Case Else
                Return "No definido"
        End Select
    End Function
    Friend Function CategoriasHabitacionesINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Individual"
                Return 1
            Case "Doble"
                Return 2
            Case "Twin"
                Return 3
            Case "Triple"
                Return 4
            Case "Cuatruple"
                Return 5
            Case "Quintuple"
                Return 6
            Case "Sextuple"
                Return 7
            Case "Estudio"
                Return 8
            Case "Septuple"
                Return 9
            Case "Octuple"
                Return 10
            Case "Matrimonial"
                Return 11
            Case "Familiar"
                Return 12
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Placement between rooms uses codes 1 to 3, with "No definido" and 0 as the defaults.
    ''' </summary>
    Friend Function UbicaHabSTR(ByVal ine As Integer) As String
        Select Case ine
            Case 1
                Return "Comunicadas"
            Case 2
                Return "Continua"
            Case 3
                Return "Adyacentes"
            Case Else
                Return "No definido"
        End Select
    End Function
    Friend Function UbicaHabINT(ByVal ine As String) As Integer
        Select Case ine
            Case "Comunicadas"
                Return 1
            Case "Continua"
                Return 2
            Case "Adyacentes"
                Return 3
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Reservation status uses codes 1 to 5, and unknown text gives 0. StatusReservacSTR shows 0 as
    ''' "No Definida", a label this side does not list, so it also maps back to 0.
    ''' </summary>
    Friend Function StatusReservacINT(ByVal ilo As String) As Integer

        If ilo = "Incompleta" Then
            Return 1
        ElseIf ilo = "En Proceso" Then
            Return 2
        ElseIf ilo = "Hospedados" Then
            Return 3
        ElseIf ilo = "Finalizada" Then
            Return 4
        ElseIf ilo = "Historica" Then
            Return 5
        Else
            Return 0
        End If
    End Function
    Friend Function StatusReservacSTR(ByVal ilo As Integer) As String


        If ilo = 1 Then
            Return "Incompleta"
        ElseIf ilo = 2 Then
            Return "En Proceso"
        ElseIf ilo = 3 Then
            Return "Hospedados"
        ElseIf ilo = 4 Then
            Return "Finalizada"
        ElseIf ilo = 5 Then
            Return "Historica"
        Else
            Return "No Definida"
        End If
    End Function

    ''' <summary>
    ''' Account status is returned as a Byte. Codes 4 and 5 carry the same labels as reservation
    ''' statuses 4 and 5, while 0 shows as "Esperando" in StatusCuentaSTR.
    ''' </summary>
    Friend Function StatusCuentaByte(ByVal ilo As String) As Byte
        If ilo = "CheckInListo" Then
            Return 1
        ElseIf ilo = "CheckOutListo" Then
            Return 2
        ElseIf ilo = "Transferido" Then
            Return 3
        ElseIf ilo = "Finalizada" Then
            Return 4
        ElseIf ilo = "Historica" Then
            Return 5
        Else
            Return 0
        End If
    End Function
    Friend Function StatusCuentaSTR(ByVal ilo As Byte) As String
        If ilo = 1 Then
            Return "CheckInListo"
        ElseIf ilo = 2 Then
            Return "CheckOutListo"
        ElseIf ilo = 3 Then
            Return "Transferido"
        ElseIf ilo = 4 Then
            Return "Finalizada"
        ElseIf ilo = 5 Then
            Return "Historica"
        Else
            Return "Esperando"
        End If
    End Function

    ''' <summary>
    ''' Labels must match exactly, including the accent in "Estadía" and the "(Noche)" suffix on the
    ''' long stay; otherwise the result is 0.
    ''' </summary>
    Friend Function EstadiasINT(ByVal ilo As String) As Integer

        If ilo = "Estadía Larga (Noche)" Then
            Return 1
        ElseIf ilo = "Estadía Media" Then
            Return 2
        ElseIf ilo = "Estadía Corta" Then
            Return 3
        Else
            Return 0
        End If
    End Function
    Friend Function EstadiasSTR(ByVal ilo As Integer) As String


        If ilo = 1 Then
            Return "Estadía Larga (Noche)"
        ElseIf ilo = 2 Then
            Return "Estadía Media"
        ElseIf ilo = 3 Then
            Return "Estadía Corta"
        Else
            Return "No Definida"
        End If
    End Function
    ''' <summary>
    ''' Only "Internacional" is 1; AmbitoFlySTR shows any code other than 1 as "Nacional".
    ''' </summary>
    Friend Function AmbitoFlyINT(ByVal ilo As String) As Integer

        If ilo = "Internacional" Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Friend Function AmbitoFlySTR(ByVal ilo As Integer) As String

        If ilo = 1 Then
            Return "Internacional"
        Else
            Return "Nacional"
        End If
    End Function

    ''' <summary>
    ''' opl is assigned to a ComboBox variable, so a control of any other type raises a cast error
    ''' before the list is cleared.
    ''' </summary>
    Friend Sub ListarPaisesComunes(ByVal opl As Object)
        Dim milistas As New ComboBox
        milistas = opl

        milistas.Items.Clear()

        ' Each line of the country file is split on "|", and its second field, upper-cased,
        ' becomes an item.
        Dim Ruta_Nm As String = RutaMain.ToString & EmpFolder & "Servicios\HTLCountryC.dat"

        If My.Computer.FileSystem.FileExists(Ruta_Nm) Then
            Try
                FileOpen(1, Ruta_Nm, OpenMode.Input)

                Dim foundbad As Boolean = False
                Do While Not EOF(1)

                    Dim Tmp1 As String = LineInput(1)

                    Dim Parts() As String = Split(Tmp1, "|")
                    ' A line with no "|" has no Parts(1). The exception ends the read in the empty
                    ' Catch, and the items already added remain.
                    milistas.Items.Add(Parts(1).ToUpper)
                Loop

            Catch ex As Exception
            Finally
                FileClose(1)
            End Try

        End If

        ' Added after the file block, so the list ends with "[Incluir País]" even when the file is
        ' missing or unreadable.
        milistas.Items.Add("[Incluir País]")

    End Sub

    ''' <summary>
    ''' With nidonde = 1, it lists the cities (second field) of lines whose first field equals
    ''' Nestadof, ignoring case. Any other value lists the first field of every line, so a state
    ''' with three cities appears three times.
    ''' </summary>
    Friend Sub ListarEstadosCiudades(ByVal opl As Object, ByVal idcountrul As String, ByVal Nestadof As String, ByVal nidonde As Byte)

        ' The string id is compared numerically with 0, so "0" or "000" return before Clear and
        ' leave the earlier items in place.
        If idcountrul = 0 Then
            Exit Sub
        End If

        Dim milistas As New ComboBox
        milistas = opl

        milistas.Items.Clear()

        ' The country id is embedded in the file name: "058" reads HTLStateCities058.dat. It must
        ' therefore be formatted exactly as it was when IncluirEstadosyCiudades wrote the file.
        Dim Ruta_Nm As String = RutaMain.ToString & EmpFolder & "Servicios\HTLStateCities" & idcountrul & ".dat"

        ' FileExists returns a Boolean; False equals 0 here, so a missing file leaves the list
        ' empty, since Clear has already run.
        If My.Computer.FileSystem.FileExists(Ruta_Nm) = 0 Then
            Exit Sub
        End If

        Try
            FileOpen(1, Ruta_Nm, OpenMode.Input)

            Dim foundbad As Boolean = False
            Do While Not EOF(1)

                Dim Tmp1 As String = LineInput(1)

                Dim Parts() As String = Split(Tmp1, "|")

                If nidonde = 1 Then
                    If Parts(0).ToUpper = Nestadof.ToUpper Then
                        milistas.Items.Add(Parts(1))
                    End If
                Else
                    milistas.Items.Add(Parts(0))
                End If

            Loop

        Catch ex As Exception
        Finally
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' 0 gives an empty name. Any other code is padded to three digits, so 7 becomes "007", and
    ''' looked up with arguments 2, 1; PaisNameINT passes 1, 2 for the reverse lookup.
    ''' </summary>
    Public Function PaisNameSTR(ByVal ilol As Integer) As String

        If ilol = 0 Then
            Return ""
        Else
            Dim dtafun As New Prod_listados
            Dim Chk0 As String = Format(ilol, "000")
            Return dtafun.DevDatosEspCountry(Chk0, 2, 1)
        End If
    End Function

    Public Function PaisNameINT(ByVal ilol As String) As Integer

        ' Empty text returns 0 without creating Prod_listados; the lookup result is converted to
        ' Integer on return.
        If ilol = "" Then
            Return 0
        Else
            Dim dtafun As New Prod_listados
            Return dtafun.DevDatosEspCountry(ilol, 1, 2)
        End If
    End Function

    ''' <summary>
    ''' Appends "STATE|CITY" in upper case to the country's file unless the pair is already there.
    ''' It returns True both when the pair is added and when it already exists, and False for a zero
    ''' id or a write error.
    ''' </summary>
    Friend Function IncluirEstadosyCiudades(ByVal idcountrul As String, ByVal lestado As String, ByVal lciudad As String) As Boolean

        If idcountrul = 0 Then
            Return False
        End If

        Dim Ruta_Nm As String = RutaMain.ToString & EmpFolder & "Servicios\HTLStateCities" & idcountrul & ".dat"

        ' The check opens and closes file 1 itself before the append opens it. OpenMode.Append
        ' creates the file when absent, so a country's first city starts its file.
        If VerificarSiExisteEstadoyCiudad(Ruta_Nm, lestado, lciudad) Then
            Return True
        End If

        Try
            FileOpen(1, Ruta_Nm, OpenMode.Append)
            PrintLine(1, lestado.ToUpper & "|" & lciudad.ToUpper)

            Return True

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Empty arguments or a missing file return False without opening anything. A read error also
    ''' returns False, so the caller then appends.
    ''' </summary>
    Public Function VerificarSiExisteEstadoyCiudad(ByVal lruta As String, ByVal lestado As String, ByVal lciudad As String) As Boolean

        If lruta = "" Then
            Return False
        End If

        If lestado = "" Then
            Return False
        End If

        If lciudad = "" Then
            Return False
        End If

        If My.Computer.FileSystem.FileExists(lruta) = 0 Then
            Return False
        End If

        Try
            FileOpen(1, lruta, OpenMode.Input)

            Dim foundit As Boolean = False

            While Not EOF(1)

                Dim Tmp1 As String = LineInput(1)

                Dim Parts() As String = Split(Tmp1, "|")

                ' Both sides are upper-cased, so "Lima" matches the stored "LIMA" written by
                ' IncluirEstadosyCiudades.
                If Parts(0).ToUpper = lestado.ToUpper And Parts(1).ToUpper = lciudad.ToUpper Then

                    foundit = True
                    Exit While

                End If

            End While

            ' Returning inside Try still runs Finally, so file 1 is closed before the caller
            ' reopens it for Append.
            Return foundit

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Each option has its own file: Nopcion "X" uses car_Xi.dat. The name is appended as given,
    ''' with no upper-casing, only when the check finds no equal line.
    ''' </summary>
    Friend Function IncluirCaractVehiculo(ByVal Nopcion As String, ByVal Nnamelo As String) As Boolean

        Dim Ruta_Nm As String = RutaMain.ToString & EmpFolder & "Servicios\car_" & Nopcion & "i.dat"

        If VerificarSiExisteCaractVehiculo(Ruta_Nm, Nnamelo) Then
            Return True
        End If

        Try
            FileOpen(1, Ruta_Nm, OpenMode.Append)
            PrintLine(1, Nnamelo)

            Return True

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function
    ''' <summary>
    ''' The whole line must equal Nnamelo. Unlike the state and city check, no upper-casing is
    ''' applied, so "abc" and "ABC" are kept as separate entries.
    ''' </summary>
    Public Function VerificarSiExisteCaractVehiculo(ByVal lruta As String, ByVal Nnamelo As String) As Boolean

        If lruta = "" Then
            Return False
        End If

        If Nnamelo = "" Then
            Return False
        End If


        If My.Computer.FileSystem.FileExists(lruta) = 0 Then
            Return False
        End If

        Try
            FileOpen(1, lruta, OpenMode.Input)

            Dim foundit As Boolean = False

            While Not EOF(1)

                Dim Tmp1 As String = LineInput(1)

                If Tmp1 = Nnamelo Then

                    foundit = True
                    Exit While

                End If

            End While

            Return foundit

        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function
    ''' <summary>
    ''' Loads every line of the option's file as one item; a missing file leaves the list empty
    ''' after Clear.
    ''' </summary>
    Friend Sub ListarCaracVehiculos(ByVal Nopcion As String, ByVal opl As Object)
        Dim milistas As New ComboBox
        milistas = opl

        milistas.Items.Clear()

        Dim Ruta_Nm As String = RutaMain.ToString & EmpFolder & "Servicios\car_" & Nopcion & "i.dat"

        If Not My.Computer.FileSystem.FileExists(Ruta_Nm) Then
            Exit Sub
        End If

        Try
            FileOpen(1, Ruta_Nm, OpenMode.Input)

            Dim foundbad As Boolean = False
            Do While Not EOF(1)

                Dim Tmp1 As String = LineInput(1)
                milistas.Items.Add(Tmp1)

            Loop

        Catch ex As Exception
        Finally
            FileClose(1)
        End Try


    End Sub

    ''' <summary>
    ''' "Presente" is 1 and any other text 0; StatusCarsSTR shows every code other than 1 as
    ''' "Ausente".
    ''' </summary>
    Friend Function StatusCarsINT(ByVal vr As String) As Short

        If vr = "Presente" Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Friend Function StatusCarsSTR(ByVal vr As Short) As String

        If vr = 1 Then
            Return "Presente"
        Else
            Return "Ausente"
        End If
    End Function

    ''' <summary>
    ''' DateDiff counts boundaries crossed from FechaB to FechaA: days when Tipodatos is False,
    ''' hours when it is True. From 23:00 to 01:00 the next day, that is 1 day or 2 hours.
    ''' </summary>
    Friend Function CalcularRetrasoDate(ByVal FechaA As Date, ByVal FechaB As Date, ByVal Tipodatos As Boolean) As String

        Dim bcadena As String = ""
        Dim Cuantos As Integer
        Dim Emdx As String

        If Tipodatos = False Then
            Cuantos = DateDiff(DateInterval.Day, FechaB, FechaA)
            Emdx = " Días "
        Else
            Emdx = " Horas"
            Cuantos = DateDiff(DateInterval.Hour, FechaB, FechaA)
        End If

        ' A zero or negative count, including when FechaA is earlier than FechaB, returns an empty
        ' string.
        If Cuantos > 0 Then
            ' Days produce text like "3 Días  ", with two trailing spaces, while hours produce "3
            ' Horas ", because the two suffixes are spaced differently.
            bcadena = Cuantos & Emdx & " "
        End If

        Return bcadena

    End Function


End Class
