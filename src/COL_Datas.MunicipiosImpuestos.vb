' Fills WinForms combo boxes with Colombian identity document types, departments, municipalities
' and tax types. It also looks up one field of a municipality or tax record by matching another
' field. Each record is a pipe-separated string returned by a lookup function for one index. The
' list and lookup methods probe indexes from zero up to a fixed ceiling, skip empty results and
' split the rest on "|". Municipality records come from a text file read once into a shared
' dictionary on first use, while tax records come from a fixed table keyed by position rather than
' by tax code.
Partial Public Class COL_Datas

    ''' <summary>
    ''' Scans municipalities 000 to 1000 of the department in licode, comparing field whatyuwant (0
    ''' name, 1 five-digit code, 2 department) with nnombre ignoring case. It returns field Leretono
    ''' of the first match, or "0" when nothing matches. Example: licode "5", whatyuwant 0 and
    ''' Leretono 1 returns the "05mmm" code of the named municipality.
    ''' </summary>
    Friend Function DevDatosMunicipio_COL(ByVal licode As String, ByVal nnombre As String, ByVal whatyuwant As Integer, ByVal Leretono As Integer) As String
        Dim Laret As String = "0"
        Dim vezes As Integer = 0
        Dim RegPais As String
        Dim DatosPais() As String

        Do While True
            ' Val then Format pads licode to two digits, so "5" and "05" both probe keys "05000",
            ' "05001" and so on, and a non-numeric licode becomes "00".
            RegPais = MunicipSett_COL(Format(Val(licode), "00"), Format(vezes, "000"))
            If RegPais <> "" Then
                DatosPais = Split(RegPais, "|")

                If whatyuwant > 3 Then whatyuwant = 0

                If DatosPais(whatyuwant).ToUpper.Equals(nnombre.ToUpper) Then
                    Laret = DatosPais(Leretono)
                    Exit Do
                End If
            End If
            vezes += 1
            ' Gaps in the numbering are tolerated because an empty result only advances the
            ' counter, and the cap ends the scan.
            If vezes > 1000 Then Exit Do
        Loop

        Return Laret
    End Function

    Friend Sub Listar_Identificacion(ByVal oblo As Object)
        ' The argument must be a ComboBox; the assignment casts it, so the caller's control is the
        ' one filled, not the instance created here.
        Dim nuwe As New ComboBox
        nuwe = oblo

        nuwe.Items.Clear()
        nuwe.Items.Add("Registro Civil")
        nuwe.Items.Add("Tarjeta de Identidad")
        nuwe.Items.Add("Cédula de Ciudadanía")
        nuwe.Items.Add("Tarjeta de Extranjería")
        nuwe.Items.Add("Cédula de Extranjería")
        nuwe.Items.Add("NIT")
        nuwe.Items.Add("Pasaporte")
        nuwe.Items.Add("Documento de Identificación Extranjero")
        nuwe.Items.Add("NIT de otro país")
        nuwe.Items.Add("NUIP")
        ' Sets the displayed default without adding it as a separate item.
        nuwe.Text = "Cédula de Ciudadanía"
    End Sub

    Friend Sub Listar_Departamentos(ByVal oblo As Object)
        Dim nuwe As New ComboBox
        nuwe = oblo

        nuwe.Items.Clear()
        Dim vezes As Integer = 0
        Dim RegPais As String
        Dim DatosPais() As String
        Do While True
            ' Departments are probed as two-digit codes 00 to 100, and field 1 of each non-empty
            ' record is listed.
            RegPais = DepartSett_COL(Format(vezes, "00"))
            If RegPais <> "" Then
                DatosPais = Split(RegPais, "|")
                nuwe.Items.Add(DatosPais(1))
            End If
            vezes += 1
            If vezes > 100 Then Exit Do
        Loop
    End Sub

    Friend Sub Listar_Municipios(ByVal oblo As Object, ByVal ndepart As Integer)
        Dim nuwe As New ComboBox
        nuwe = oblo

        nuwe.Items.Clear()
        Dim vezes As Integer = 0
        Dim RegPais As String
        Dim DatosPais() As String
        Do While True
            RegPais = MunicipSett_COL(Format(ndepart, "00"), Format(vezes, "000"))
            If RegPais <> "" Then
                DatosPais = Split(RegPais, "|")
                ' Field 0 is the municipality name, added in ascending municipality-number order.
                nuwe.Items.Add(DatosPais(0))
            End If
            vezes += 1
            If vezes > 1000 Then Exit Do
        Loop
    End Sub

    Friend Sub Listar_TiposImpuesto(ByVal oblo As Object)
        Dim nuwe As New ComboBox
        nuwe = oblo

        nuwe.Items.Clear()
        Dim vezes As Integer = 0
        Dim RegPais As String
        Dim DatosPais() As String

        Do While True
            ' Positions 0 to 17 are probed, but only 1 to 16 return records, so the combo gets the
            ' 16 names in table order.
            RegPais = TiposImp_COL(vezes)
            If RegPais <> "" Then
                DatosPais = Split(RegPais, "|")
                nuwe.Items.Add(DatosPais(1))
            End If
            vezes += 1
            If vezes > 17 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Example: licode "ica", whatyuwant 1 and Leretono 0 match "03|ICA" at position 3 and return
    ''' "03"; with no match the result is "0".
    ''' </summary>
    Friend Function DevDatosImptos_COL(ByVal licode As String, ByVal whatyuwant As Integer, ByVal Leretono As Integer) As String
        Dim Laret As String = "0"
        Dim vezes As Integer = 0
        Dim RegPais As String
        Dim DatosPais() As String

        Do While True
            RegPais = TiposImp_COL(vezes)
            If RegPais <> "" Then
                DatosPais = Split(RegPais, "|")

                ' Field 0 is the tax code and field 1 its name, and any other whatyuwant falls
                ' back to matching the code.
                If whatyuwant > 1 Then whatyuwant = 0

                If DatosPais(whatyuwant).ToUpper.Equals(licode.ToUpper) Then
                    Laret = DatosPais(Leretono)
                    Exit Do
                End If
            End If
            vezes += 1
            If vezes > 17 Then Exit Do
        Loop

        Return Laret
    End Function

    ''' <summary>
    ''' Maps a table position to "code|name". Position and code diverge from 8 on (position 8 is
    ''' code 20), and any position outside 1 to 16 gives "", which the scanning loops skip.
    ''' </summary>
    Friend Function TiposImp_COL(ByVal licode As Integer) As String
        Select Case licode
            Case 1
                Return "01|IVA"
            Case 2
                Return "02|IC"
            Case 3
                Return "03|ICA"
            Case 4
                Return "04|INC"
            Case 5
                Return "05|Retención sobre el IVA"
            Case 6
                Return "06|Retención sobre fuente por renta"
            Case 7
                Return "07|Retención sobre el ICA"
            Case 8
                Return "20|FtoHorticultura"
            Case 9
                Return "21|Timbre"
            Case 10
                Return "22|Bolsas"
            Case 11
                Return "23|INCarbono"
            Case 12
                Return "24|INCombustibles"
            Case 13
                Return "25|Sobretasa Combustibles"
            Case 14
                Return "26|Sordicom"
            Case 15
                Return "ZY|No causa"
            Case 16
                Return "ZZ|Otros tributos, tasas, contribuciones, y similares"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Municipality mmm of department dd as "name|ddmmm|dd", read from the DANE list that the
    ''' program keeps in Data\Municipios_COL.txt beside it (one "dd|mmm|name" line each); "" when
    ''' the list or the municipality is not there.
    ''' </summary>
    Friend Function MunicipSett_COL(ByVal dd As String, ByVal mmm As String) As String
        ' Loaded once per process: when the file is missing the dictionary stays empty and is not
        ' reread, so every lookup misses.
        If ListaMunicipios Is Nothing Then
            ListaMunicipios = New Dictionary(Of String, String)
            Dim archivo As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Data", "Municipios_COL.txt")
            If IO.File.Exists(archivo) Then
                For Each linea As String In IO.File.ReadAllLines(archivo)
                    Dim c() As String = Split(linea, "|")
                    ' Lines with fewer than three fields are skipped, and a later line with the
                    ' same key overwrites an earlier one. The key joins the trimmed fields as
                    ' written, so it matches the probes only if the file pads departments to two
                    ' digits and municipalities to three.
                    If c.Length >= 3 Then ListaMunicipios(c(0).Trim & c(1).Trim) = c(2).Trim & "|" & c(0).Trim & c(1).Trim & "|" & c(0).Trim
                Next
            End If
        End If
        Dim r As String = ""
        ' On a miss TryGetValue sets r to Nothing, which the callers' <> "" tests treat as empty.
        ListaMunicipios.TryGetValue(dd & mmm, r)
        Return r
    End Function
    ''' <summary>
    ''' Shared, so one cache serves every instance of the class.
    ''' </summary>
    Private Shared ListaMunicipios As Dictionary(Of String, String)
End Class
