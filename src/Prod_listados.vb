''' <summary>
''' Converts country, tax, identification, payment and provider values between the text shown in
''' combo boxes and the numbers or codes stored elsewhere. CountryListCode is the raw country table,
''' and DevDatosEspCountry scans it to turn one form of a country code into another. A smaller set
''' of countries drives the per-country invoice settings: Country_list_integred fills a combo with
''' names, Dev_Code_Countries_IntegratedINT turns a chosen name into an integer key, and
''' Dev_Data_Integrated_Countries turns that key into a DataCountryIntegred record. The paired
''' INT/BYTE and STR functions map in opposite directions, and several branch on the shared
''' MyCodeCountry value, so one number can decode to different labels in different countries. Every
''' Sub clears the passed combo before adding items, so it can be called again without duplicating
''' entries.
''' </summary>
Public Class Prod_listados
    ''' <summary>
    ''' Keyed by a three-digit numeric code given as text, so callers must zero-pad: "032" matches
    ''' but "32" falls to Case Else. Each result packs four fields separated by "|": the two-letter
    ''' code, the Spanish country name, the three-digit code again, and the three-letter code. Any
    ''' code not in the table, including an empty string or Nothing, returns an empty string, which
    ''' DevDatosEspCountry uses to skip numbers with no entry.
    ''' </summary>
    Friend Function CountryListCode(ByVal licode As String) As String
        Select Case licode
            ' Each Case returns one literal that callers split on "|", so a country name must
            ' never contain that character or the field positions would shift.
            Case "020" : Return "AD|Andorra|020|AND"
            Case "784" : Return "AE|Emiratos Árabes Unidos|784|ARE"
            Case "004" : Return "AF|Afganistán|004|AFG"
            Case "028" : Return "AG|Antigua y Barbuda|028|ATG"
            Case "660" : Return "AI|Anguila|660|AIA"
            Case "008" : Return "AL|Albania|008|ALB"
            Case "051" : Return "AM|Armenia|051|ARM"
            Case "530" : Return "AN|Antillas Neerlandesas|530|ANT"
            Case "024" : Return "AO|Angola|024|AGO"
            Case "010" : Return "AQ|Antártida|010|ATA"
            Case "032" : Return "AR|Argentina|032|ARG"
            Case "016" : Return "AS|Samoa Americana|016|ASM"
            Case "040" : Return "AT|Austria|040|AUT"
            Case "036" : Return "AU|Australia|036|AUS"
            Case "533" : Return "AW|Aruba|533|ABW"
            Case "248" : Return "AX|Islas Áland|248|ALA"
            Case "031" : Return "AZ|Azerbaiyán|031|AZE"
            Case "070" : Return "BA|Bosnia y Herzegovina|070|BIH"
            Case "052" : Return "BB|Barbados|052|BRB"
            Case "050" : Return "BD|Bangladesh|050|BGD"
            Case "056" : Return "BE|Bélgica|056|BEL"
            Case "854" : Return "BF|Burkina Faso|854|BFA"
            Case "100" : Return "BG|Bulgaria|100|BGR"
            Case "048" : Return "BH|Bahréin|048|BHR"
            Case "108" : Return "BI|Burundi|108|BDI"
            Case "204" : Return "BJ|Benin|204|BEN"
            Case "652" : Return "BL|San Bartolomé|652|BLM"
            Case "060" : Return "BM|Bermudas|060|BMU"
            Case "096" : Return "BN|Brunéi|096|BRN"
            Case "068" : Return "BO|Bolivia|068|BOL"
            Case "076" : Return "BR|Brasil|076|BRA"
            Case "044" : Return "BS|Bahamas|044|BHS"
            Case "064" : Return "BT|Bhután|064|BTN"
            Case "074" : Return "BV|Isla Bouvet|074|BVT"
            Case "072" : Return "BW|Botsuana|072|BWA"
            Case "112" : Return "BY|Belarús|112|BLR"
            Case "084" : Return "BZ|Belice|084|BLZ"
            Case "124" : Return "CA|Canadá|124|CAN"
            Case "166" : Return "CC|Islas Cocos|166|CCK"
            Case "140" : Return "CF|República Centro-Africana|140|CAF"
            Case "178" : Return "CG|Congo|178|COG"
            Case "756" : Return "CH|Suiza|756|CHE"
            Case "384" : Return "CI|Costa de Marfil|384|CIV"
            Case "184" : Return "CK|Islas Cook|184|COK"
            Case "152" : Return "CL|Chile|152|CHL"
            Case "120" : Return "CM|Camerún|120|CMR"
            Case "156" : Return "CN|China|156|CHN"
            Case "170" : Return "CO|Colombia|170|COL"
            Case "188" : Return "CR|Costa Rica|188|CRI"
            Case "192" : Return "CU|Cuba|192|CUB"
            Case "132" : Return "CV|Cabo Verde|132|CPV"
            Case "162" : Return "CX|Islas Christmas|162|CXR"
            Case "196" : Return "CY|Chipre|196|CYP"
            Case "203" : Return "CZ|República Checa|203|CZE"
            Case "276" : Return "DE|Alemania|276|DEU"
            Case "262" : Return "DJ|Yibuti|262|DJI"
            Case "208" : Return "DK|Dinamarca|208|DNK"
            Case "212" : Return "DM|Domínica|212|DMA"
            Case "214" : Return "DO|República Dominicana|214|DOM"
            Case "012" : Return "DZ|Argel|012|DZA"
            Case "218" : Return "EC|Ecuador|218|ECU"
            Case "233" : Return "EE|Estonia|233|EST"
            Case "818" : Return "EG|Egipto|818|EGY"
            Case "732" : Return "EH|Sahara Occidental|732|ESH"
            Case "232" : Return "ER|Eritrea|232|ERI"
            Case "724" : Return "ES|España|724|ESP"
            Case "231" : Return "ET|Etiopía|231|ETH"
            Case "246" : Return "FI|Finlandia|246|FIN"
            Case "242" : Return "FJ|Fiji|242|FJI"
            Case "238" : Return "FK|Islas Malvinas|238|FLK"
            Case "583" : Return "FM|Micronesia|583|FSM"
            Case "234" : Return "FO|Islas Faroe|234|FRO"
            Case "250" : Return "FR|Francia|250|FRA"
            Case "266" : Return "GA|Gabón|266|GAB"
            Case "826" : Return "GB|Reino Unido|826|GBR"
            Case "308" : Return "GD|Granada|308|GRD"
            Case "268" : Return "GE|Georgia|268|GEO"
            Case "254" : Return "GF|Guayana Francesa|254|GUF"
            Case "831" : Return "GG|Guernsey|831|GGY"
            Case "288" : Return "GH|Ghana|288|GHA"
            Case "292" : Return "GI|Gibraltar|292|GIB"
            Case "304" : Return "GL|Groenlandia|304|GRL"
            Case "270" : Return "GM|Gambia|270|GMB"
            Case "324" : Return "GN|Guinea|324|GIN"
            Case "312" : Return "GP|Guadalupe|312|GLP"
            Case "226" : Return "GQ|Guinea Ecuatorial|226|GNQ"
            Case "300" : Return "GR|Grecia|300|GRC"
            Case "239" : Return "GS|Georgia del Sur e Islas Sandwich del Sur|239|SGS"
            Case "320" : Return "GT|Guatemala|320|GTM"
            Case "316" : Return "GU|Guam|316|GUM"
            Case "624" : Return "GW|Guinea-Bissau|624|GNB"
            Case "328" : Return "GY|Guayana|328|GUY"
            Case "344" : Return "HK|Hong Kong|344|HKG"
            Case "334" : Return "HM|Islas Heard y McDonald|334|HMD"
            Case "340" : Return "HN|Honduras|340|HND"
            Case "191" : Return "HR|Croacia|191|HRV"
            Case "332" : Return "HT|Haití|332|HTI"
            Case "348" : Return "HU|Hungría|348|HUN"
            Case "360" : Return "ID|Indonesia|360|IDN"
            Case "372" : Return "IE|Irlanda|372|IRL"
            Case "376" : Return "IL|Israel|376|ISR"
            Case "833" : Return "IM|Isla de Man|833|IMN"
            Case "356" : Return "IN|India|356|IND"
            Case "086" : Return "IO|Territorio Británico del Océano Índico|086|IOT"
            Case "368" : Return "IQ|Irak|368|IRQ"
            Case "364" : Return "IR|Irán|364|IRN"
            Case "352" : Return "IS|Islandia|352|ISL"
            Case "380" : Return "IT|Italia|380|ITA"
            Case "832" : Return "JE|Jersey|832|JEY"
            Case "388" : Return "JM|Jamaica|388|JAM"
            Case "400" : Return "JO|Jordania|400|JOR"
            Case "392" : Return "JP|Japón|392|JPN"
            Case "404" : Return "KE|Kenia|404|KEN"
            Case "417" : Return "KG|Kirguistán|417|KGZ"
            Case "116" : Return "KH|Camboya|116|KHM"
            Case "296" : Return "KI|Kiribati|296|KIR"
            Case "174" : Return "KM|Comoros|174|COM"
            Case "659" : Return "KN|San Cristóbal y Nieves|659|KNA"
            Case "408" : Return "KP|Corea del Norte|408|PRK"
            Case "410" : Return "KR|Corea del Sur|410|KOR"
            Case "414" : Return "KW|Kuwait|414|KWT"
            Case "136" : Return "KY|Islas Caimán|136|CYM"
            Case "398" : Return "KZ|Kazajstán|398|KAZ"
            Case "418" : Return "LA|Laos|418|LAO"
            Case "422" : Return "LB|Líbano|422|LBN"
            Case "662" : Return "LC|Santa Lucía|662|LCA"
            Case "438" : Return "LI|Liechtenstein|438|LIE"
            Case "144" : Return "LK|Sri Lanka|144|LKA"
            Case "430" : Return "LR|Liberia|430|LBR"
            Case "426" : Return "LS|Lesotho|426|LSO"
            Case "440" : Return "LT|Lituania|440|LTU"
            Case "442" : Return "LU|Luxemburgo|442|LUX"
            Case "428" : Return "LV|Letonia|428|LVA"
            Case "434" : Return "LY|Libia|434|LBY"
            Case "504" : Return "MA|Marruecos|504|MAR"
            Case "492" : Return "MC|Mónaco|492|MCO"
            Case "498" : Return "MD|Moldova|498|MDA"
            Case "499" : Return "ME|Montenegro|499|MNE"
            Case "450" : Return "MG|Madagascar|450|MDG"
            Case "584" : Return "MH|Islas Marshall|584|MHL"
            Case "807" : Return "MK|Macedonia|807|MKD"
            Case "466" : Return "ML|Mali|466|MLI"
            Case "104" : Return "MM|Myanmar|104|MMR"
            Case "496" : Return "MN|Mongolia|496|MNG"
            Case "446" : Return "MO|Macao|446|MAC"
            Case "474" : Return "MQ|Martinica|474|MTQ"
            Case "478" : Return "MR|Mauritania|478|MRT"
            Case "500" : Return "MS|Montserrat|500|MSR"
            Case "470" : Return "MT|Malta|470|MLT"
            Case "480" : Return "MU|Mauricio|480|MUS"
            Case "462" : Return "MV|Maldivas|462|MDV"
            Case "454" : Return "MW|Malawi|454|MWI"
            Case "484" : Return "MX|México|484|MEX"
            Case "458" : Return "MY|Malasia|458|MYS"
            Case "508" : Return "MZ|Mozambique|508|MOZ"
            Case "516" : Return "NA|Namibia|516|NAM"
            Case "540" : Return "NC|Nueva Caledonia|540|NCL"
            Case "562" : Return "NE|Níger|562|NER"
            Case "574" : Return "NF|Islas Norkfolk|574|NFK"
            Case "566" : Return "NG|Nigeria|566|NGA"
            Case "558" : Return "NI|Nicaragua|558|NIC"
            Case "528" : Return "NL|Países Bajos|528|NLD"
            Case "578" : Return "NO|Noruega|578|NOR"
            Case "524" : Return "NP|Nepal|524|NPL"
            Case "520" : Return "NR|Nauru|520|NRU"
            Case "570" : Return "NU|Niue|570|NIU"
            Case "554" : Return "NZ|Nueva Zelanda|554|NZL"
            Case "512" : Return "OM|Omán|512|OMN"
            Case "591" : Return "PA|Panamá|591|PAN"
            Case "604" : Return "PE|Perú|604|PER"
            Case "258" : Return "PF|Polinesia Francesa|258|PYF"
            Case "598" : Return "PG|Papúa Nueva Guinea|598|PNG"
            Case "608" : Return "PH|Filipinas|608|PHL"
            Case "586" : Return "PK|Pakistán|586|PAK"
            Case "616" : Return "PL|Polonia|616|POL"
            Case "666" : Return "PM|San Pedro y Miquelón|666|SPM"
            Case "612" : Return "PN|Islas Pitcairn|612|PCN"
            Case "630" : Return "PR|Puerto Rico|630|PRI"
            Case "275" : Return "PS|Palestina|275|PSE"
            Case "620" : Return "PT|Portugal|620|PRT"
            Case "585" : Return "PW|Islas Palaos|585|PLW"
            Case "600" : Return "PY|Paraguay|600|PRY"
            Case "634" : Return "QA|Qatar|634|QAT"
            Case "638" : Return "RE|Reunión|638|REU"
            Case "642" : Return "RO|Rumanía|642|ROU"
            Case "688" : Return "RS|Serbia y Montenegro|688|SRB"
            Case "643" : Return "RU|Rusia|643|RUS"
            Case "646" : Return "RW|Ruanda|646|RWA"
            Case "682" : Return "SA|Arabia Saudita|682|SAU"
            Case "090" : Return "SB|Islas Solomón|090|SLB"
            Case "690" : Return "SC|Seychelles|690|SYC"
            Case "736" : Return "SD|Sudán|736|SDN"
            Case "752" : Return "SE|Suecia|752|SWE"
            Case "702" : Return "SG|Singapur|702|SGP"
            Case "654" : Return "SH|Santa Elena|654|SHN"
            Case "705" : Return "SI|Eslovenia|705|SVN"
            Case "744" : Return "SJ|Islas Svalbard y Jan Mayen|744|SJM"
            Case "703" : Return "SK|Eslovaquia|703|SVK"
            Case "694" : Return "SL|Sierra Leona|694|SLE"
            Case "674" : Return "SM|San Marino|674|SMR"
            Case "686" : Return "SN|Senegal|686|SEN"
            Case "706" : Return "SO|Somalia|706|SOM"
            Case "740" : Return "SR|Surinam|740|SUR"
            Case "678" : Return "ST|Santo Tomé y Príncipe|678|STP"
            Case "222" : Return "SV|El Salvador|222|SLV"
            Case "760" : Return "SY|Siria|760|SYR"
            Case "748" : Return "SZ|Suazilandia|748|SWZ"
            Case "796" : Return "TC|Islas Turcas y Caicos|796|TCA"
            Case "148" : Return "TD|Chad|148|TCD"
            Case "260" : Return "TF|Territorios Australes Franceses|260|ATF"
            Case "768" : Return "TG|Togo|768|TGO"
            Case "764" : Return "TH|Tailandia|764|THA"
            Case "834" : Return "TZ|Tanzania|834|TZA"
            Case "762" : Return "TJ|Tayikistán|762|TJK"
            Case "772" : Return "TK|Tokelau|772|TKL"
            Case "626" : Return "TL|Timor-Leste|626|TLS"
            Case "795" : Return "TM|Turkmenistán|795|TKM"
            Case "788" : Return "TN|Túnez|788|TUN"
            Case "776" : Return "TO|Tonga|776|TON"
            Case "792" : Return "TR|Turquía|792|TUR"
            Case "780" : Return "TT|Trinidad y Tobago|780|TTO"
            Case "798" : Return "TV|Tuvalu|798|TUV"
            Case "158" : Return "TW|Taiwán|158|TWN"
            Case "804" : Return "UA|Ucrania|804|UKR"
            Case "800" : Return "UG|Uganda|800|UGA"
            Case "840" : Return "US|Estados Unidos de América|840|USA"
            Case "858" : Return "UY|Uruguay|858|URY"
            Case "860" : Return "UZ|Uzbekistán|860|UZB"
            Case "336" : Return "VA|Ciudad del Vaticano|336|VAT"
            Case "670" : Return "VC|San Vicente y las Granadinas|670|VCT"
            Case "862" : Return "VE|República Bolivariana de Venezuela|862|VEN"
            Case "092" : Return "VG|Islas Vírgenes Británicas|092|VGB"
            Case "850" : Return "VI|Islas Vírgenes de los Estados Unidos de América|850|VIR"
            Case "704" : Return "VN|Vietnam|704|VNM"
            Case "548" : Return "VU|Vanuatu|548|VUT"
            Case "876" : Return "WF|Wallis y Futuna|876|WLF"
            Case "882" : Return "WS|Samoa|882|WSM"
            Case "887" : Return "YE|Yemen|887|YEM"
            Case "175" : Return "YT|Mayotte|175|MYT"
            Case "710" : Return "ZA|Sudáfrica|710|ZAF"
            ' The empty result is the only "not found" signal; no exception is raised for unknown
            ' codes.
            Case Else : Return ""
        End Select
    End Function
    ''' <summary>
    ''' Turns one form of a country identifier into another by scanning every entry of
    ''' CountryListCode. whatyuwant picks which of the four fields (0 two-letter, 1 name, 2 numeric,
    ''' 3 three-letter) to compare against licode, and Leretono picks which field to return.
    ''' Example: DevDatosEspCountry("col", 3, 0) scans up to 170, gets "CO|Colombia|170|COL", finds
    ''' field 3 "COL" equal to "COL" ignoring case and returns "CO". Leretono must be 0 to 3 for the
    ''' array index to succeed, and licode must not be Nothing because ToUpper is called on it.
    ''' </summary>
    Friend Function DevDatosEspCountry(ByVal licode As String, ByVal whatyuwant As Integer, ByVal Leretono As Integer) As String
        ' Default result when no entry matches, so an unknown identifier yields "CO" rather than
        ' an empty string or an error.
        Dim elretono As String = "CO"

        ' Walks every possible numeric key in ascending order; the upper bound 888 covers the
        ' highest key in the table, 887.
        For ifor = 0 To 888
            ' Format(ifor, "000") zero-pads the counter to match the string keys, e.g. 32 becomes
            ' "032" and 4 becomes "004".
            Dim ictrylistt As String = CountryListCode(Format(ifor, "000"))
            ' Most of the 889 numbers have no entry; skipping them avoids splitting an empty
            ' string.
            If Not ictrylistt = "" Then
                ' Every table entry splits into exactly four elements, indexed 0 to 3.
                Dim islas() As String = Split(ictrylistt, "|")
                ' Field selectors above 3 fall back to the two-letter code. The check sits inside
                ' the loop but only changes the value on the first pass; negative values are left
                ' as is and make the array index on the next line throw.
                If whatyuwant > 3 Then whatyuwant = 0
                ' Both sides are upper-cased, so "co", "Co" and "CO" all match; accented names
                ' must still carry the same accents as the table.
                If islas(whatyuwant).ToUpper.Equals(licode.ToUpper) Then
                    ' Exit For stops at the first match, so if a value appeared in two entries the
                    ' one with the lower numeric code would win.
                    elretono = islas(Leretono)
                    Exit For
                End If

            End If
        Next

        Return elretono
    End Function

    ''' <summary>
    ''' Builds the regional settings record for one supported country, keyed by the integer that
    ''' Dev_Code_Countries_IntegratedINT returns. Each case fills the same thirteen strings plus the
    ''' Premiumbase flag: currency symbol and currency code, two fiscal labels, the numeric and
    ''' letter country codes, the upper-case name, the invoice title prefix, the customer label, the
    ''' "B.I." label, the date format and a sample number that shows the decimal separator. Keys not
    ''' listed fall to Case Else, which repeats the 862 values.
    ''' </summary>
    Friend Function Dev_Data_Integrated_Countries(ByVal piasss As Integer) As DataCountryIntegred
        ' Only the 840, 484 and 591 cases set this to True; every other key, including the
        ' fallback, keeps False.
        Dim Premiumbase As Boolean = False
        Dim locsimbol, lncurrid, lbl_fiscalid1, lbl_fiscalid2, LOCODCOUNTRYINT, locodcountry_ltr, loncoutry_ltr, facturaX, razonS, bimp, andatey, lofechaformat, decimblme As String
        Select Case piasss
            ' Every case must assign all thirteen strings, because all of them are passed to the
            ' constructor below; a case that skipped one would hand Nothing to the record.
            Case 32
                locsimbol = "$a"
                lncurrid = "ARP"
                lbl_fiscalid1 = "C.U.I.T."
                lbl_fiscalid2 = "IVA"
                LOCODCOUNTRYINT = "032"
                locodcountry_ltr = "AR"
                loncoutry_ltr = "ARG"
                andatey = "ARGENTINA"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 152
                locsimbol = "$"
                lncurrid = "CLP"
                lbl_fiscalid1 = "R.U.T."
                lbl_fiscalid2 = "IVA"
                LOCODCOUNTRYINT = "152"
                locodcountry_ltr = "CL"
                loncoutry_ltr = "CHL"
                andatey = "CHILE"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            ' China is keyed by 15 here and its LOCODCOUNTRYINT text is "15";
            ' Dev_Code_Countries_IntegratedINT returns the same 15, so passing CountryListCode's
            ' 156 would not reach this case and would get the fallback settings instead.
            Case 15
                locsimbol = "¥"
                lncurrid = "CNY"
                lbl_fiscalid1 = "ID"
                lbl_fiscalid2 = "TAX"
                LOCODCOUNTRYINT = "15"
                locodcountry_ltr = "CN"
                loncoutry_ltr = "CHN"
                andatey = "CHINA"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 170
                locsimbol = "$"
                lbl_fiscalid1 = "NIT"
                lbl_fiscalid2 = "IVA"
                lncurrid = "COP"
                LOCODCOUNTRYINT = "170"
                locodcountry_ltr = "CO"
                loncoutry_ltr = "COL"
                andatey = "COLOMBIA"
                facturaX = "Factura de Venta # "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 188
                locsimbol = "¢"
                lbl_fiscalid1 = "CJ"
                lbl_fiscalid2 = "IV"
                lncurrid = "CRC"
                LOCODCOUNTRYINT = "188"
                andatey = "COSTA RICA"
                locodcountry_ltr = "CR"
                loncoutry_ltr = "CRI"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 218
                locsimbol = "$"
                lbl_fiscalid1 = "RUC"
                lbl_fiscalid2 = "IVA"
                lncurrid = "USD"
                LOCODCOUNTRYINT = "218"
                andatey = "ECUADOR"
                locodcountry_ltr = "EC"
                loncoutry_ltr = "ECU"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 724
                locsimbol = "€"
                lbl_fiscalid1 = "NI"
                lbl_fiscalid2 = "IVA"
                lncurrid = "EUR"
                LOCODCOUNTRYINT = "724"
                locodcountry_ltr = "ES"
                loncoutry_ltr = "ESP"
                andatey = "ESPAÑA"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            ' This case has the only English invoice prefix and customer label; like 484 and 591
            ' it uses "." in the decimal sample, while every other case, the fallback included,
            ' uses ",".
            Case 840
                locsimbol = "$"
                lbl_fiscalid1 = "ID"
                lbl_fiscalid2 = "TAX"
                lncurrid = "USD"
                LOCODCOUNTRYINT = "840"
                andatey = "ESTADOS UNIDOS DE AMERICA"
                locodcountry_ltr = "US"
                loncoutry_ltr = "USA"
                facturaX = "Invoice # "
                razonS = "Customer"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500.15"
                Premiumbase = True
            Case 226
                locsimbol = "FCFA"
                lbl_fiscalid1 = "NIF"
                lbl_fiscalid2 = "IVA"
                lncurrid = "XAF"
                LOCODCOUNTRYINT = "226"
                andatey = "GUINEA ECUATORIAL"
                locodcountry_ltr = "GQ"
                loncoutry_ltr = "GNQ"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
            Case 484
                locsimbol = "$"
                lbl_fiscalid1 = "R.F.C."
                lbl_fiscalid2 = "IVA"
                lncurrid = "MXN"
                LOCODCOUNTRYINT = "484"
                andatey = "MEXICO"
                locodcountry_ltr = "MX"
                loncoutry_ltr = "MEX"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500.15"
                Premiumbase = True
            Case 591
                locsimbol = "B/."
                lbl_fiscalid1 = "RUC"
                lbl_fiscalid2 = "ITBMS"
                lncurrid = "PAB"
                LOCODCOUNTRYINT = "591"
                andatey = "PANAMA"
                locodcountry_ltr = "PA"
                loncoutry_ltr = "PAN"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500.15"
                Premiumbase = True
            Case 604
                locsimbol = "S/."
                lbl_fiscalid1 = "RUC"
                lbl_fiscalid2 = "IGV"
                lncurrid = "PEN"
                LOCODCOUNTRYINT = "604"
                andatey = "PERU"
                locodcountry_ltr = "PE"
                loncoutry_ltr = "PER"
                facturaX = "Factura "
                razonS = "Cliente"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"

            Case 862
                locsimbol = "Bs."
                lncurrid = "VEB"
                lbl_fiscalid1 = "RIF"
                lbl_fiscalid2 = "IVA"
                LOCODCOUNTRYINT = "862"
                andatey = "REPUBLICA BOLIVARIANA DE VENEZUELA"
                locodcountry_ltr = "VE"
                loncoutry_ltr = "VEN"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"

            Case 214
                locsimbol = "RD $"
                lbl_fiscalid1 = "RUC"
                lbl_fiscalid2 = "IVA"
                lncurrid = "DOP"
                LOCODCOUNTRYINT = "214"
                andatey = "REPUBLICA DOMINICANA"
                locodcountry_ltr = "DO"
                loncoutry_ltr = "DOM"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"

            ' Field-for-field copy of the 862 case, so any unlisted key, such as 0 or a negative
            ' number, produces the 862 settings rather than an error.
            Case Else
                locsimbol = "Bs."
                lncurrid = "VEB"
                lbl_fiscalid1 = "RIF"
                lbl_fiscalid2 = "IVA"
                LOCODCOUNTRYINT = "862"
                andatey = "REPUBLICA BOLIVARIANA DE VENEZUELA"
                locodcountry_ltr = "VE"
                loncoutry_ltr = "VEN"
                facturaX = "Factura "
                razonS = "Razón Social"
                bimp = "B.I."
                lofechaformat = "dd/MM/yyyy"
                decimblme = "1500,15"
        End Select
        ' Arguments are positional and not in the order the locals are declared; any change must
        ' keep this order in step with the DataCountryIntegred constructor, since swapping two
        ' string arguments would still compile.
        Dim sendback = New DataCountryIntegred(LOCODCOUNTRYINT, andatey, razonS, lbl_fiscalid2, locsimbol, lncurrid, lbl_fiscalid1, loncoutry_ltr, locodcountry_ltr, facturaX, bimp, lofechaformat, decimblme, Premiumbase)
        Return sendback
    End Function

    ''' <summary>
    ''' Turns a country name as listed by Country_list_integred into the integer key for
    ''' Dev_Data_Integrated_Countries. The text must match one of the listed upper-case names
    ''' exactly; lower-case text, extra spaces or an empty selection all map to 862.
    ''' </summary>
    Friend Function Dev_Code_Countries_IntegratedINT(ByVal piasss As String) As Integer
        Select Case piasss
            Case "ARGENTINA" : Return 32
            Case "CHILE" : Return 152
            Case "CHINA" : Return 15
            Case "COLOMBIA" : Return 170
            Case "COSTA RICA" : Return 188
            Case "ECUADOR" : Return 218
            Case "ESPAÑA" : Return 724
            Case "ESTADOS UNIDOS DE AMERICA" : Return 840
            Case "GUINEA ECUATORIAL" : Return 226
            Case "MEXICO" : Return 484
            Case "PANAMA" : Return 591
            Case "PERU" : Return 604
            Case "REPUBLICA DOMINICANA" : Return 214
            Case "REPUBLICA BOLIVARIANA DE VENEZUELA" : Return 862
            ' Unknown names share the 862 result, which matches the fallback in
            ' Dev_Data_Integrated_Countries, so any text ends with the same settings record as
            ' 862.
            Case Else : Return 862
        End Select
    End Function
    ''' <summary>
    ''' Fills the passed combo with the fourteen supported country names in alphabetical order; each
    ''' name is a case in Dev_Code_Countries_IntegratedINT, so the selected text can be passed
    ''' straight to it.
    ''' </summary>
    Friend Sub Country_list_integred(ByVal oblo As Object)
        Dim cmbnmmp As New ComboBox
        ' Implicit conversion from Object to ComboBox relies on Option Strict being off and throws
        ' InvalidCastException if oblo is not a ComboBox; the ComboBox created above is replaced
        ' here, so items go to the caller's control.
        cmbnmmp = oblo
        ' Clearing first lets the combo be refilled on each call without duplicate entries.
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("ARGENTINA")

        cmbnmmp.Items.Add("CHILE")
        cmbnmmp.Items.Add("CHINA")
        cmbnmmp.Items.Add("COLOMBIA")
        cmbnmmp.Items.Add("COSTA RICA")
        cmbnmmp.Items.Add("ECUADOR")
        cmbnmmp.Items.Add("ESPAÑA")
        cmbnmmp.Items.Add("ESTADOS UNIDOS DE AMERICA")
        cmbnmmp.Items.Add("GUINEA ECUATORIAL")
        cmbnmmp.Items.Add("MEXICO")
        cmbnmmp.Items.Add("PANAMA")
        cmbnmmp.Items.Add("PERU")
        cmbnmmp.Items.Add("REPUBLICA BOLIVARIANA DE VENEZUELA")
        cmbnmmp.Items.Add("REPUBLICA DOMINICANA")
    End Sub
    ''' <summary>
    ''' Fills the passed combo with two fixed entries, the "No Definido" placeholder at index 0 and
    ''' one device entry after it; oblo must be a ComboBox.
    ''' </summary>
    Friend Sub Dev_HuellaDigitalIntegreted(ByVal oblo As Object)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("No Definido")
        cmbnmmp.Items.Add("Finger Print 4500")

    End Sub
    ''' <summary>
    ''' Fills the passed combo with the invoice output choices for one country key. Only 170 and 862
    ''' add anything.
    ''' </summary>
    Friend Sub Dev_printerInvoice_integred(ByVal oblo As Object, ByVal licodecountry As Integer)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        ' The 32 branch is empty, so Argentina, like every unlisted key, is left with an empty
        ' combo after clearing; callers must cope with a list that has no items.
        If licodecountry = 32 Then 'ARGENTINA

        ElseIf licodecountry = 170 Then 'COLOMBIA        
            ' Colombia gets a single digital invoice option.
            cmbnmmp.Items.Add("Factura Digital E-mision")
        ElseIf licodecountry = 862 Then 'VENEZUELA     
            ' The 862 list holds 41 entries: printer models prefixed "Impresora Fiscal" first,
            ' then services prefixed "Factura Digital", so the two groups can be told apart by
            ' their first words.
            cmbnmmp.Items.Add("Impresora Fiscal ACLAS PP9")
            cmbnmmp.Items.Add("Impresora Fiscal ACLAS PP9 PLUS")
            cmbnmmp.Items.Add("Impresora Fiscal BIXOLON SRP-280")
            cmbnmmp.Items.Add("Impresora Fiscal BIXOLON SRP-350")
            cmbnmmp.Items.Add("Impresora Fiscal BIXOLON SRP-812")
            cmbnmmp.Items.Add("Impresora Fiscal HKA 80")
            cmbnmmp.Items.Add("Impresora Fiscal HKA 112")
            cmbnmmp.Items.Add("Impresora Fiscal HKA 20")
            cmbnmmp.Items.Add("Impresora Fiscal STAR HSP7000")
            cmbnmmp.Items.Add("Impresora Fiscal OKI")
            cmbnmmp.Items.Add("Impresora Fiscal Dascom Tally 1125")
            cmbnmmp.Items.Add("Impresora Fiscal Dascom Tally 1125_OLD")
            cmbnmmp.Items.Add("Impresora Fiscal Dascom Tally 1140")
            cmbnmmp.Items.Add("Impresora Fiscal Dascom DT230")
            cmbnmmp.Items.Add("Impresora Fiscal Custom Kube")
            cmbnmmp.Items.Add("Impresora Fiscal Pantum 3100DL")
            cmbnmmp.Items.Add("Impresora Fiscal Bematech MP-2100")
            cmbnmmp.Items.Add("Impresora Fiscal Bematech MP-4000")
            cmbnmmp.Items.Add("Impresora Fiscal Solux SX-MP-4200")
            cmbnmmp.Items.Add("Impresora Fiscal Sewoo SLK-TS400FP")
            cmbnmmp.Items.Add("Impresora Fiscal Sewoo SLK-T212FP")
            cmbnmmp.Items.Add("Impresora Fiscal Devtech DTP-80I")
            cmbnmmp.Items.Add("Impresora Fiscal PNP DT01")
            cmbnmmp.Items.Add("Impresora Fiscal PNP PFII 220")
            cmbnmmp.Items.Add("Impresora Fiscal PNP PFII 300")
            cmbnmmp.Items.Add("Impresora Fiscal Rigazsa")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax 223/224")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax 280")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax 300")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax 580")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax 801")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax Toshiba 6145")
            cmbnmmp.Items.Add("Impresora Fiscal Vmax ISC-880")
            cmbnmmp.Items.Add("Impresora Fiscal AEG R1")
            cmbnmmp.Items.Add("Factura Digital CG")
            cmbnmmp.Items.Add("Factura Digital Novus")
            cmbnmmp.Items.Add("Factura Digital Smart")
            cmbnmmp.Items.Add("Factura Digital Serdimpre")
            cmbnmmp.Items.Add("Factura Digital TheFHKA_VE")
            cmbnmmp.Items.Add("Factura Digital Unidigital")
            cmbnmmp.Items.Add("Factura Digital ABC Digital")
        End If
    End Sub
    ''' <summary>
    ''' The two standard formats are added for every key before the country check, so any country,
    ''' known or not, ends with at least these two items.
    ''' </summary>
    Friend Sub Dev_OrdenEntrega_integred(ByVal oblo As Object, ByVal licodecountry As Integer)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("Estandar")
        cmbnmmp.Items.Add("Completo")
        ' The 32 and 170 branches add nothing, leaving those countries with only the standard
        ' pair.
        If licodecountry = 32 Then 'ARGENTINA

        ElseIf licodecountry = 170 Then 'COLOMBIA

        ElseIf licodecountry = 862 Then 'VENEZUELA        
            ' These three digital options for 862 are a subset of the "Factura Digital" entries in
            ' the invoice list above.
            cmbnmmp.Items.Add("Factura Digital Novus")
            cmbnmmp.Items.Add("Factura Digital TheFHKA_VE")
            cmbnmmp.Items.Add("Factura Digital Smart")

        End If
    End Sub
    ''' <summary>
    ''' Every key gets these six standard print formats; only 862 extends the list, ending with nine
    ''' entries.
    ''' </summary>
    Friend Sub Dev_GuiaDespacho_integred(ByVal oblo As Object, ByVal licodecountry As Integer)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("Estandar")
        cmbnmmp.Items.Add("Completo")
        cmbnmmp.Items.Add("Ticket")
        cmbnmmp.Items.Add("Ticket Mini")
        cmbnmmp.Items.Add("Ticket SF 40")
        cmbnmmp.Items.Add("Ticket SF 30")
        If licodecountry = 32 Then 'ARGENTINA

        ElseIf licodecountry = 170 Then 'COLOMBIA

        ElseIf licodecountry = 862 Then 'VENEZUELA        
            ' Same three digital options that the 862 branch of Dev_OrdenEntrega_integred adds.
            cmbnmmp.Items.Add("Factura Digital Novus")
            cmbnmmp.Items.Add("Factura Digital TheFHKA_VE")
            cmbnmmp.Items.Add("Factura Digital Smart")

        End If
    End Sub
    ''' <summary>
    ''' Fills the passed combo with five fixed layout names; the list does not depend on the
    ''' country.
    ''' </summary>
    Friend Sub Dev_CopiaRetomaInvoice(ByVal oblo As Object)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("Forma Libre Carta")
        cmbnmmp.Items.Add("Forma Libre Ticket A")
        cmbnmmp.Items.Add("Forma Libre Ticket B")
        cmbnmmp.Items.Add("Ticket Extendido SF 40 Car")
        cmbnmmp.Items.Add("Ticket Extendido SF 30 Car")

    End Sub
    ''' <summary>
    ''' Encodes a category label as a number, reading the label according to the shared
    ''' MyCodeCountry value. Labels must match the text exactly; for 862, 484 and every other
    ''' country not handled below the result is 0.
    ''' </summary>
    Public Function DevContribuyeINT(ByVal cmbcom As String) As Integer
        If MyCodeCountry = 170 Then 'COLOMBIA
            ' For 170 only "Común" is recognised; every other text, including "Simplificado" from
            ' DevContribuyeSTR, encodes as 0, which DevContribuyeSTR decodes back to
            ' "Simplificado".
            If cmbcom = "Común" Then : Return 2
                '" 2 = Común"
            Else : Return 0
                ' "0 = Ninguna"
            End If
        ElseIf MyCodeCountry = 32 Then 'ARGENTINA
            ' For 32 the labels carry their letter prefix, e.g. "M = Monotributista" gives 3;
            ' without the exact prefix the text is not matched.
            If cmbcom = "I = Responsable Inscripto" Then : Return 1
                '" 1 = Responsable Inscripto"
            ElseIf cmbcom = "N = No Responsable" Then : Return 2
                '" 2 = No Responsable"
            ElseIf cmbcom = "M = Monotributista" Then : Return 3
                '" 3 = Monotributista"
            ElseIf cmbcom = "E = Exento" Then : Return 4
                '" 4 = Exento"
            ElseIf cmbcom = "F = Consumidor Final" Then : Return 5
                '" 5 = Consumidor Final"
            ElseIf cmbcom = "T = Monotributista Social" Then : Return 6
                '" 6 = Monotributista Social"
            ElseIf cmbcom = "N = No Responsable" Then : Return 7
                '" 7 = No Responsable"
            ElseIf cmbcom = "P = Monotributo Trabajador Independiente Promovido" Then : Return 8
                '" 8 = Monotributo Trabajador Independiente Promovido"
            Else
                ' Unmatched text under 32, including "U = No Categorizado" from DevContribuyeSTR,
                ' encodes as 0, and DevContribuyeSTR turns 0 back into that same label.
                Return 0
            End If
        ElseIf MyCodeCountry = 862 Then 'VENEZUELA

        ElseIf MyCodeCountry = 484 Then 'MEXICO

        End If
        ' Reached for 862, 484 and any other country, whose branches are empty or absent, so they
        ' only ever produce 0.
        Return 0
    End Function
    ''' <summary>
    ''' Encodes an identification-document label as a number for the current MyCodeCountry. Colombia
    ''' uses two-digit codes, Venezuela single digits; 32, 484 and any other country always give 0.
    ''' </summary>
    Public Function DevIdentificaINT(ByVal cmbiden As String) As Integer
        If MyCodeCountry = 170 Then 'COLOMBIA
            ' For 170 the seven listed labels get their own codes, ranging from 11 to 42.
            If cmbiden = "Tarjeta de Identidad" Then : Return 12
                'TE | Tarjeta de Identidad"+2
            ElseIf cmbiden = "Registro Civil" Then : Return 11
                'RC | Registro Civil"+2
            ElseIf cmbiden = "Tarjeta de Extranjería" Then : Return 21
                'TE | Tarjeta de Extranjería"+2
            ElseIf cmbiden = "Cédula de Extranjería" Then : Return 22
                'CE | Cédula de Extranjería"+2
            ElseIf cmbiden = "NIT" Then : Return 31
                'N1 | NIT
            ElseIf cmbiden = "Pasaporte" Then : Return 41
                'PT | Pasaporte"+9
            ElseIf cmbiden = "Documento de Identificación Extranjero" Then : Return 42
                'PT | Documento de Identificación Extranjero" + 9
            Else
                ' Any other text under 170, including an empty selection, gets code 13;
                ' DevIdentificaSTR decodes 13 and any other unlisted code back to "Cédula de
                ' Ciudadanía", so that label round-trips without being tested by name.
                Return 13
                'CC | Cédula de Ciudadanía
            End If
        ElseIf MyCodeCountry = 32 Then 'ARGENTINA

        ElseIf MyCodeCountry = 862 Then 'VENEZUELA
            ' For 862 only "Cédula" (1) and "Pasaporte" (2) are recognised.
            If cmbiden = "Cédula" Then : Return 1
                ' "C = Cédula"
            ElseIf cmbiden = "Pasaporte" Then : Return 2
                'P = Pasaporte"
            Else
                ' Other text under 862 gives 0, which DevIdentificaSTR turns into the text of
                ' IDpais rather than a fixed label.
                Return 0
            End If
        ElseIf MyCodeCountry = 484 Then 'MEXICO

        End If
        Return 0
    End Function
    ''' <summary>
    ''' Encodes whether a party is a "Persona Jurídica". That label gives 1 in every country; any
    ''' other text gives 2 under 170 and 0 elsewhere, and DevJuridicoSTR decodes both 2 and 0 as
    ''' "Persona Natural".
    ''' </summary>
    Public Function DevjuridicoINT(ByVal cmbjur As String) As Integer
        If MyCodeCountry = 170 Then 'COLOMBIA
            If cmbjur = "Persona Jurídica" Then : Return 1
                'J = Juridico
            Else
                Return 2
                'N = Natural
            End If
        Else
            ' Outside 170 non-matching text encodes as 0 instead of 2, so the stored number for a
            ' natural person depends on MyCodeCountry at save time.
            If cmbjur = "Persona Jurídica" Then : Return 1
                'J = Juridico
            Else
                Return 0
                'N = Natural
            End If
        End If
    End Function
    ''' <summary>
    ''' Decodes a stored category number into its label for the current MyCodeCountry, opposite to
    ''' DevContribuyeINT. One number can mean different things per country: 2 is "Común" under 170
    ''' but "N = No Responsable" under 32.
    ''' </summary>
    Public Function DevContribuyeSTR(ByVal cmbcom As Integer) As String
        If MyCodeCountry = 170 Then 'COLOMBIA
            ' Under 170 every number except 2 decodes as "Simplificado", including the 0 that
            ' DevContribuyeINT gives for unrecognised text.
            If cmbcom = 2 Then : Return "Común"
                '" 2 = Común"
            Else : Return "Simplificado"
            End If
        ElseIf MyCodeCountry = 32 Then 'ARGENTINA
            If cmbcom = 1 Then : Return "I = Responsable Inscripto"
                '" 1 = Responsable Inscripto"
            ElseIf cmbcom = 2 Then : Return "N = No Responsable"
                '" 2 = No Responsable"
            ElseIf cmbcom = 3 Then : Return "M = Monotributista"
                '" 3 = Monotributista"
            ElseIf cmbcom = 4 Then : Return "E = Exento"
                '" 4 = Exento"
            ElseIf cmbcom = 5 Then : Return "F = Consumidor Final"
                '" 5 = Consumidor Final"
            ElseIf cmbcom = 6 Then : Return "T = Monotributista Social"
                '" 6 = Monotributista Social"
            ElseIf cmbcom = 7 Then : Return "N = No Responsable"
                '" 7 = No Responsable"
            ElseIf cmbcom = 8 Then : Return "P = Monotributo Trabajador Independiente Promovido"
                '" 8 = Monotributo Trabajador Independiente Promovido"
            Else
                ' Numbers outside 1 to 8 under 32, including 0, decode to this label.
                Return "U = No Categorizado"
            End If
        ElseIf MyCodeCountry = 862 Then 'VENEZUELA

        ElseIf MyCodeCountry = 484 Then 'MEXICO

        End If
        ' The 862 and 484 branches are empty, so they and every other country end here with "No
        ' Aplica" for any number.
        Return "No Aplica"
    End Function
    ''' <summary>
    ''' Decodes an identification-document code for the current MyCodeCountry, opposite to
    ''' DevIdentificaINT. For 32, 484 and any other country every code yields "No Aplica".
    ''' </summary>
    Public Function DevIdentificaSTR(ByVal cmbiden As Integer) As String
        If MyCodeCountry = 170 Then 'COLOMBIA
            If cmbiden = 12 Then : Return "Tarjeta de Identidad"
                'TE | Tarjeta de Identidad"+2
            ElseIf cmbiden = 11 Then : Return "Registro Civil"
                'RC | Registro Civil"+2
            ElseIf cmbiden = 21 Then : Return "Tarjeta de Extranjería"
                'TE | Tarjeta de Extranjería"+2
            ElseIf cmbiden = 22 Then : Return "Cédula de Extranjería"
                'CE | Cédula de Extranjería"+2
            ElseIf cmbiden = 31 Then : Return "NIT"
                'N1 | NIT
            ElseIf cmbiden = 41 Then : Return "Pasaporte"
                'PT | Pasaporte"+9
            ElseIf cmbiden = 42 Then : Return "Documento de Identificación Extranjero"
                'PT | Documento de Identificación Extranjero" + 9
            Else
                ' 13 and every unlisted code fall here under 170, matching the default that
                ' DevIdentificaINT produces.
                Return "Cédula de Ciudadanía"
                'CC | Cédula de Ciudadanía
            End If
        ElseIf MyCodeCountry = 32 Then 'ARGENTINA

        ElseIf MyCodeCountry = 862 Then 'VENEZUELA
            ' Under 862 only 1 and 2 map to fixed labels.
            If cmbiden = 1 Then : Return "Cédula"
                ' "C = Cédula"
            ElseIf cmbiden = 2 Then : Return "Pasaporte"
                'P = Pasaporte"
            Else
                ' Codes other than 1 and 2 under 862, including 0, return the text form of IDpais,
                ' so the result depends on that shared value when the call is made.
                Return IDpais.ToString
            End If
        ElseIf MyCodeCountry = 484 Then 'MEXICO

        End If
        Return "No Aplica"
    End Function
    ''' <summary>
    ''' Decodes the person-type number. Both branches give the same results, so MyCodeCountry does
    ''' not change the outcome: 1 gives "Persona Jurídica" and any other value, including the 2 and
    ''' 0 from DevjuridicoINT, gives "Persona Natural".
    ''' </summary>
    Public Function DevJuridicoSTR(ByVal cmbjur As Integer) As String
        If MyCodeCountry = 170 Then 'COLOMBIA
            If cmbjur = 1 Then : Return "Persona Jurídica"
                'J = Juridico
            Else
                Return "Persona Natural"
                'N = Natural
            End If
        Else
            If cmbjur = 1 Then : Return "Persona Jurídica"
                'J = Juridico
            Else
                Return "Persona Natural"
                'N = Natural
            End If
        End If
    End Function
    ''' <summary>
    ''' Encodes a payment category label as a byte, 0 to 12 for the thirteen known labels and 20 for
    ''' anything else. Because 0 is "Credito", a zero byte is a real category, not an unset value;
    ''' unknown text is marked by 20 instead.
    ''' </summary>
    Friend Function DevCategoriaMedioPagoBYTE(ByVal ndato As String) As Byte
        Select Case ndato
            Case "Credito" : Return 0
            Case "Efectivo" : Return 1
            Case "T. Debito" : Return 2
            Case "T. Credito" : Return 3
            Case "Bancos" : Return 4
            Case "Saldo a Favor" : Return 5
            Case "Criptomonedas" : Return 6
            Case "Documentos" : Return 7
            Case "Apps" : Return 8
            Case "Pasarela Integrada" : Return 9
            Case "DIVISA" : Return 10
            Case "Pago Multiple" : Return 11
            Case "Caja Chica" : Return 12
            ' 20 lies outside the 0 to 12 range that DevCategoriaMedioPagoSTR maps, so it decodes
            ' as "No definido", and that label encodes back to 20.
            Case Else : Return 20
        End Select
    End Function

    ''' <summary>
    ''' Opposite of DevCategoriaMedioPagoBYTE for 0 to 12; bytes 13 to 255, including 20, all decode
    ''' as "No definido".
    ''' </summary>
    Friend Function DevCategoriaMedioPagoSTR(ByVal ndato As Byte) As String
        Select Case ndato
            Case 0 : Return "Credito"
            Case 1 : Return "Efectivo"
            Case 2 : Return "T. Debito"
            Case 3 : Return "T. Credito"
            Case 4 : Return "Bancos"
            Case 5 : Return "Saldo a Favor"
            Case 6 : Return "Criptomonedas"
            Case 7 : Return "Documentos"
            Case 8 : Return "Apps"
            Case 9 : Return "Pasarela Integrada"
            Case 10 : Return "DIVISA"
            Case 11 : Return "Pago Multiple"
            Case 12 : Return "Caja Chica"
            Case Else : Return "No definido"
        End Select
    End Function

    ''' <summary>
    ''' Encodes one of three labels as 1 to 3; any other text, including "No Aplica" from
    ''' DevTiporetenSTR, gives 0, so 0 and "No Aplica" round-trip.
    ''' </summary>
    Public Function DevTiporetenByte(ByVal ndato As String) As Byte
        If ndato = "Sobre Impuesto" Then : Return 1
        ElseIf ndato = "Sobre Base Imponible" Then : Return 2
        ElseIf ndato = "Sobre Monto definido" Then : Return 3
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Decodes 1 to 3 back into the labels DevTiporetenByte accepts; 0 and every other byte give
    ''' "No Aplica".
    ''' </summary>
    Public Function DevTiporetenSTR(ByVal ndato As Byte) As String
        If ndato = 1 Then : Return "Sobre Impuesto"
        ElseIf ndato = 2 Then : Return "Sobre Base Imponible"
        ElseIf ndato = 3 Then : Return "Sobre Monto definido"
        Else
            Return "No Aplica"
        End If
    End Function
    ''' <summary>
    ''' Encodes a provider name from MerchantServ_list_integred as 1 to 7. Text that matches no case
    ''' leaves the Select and returns 0, so the "No Determinado" entry and empty text both encode as
    ''' 0.
    ''' </summary>
    Public Function DevMerchanProvidersINT(ByVal cmbcom As String) As Byte
        Select Case cmbcom
            Case "InstaPago" : Return 1
            Case "MegaSoft" : Return 2
            Case "NovaRed" : Return 3
            Case "GtsApi" : Return 4
            Case "Sitef" : Return 5
            Case "TheFactoryHKA" : Return 6
            Case "LatinPagos" : Return 7
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Opposite of DevMerchanProvidersINT; 0 and any byte above 7 decode as "No Determinado".
    ''' </summary>
    Public Function DevMerchanProvidersSTR(ByVal cmbcom As Byte) As String
        Select Case cmbcom
            Case 1 : Return "InstaPago"
            Case 2 : Return "MegaSoft"
            Case 3 : Return "NovaRed"
            Case 4 : Return "GtsApi"
            Case 5 : Return "Sitef"
            Case 6 : Return "TheFactoryHKA"
            Case 7 : Return "LatinPagos"
            Case Else : Return "No Determinado"
        End Select
    End Function
    ''' <summary>
    ''' Builds the provider list from DevMerchanProvidersSTR, so item text always equals what
    ''' DevMerchanProvidersINT accepts; codes 1 to 7 come first and the "No Determinado" entry from
    ''' code 0 is last. Adding a provider needs a new case in both functions and a new line here.
    ''' </summary>
    Friend Sub MerchantServ_list_integred(ByVal oblo As Object)
        ' Declared as Object, so Items.Clear and Items.Add are late-bound and resolved at run
        ' time: any control with an Items collection works, and one without it throws
        ' MissingMemberException.
        Dim cmbnmmp As New Object
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(1))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(2))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(3))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(4))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(5))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(6))
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(7))
        ' Code 0 decodes to "No Determinado", so the last item is that label and encodes back to
        ' 0.
        cmbnmmp.Items.Add(DevMerchanProvidersSTR(0))
    End Sub
    ''' <summary>
    ''' Fills the passed combo with 31 bank entries, each a four-digit zero-padded code, a space,
    ''' then the name. The text after the first five characters equals what DevOperadorBanciorSTR
    ''' returns for the same code read as an integer, e.g. "0105 ..." pairs with Case 105, trailing
    ''' spaces included.
    ''' </summary>
    Friend Sub MerchantServ_list_BanksVzla(ByVal oblo As Object)
        Dim cmbnmmp As New ComboBox
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add("0001 Banco Central de Venezuela")
        cmbnmmp.Items.Add("0102 Banco de Venezuela S.A.C.A. Banco Universal")
        cmbnmmp.Items.Add("0104 Venezolano de Crédito, S.A. Banco Universal")
        cmbnmmp.Items.Add("0105 Banco Mercantil, C.A. Banco Universal")
        cmbnmmp.Items.Add("0108 Banco Provincial, S.A. Banco Universal")
        cmbnmmp.Items.Add("0114 Bancaribe C.A. Banco Universal")
        cmbnmmp.Items.Add("0115 Banco Exterior C.A. Banco Universal")
        cmbnmmp.Items.Add("0116 Banco Occidental de Descuento, Banco Universal C.A.")
        cmbnmmp.Items.Add("0128 Banco Caroní C.A. Banco Universal")
        cmbnmmp.Items.Add("0134 Banesco Banco Universal S.A.C.A.")
        cmbnmmp.Items.Add("0137 Banco Sofitasa C.A., Banco Universal")
        cmbnmmp.Items.Add("0138 Banco Plaza, Banco Universa")
        cmbnmmp.Items.Add("0146 Banco de la Gente Emprendedora C.A")
        cmbnmmp.Items.Add("0151 BFC Banco Fondo Común C.A. Banco Universal")
        cmbnmmp.Items.Add("0156 100% Banco, Banco Universal C.A.")
        cmbnmmp.Items.Add("0157 DelSur Banco Universal C.A.")
        cmbnmmp.Items.Add("0163 Banco del Tesoro, C.A. Banco Universal")
        cmbnmmp.Items.Add("0166 Banco Agrícola de Venezuela, C.A. Banco Universal")
        cmbnmmp.Items.Add("0168 Bancrecer, S.A. Banco Microfinanciero")
        cmbnmmp.Items.Add("0169 R4 Banco Microfinanciero C.A.")
        cmbnmmp.Items.Add("0171 Banco Activo, Banco Universal C.A.")
        cmbnmmp.Items.Add("0172 Bancamica, Banco Microfinanciero C.A.")
        cmbnmmp.Items.Add("0173 Banco Internacional de Desarrollo, C.A. Banco Universal")
        cmbnmmp.Items.Add("0174 Banplus Banco Universal, C.A.")
        cmbnmmp.Items.Add("0175 Banco Digital de los Trabajadores Banco Universal C.A.")
        cmbnmmp.Items.Add("0176 Novo Banco, S.A. Sucursal Venezuela Banco Universal")
        cmbnmmp.Items.Add("0177 Banco de la Fuerza Armada Nacional Bolivariana, B.U. ")
        cmbnmmp.Items.Add("0178 N58 Banco Digital, S.A.")
        cmbnmmp.Items.Add("0190 Citibank N.A.")
        cmbnmmp.Items.Add("0191 Banco Nacional de Crédito, C.A. Banco Universal")
        cmbnmmp.Items.Add("0601 Instituto Municipal de Crédito Popular ")

    End Sub
    ''' <summary>
    ''' Looks up a bank name from the integer form of the four-digit codes in
    ''' MerchantServ_list_BanksVzla, so leading zeros are dropped: "0001" is Case 1 and "0601" is
    ''' Case 601.
    ''' </summary>
    Public Function DevOperadorBanciorSTR(ByVal cmbcom As Integer) As String
        Select Case cmbcom
            Case 1 : Return "Banco Central de Venezuela"
            Case 102 : Return "Banco de Venezuela S.A.C.A. Banco Universal"
            Case 104 : Return "Venezolano de Crédito, S.A. Banco Universal"
            Case 105 : Return "Banco Mercantil, C.A. Banco Universal"
            Case 108 : Return "Banco Provincial, S.A. Banco Universal"
            Case 114 : Return "Bancaribe C.A. Banco Universal"
            Case 115 : Return "Banco Exterior C.A. Banco Universal"
            Case 116 : Return "Banco Occidental de Descuento, Banco Universal C.A."
            Case 128 : Return "Banco Caroní C.A. Banco Universal"
            Case 134 : Return "Banesco Banco Universal S.A.C.A."
            Case 137 : Return "Banco Sofitasa C.A., Banco Universal"
            Case 138 : Return "Banco Plaza, Banco Universa"
            Case 146 : Return "Banco de la Gente Emprendedora C.A"
            Case 151 : Return "BFC Banco Fondo Común C.A. Banco Universal"
            Case 156 : Return "100% Banco, Banco Universal C.A."
            Case 157 : Return "DelSur Banco Universal C.A."
            Case 163 : Return "Banco del Tesoro, C.A. Banco Universal"
            Case 166 : Return "Banco Agrícola de Venezuela, C.A. Banco Universal"
            Case 168 : Return "Bancrecer, S.A. Banco Microfinanciero"
            Case 169 : Return "R4 Banco Microfinanciero C.A."
            Case 171 : Return "Banco Activo, Banco Universal C.A."
            Case 172 : Return "Bancamica, Banco Microfinanciero C.A."
            Case 173 : Return "Banco Internacional de Desarrollo, C.A. Banco Universal"
            Case 174 : Return "Banplus Banco Universal, C.A."
            Case 175 : Return "Banco Digital de los Trabajadores Banco Universal C.A."
            Case 176 : Return "Novo Banco, S.A. Sucursal Venezuela Banco Universal"
            Case 177 : Return "Banco de la Fuerza Armada Nacional Bolivariana, B.U. "
            Case 178 : Return "N58 Banco Digital, S.A."
            Case 190 : Return "Citibank N.A."
            Case 191 : Return "Banco Nacional de Crédito, C.A. Banco Universal"
            Case 601 : Return "Instituto Municipal de Crédito Popular "
        End Select
        ' Reached only when no Case returned; this text equals the Case 134 name, so an unknown
        ' code cannot be told apart from 134 by its result.
        Return "Banesco Banco Universal S.A.C.A."
    End Function
    ''' <summary>
    ''' Only one label is known; it encodes as 1, and every other text, including "No Determinado",
    ''' as 0.
    ''' </summary>
    Public Function DevSMSProvidersINT(ByVal cmbcom As String) As Byte
        Select Case cmbcom
            Case "Interconectados" : Return 1
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Opposite of DevSMSProvidersINT: 1 gives the single known label and every other byte "No
    ''' Determinado".
    ''' </summary>
    Public Function DevSMSProvidersSTR(ByVal cmbcom As Byte) As String
        Select Case cmbcom
            Case 1 : Return "Interconectados"
        End Select
        Return "No Determinado"
    End Function
    ''' <summary>
    ''' Unlike MerchantServ_list_integred, this list holds only the code 1 entry and no "No
    ''' Determinado" item, so every selection from it encodes as 1. The combo is again handled
    ''' late-bound through Object.
    ''' </summary>
    Friend Sub SMS_list_integred(ByVal oblo As Object)
        Dim cmbnmmp As New Object
        cmbnmmp = oblo
        cmbnmmp.Items.Clear()
        cmbnmmp.Items.Add(DevSMSProvidersSTR(1))

    End Sub
End Class
