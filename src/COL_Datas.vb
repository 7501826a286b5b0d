' Maps Colombian department codes to three-field records (code, name, two-digit number) and finds
' one field of a record by matching another. DevDatosDepart_COL builds each two-digit key in turn,
' fetches its record from DepartSett_COL, splits it on "|" and compares the chosen field.
Partial Public Class COL_Datas


#Region "COLOMBIA DEPART"

    ''' <summary>
    ''' Keys must be two characters with a leading zero, so "5" misses where "05" hits; unknown keys
    ''' return an empty string.
    ''' </summary>
    Friend Function DepartSett_COL(licode As String) As String
        Select Case licode
            Case "91" : Return "CO-AMA|Amazonas|91"
            Case "05" : Return "CO-ANT|Antioquia|05"
            Case "81" : Return "CO-ARA|Arauca|81"
            Case "08" : Return "CO-ATL|Atlántico|08"
            Case "11" : Return "CO-DC|Bogotá|11"
            Case "13" : Return "CO-BOL|Bolívar|13"
            Case "15" : Return "CO-BOY|Boyacá|15"
            Case "17" : Return "CO-CAL|Caldas|17"
            Case "18" : Return "CO-CAQ|Caquetá|18"
            Case "85" : Return "CO-CAS|Casanare|85"
            Case "19" : Return "CO-CAU|Cauca|19"
            Case "20" : Return "CO-CES|Cesar|20"
            Case "27" : Return "CO-CHO|Chocó|27"
            Case "23" : Return "CO-COR|Córdoba|23"
            Case "25" : Return "CO-CUN|Cundinamarca|25"
            Case "94" : Return "CO-GUA|Guainía|94"
            Case "95" : Return "CO-GUV|Guaviare|95"
            Case "41" : Return "CO-HUI|Huila|41"
            Case "44" : Return "CO-LAG|La Guajira|44"
            Case "47" : Return "CO-MAG|Magdalena|47"
            Case "50" : Return "CO-MET|Meta|50"
            Case "52" : Return "CO-NAR|Nariño|52"
            Case "54" : Return "CO-NSA|Norte de Santander|54"
            Case "86" : Return "CO-PUT|Putumayo|86"
            Case "63" : Return "CO-QUI|Quindío|63"
            Case "66" : Return "CO-RIS|Risaralda|66"
            Case "68" : Return "CO-SAN|Santander|68"
            Case "88" : Return "CO-SAP|San Andrés, Providencia y Santa Catalina|88"
            Case "70" : Return "CO-SUC|Sucre|70"
            Case "73" : Return "CO-TOL|Tolima|73"
            Case "76" : Return "CO-VAC|Valle del Cauca|76"
            Case "97" : Return "CO-VAU|Vaupés|97"
            Case "99" : Return "CO-VID|Vichada|99"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' whatyuwant picks the field to match and Leretono the field returned, and Leretono must be 0
    ''' to 2 to index the split record. Example: ("Antioquia", 1, 0) returns "CO-ANT"; no match
    ''' returns "0".
    ''' </summary>
    Friend Function DevDatosDepart_COL(licode As String, whatyuwant As Integer, Leretono As Integer) As String
        Dim ltStr As String = "0"

        ' The scan runs in ascending key order and stops at the first match; 100 formats as "100"
        ' and never matches.
        For i As Integer = 0 To 100
            Dim ltDepartig As String = DepartSett_COL(Format(i, "00"))
            If ltDepartig <> "" Then
                Dim strleer = Split(ltDepartig, "|")
                ' Any value above 2 falls back to matching field 0.
                If whatyuwant > 2 Then whatyuwant = 0
                ' Upper-casing both sides lets "antioquia" match "Antioquia".
                If strleer(whatyuwant).ToUpper.Equals(licode.ToUpper) Then
                    ltStr = strleer(Leretono)
                    Exit For
                End If
            End If
        Next
        Return ltStr
    End Function

#End Region

End Class
