' Loads layout options for a document kind into the shared arrays Plt_Opciones and Plt_Datos,
' either from a text file with one value per line or from built-in defaults. CargarConfDoc reads
' the file and drops the first character of each line. It converts entries with Val, clamps
' several of them, and copies them to slots in an order that is not one-to-one. When the file is
' missing or reading fails, it passes the first two characters of the name to CargarConfDefault,
' which overwrites a fixed set of slots and leaves the others as they were.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic


Partial Public Class Facturacion

	''' <summary>
	''' Returns True only after a full load from file. A missing file or any exception loads the
	''' defaults and returns False; the missing-file path relies on the function's default return
	''' value.
	''' </summary>
	Friend Function CargarConfDoc(ByVal PRintDonde As String) As Boolean
		
		Dim RutPrinters As String
		' Holds up to 93 raw lines, indices 0 to 92. A longer file overflows it, the exception is
		' caught and the defaults load instead. Entries past the end of a short file stay unset.
		Dim Plt_DatosTeo(92) As String
		Dim I As Integer
		
		' The name is uppercased only for the path, so "le" opens Servicios\LE.dll, which is read
		' as plain text.
		RutPrinters = RutaMain.ToString & EmpFolder & "Servicios\" & PRintDonde.ToUpper & ".dll"
		I = 0
		
		Try
			
			If My.Computer.FileSystem.FileExists(RutPrinters) = False Then
				' The two characters are not uppercased here, so CargarConfDefault compares them
				' exactly as the caller gave them.
				CargarConfDefault(VB.Left(PRintDonde, 2))
				Exit Function
			End If
			
			FileOpen(1, RutPrinters, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
			
			Do While Not EOF(1)
				' Mid from position 2 discards the first character of each line.
				Plt_DatosTeo(I) = Mid(LineInput(1), 2)
				I = I + 1
			Loop 
			
			FileClose(1)
			
			'Pasando Los Valres al Arreglo.....
			Plt_Opciones(0) = Val(Plt_DatosTeo(0))
			' Entries and slots are offset. Entry 1 is skipped here and lands in slot 19, entry 13
			' is kept as text for Plt_Datos(1), and entry 21 goes to slot 69.
			Plt_Opciones(1) = Val(Plt_DatosTeo(2))
			Plt_Opciones(2) = Val(Plt_DatosTeo(3))
			Plt_Opciones(3) = Val(Plt_DatosTeo(4))
			Plt_Opciones(4) = Val(Plt_DatosTeo(5))
			Plt_Opciones(5) = Val(Plt_DatosTeo(6))
			Plt_Opciones(6) = Val(Plt_DatosTeo(7))
			Plt_Opciones(7) = Val(Plt_DatosTeo(8))
			Plt_Opciones(8) = Val(Plt_DatosTeo(9))
			
			'Modificacion Para el numero de columnas MAXIMO PUEDEN SER 4.......
			If Val(Plt_DatosTeo(10)) > 4 Then Plt_DatosTeo(10) = 0
			' Values above 4 become 0, and negatives are not checked. Entries 11 and 12 below are
			' flags, where anything above 1 becomes 0.
			Plt_Opciones(9) = Val(Plt_DatosTeo(10))
			If Val(Plt_DatosTeo(11)) > 1 Then Plt_DatosTeo(11) = 0
			Plt_Opciones(10) = Val(Plt_DatosTeo(11))
			If Val(Plt_DatosTeo(12)) > 1 Then Plt_DatosTeo(12) = 0
			Plt_Opciones(11) = Val(Plt_DatosTeo(12))
			Plt_Opciones(12) = Val(Plt_DatosTeo(14))
			Plt_Opciones(13) = Val(Plt_DatosTeo(15))
			Plt_Opciones(14) = Val(Plt_DatosTeo(16))
			Plt_Opciones(15) = Val(Plt_DatosTeo(17))
			Plt_Opciones(16) = Val(Plt_DatosTeo(18))
			Plt_Opciones(17) = Val(Plt_DatosTeo(19))
			Plt_Opciones(18) = Val(Plt_DatosTeo(20))
			Plt_Opciones(19) = Val(Plt_DatosTeo(1))
			Plt_Opciones(20) = Val(Plt_DatosTeo(22))
			Plt_Opciones(21) = Val(Plt_DatosTeo(23))
			Plt_Opciones(22) = Val(Plt_DatosTeo(24))
			Plt_Opciones(23) = Val(Plt_DatosTeo(25))
			Plt_Opciones(24) = Val(Plt_DatosTeo(26))
			Plt_Opciones(25) = Val(Plt_DatosTeo(27))
			Plt_Opciones(26) = Val(Plt_DatosTeo(28))
			Plt_Opciones(27) = Val(Plt_DatosTeo(29))
			Plt_Opciones(28) = Val(Plt_DatosTeo(30))
			Plt_Opciones(29) = Val(Plt_DatosTeo(31))
			Plt_Opciones(30) = Val(Plt_DatosTeo(32))
			Plt_Opciones(31) = Val(Plt_DatosTeo(33))
			Plt_Opciones(32) = Val(Plt_DatosTeo(34))
			Plt_Opciones(33) = Val(Plt_DatosTeo(35))
			Plt_Opciones(34) = Val(Plt_DatosTeo(36))
			Plt_Opciones(35) = Val(Plt_DatosTeo(37))
			Plt_Opciones(36) = Val(Plt_DatosTeo(38))
			Plt_Opciones(37) = Val(Plt_DatosTeo(39))
			Plt_Opciones(38) = Val(Plt_DatosTeo(40))
			Plt_Opciones(39) = Val(Plt_DatosTeo(41))
			
			'MODIFICACION PARA EL RANGO DE FUENTE DE LETRA......
			If Val(Plt_DatosTeo(42)) > 800 Or Val(Plt_DatosTeo(42)) < 10 Then Plt_DatosTeo(42) = 100
			' Entries 42 and 43 outside 10 to 800 fall back to 100, so both 5 and 900 become 100.
			If Val(Plt_DatosTeo(43)) > 800 Or Val(Plt_DatosTeo(43)) < 10 Then Plt_DatosTeo(43) = 100
			
			Plt_Opciones(40) = Val(Plt_DatosTeo(42))
			Plt_Opciones(41) = Val(Plt_DatosTeo(43))
			Plt_Opciones(42) = Val(Plt_DatosTeo(44))
			Plt_Opciones(43) = Val(Plt_DatosTeo(45))
			Plt_Opciones(44) = Val(Plt_DatosTeo(46))
			Plt_Opciones(45) = Val(Plt_DatosTeo(47))
			Plt_Opciones(46) = Val(Plt_DatosTeo(48))
			' Missing or non-numeric entries become 8 before conversion. The Val-only entries
			' above turn such text into 0 instead.
			If IsNumeric(Plt_DatosTeo(49)) = False Then Plt_DatosTeo(49) = 8
			If IsNumeric(Plt_DatosTeo(50)) = False Then Plt_DatosTeo(50) = 8
			Plt_Opciones(47) = Val(Plt_DatosTeo(49))
			Plt_Opciones(48) = Val(Plt_DatosTeo(50))
			If Val(Plt_DatosTeo(51)) > 1 Then Plt_DatosTeo(51) = 0
			Plt_Opciones(49) = Val(Plt_DatosTeo(51))
			
			If Val(Plt_DatosTeo(52)) > 1 Then Plt_DatosTeo(52) = 0
			
			' Entry 53 under 500 becomes 600. Entry 54 over 5 becomes 4, the limit minus one
			' rather than 0.
			If Val(Plt_DatosTeo(53)) < 500 Then Plt_DatosTeo(53) = 600
			
			If Val(Plt_DatosTeo(54)) > 5 Then Plt_DatosTeo(54) = 4
			
			Plt_Opciones(50) = Val(Plt_DatosTeo(52))
			Plt_Opciones(51) = Val(Plt_DatosTeo(53))
			Plt_Opciones(52) = Val(Plt_DatosTeo(54))
			
			If IsNumeric(Plt_DatosTeo(55)) = False Then Plt_DatosTeo(55) = 8
			
			' After the non-numeric check, entry 55 must lie in 4 to 20, otherwise it becomes 8.
			If Val(Plt_DatosTeo(55)) < 4 Or Val(Plt_DatosTeo(55)) > 20 Then Plt_DatosTeo(55) = 8
			Plt_Opciones(53) = Val(Plt_DatosTeo(55))
			
			If IsNumeric(Plt_DatosTeo(56)) = False Then Plt_DatosTeo(56) = Val(Plt_DatosTeo(27)) - 250
			' Entry 56 must lie between 13 and entry 27, otherwise it becomes entry 27 minus 250.
			' For example, entry 27 = 800 and entry 56 = 900 gives 550.
			If Val(Plt_DatosTeo(56)) < 13 Or Val(Plt_DatosTeo(56)) > Val(Plt_DatosTeo(27)) Then Plt_DatosTeo(56) = Val(Plt_DatosTeo(27)) - 250
			Plt_Opciones(54) = Val(Plt_DatosTeo(56))
			
			If IsNumeric(Plt_DatosTeo(57)) = False Then Plt_DatosTeo(57) = 1
			' Entry 57 becomes 1 when missing or above 1. Entry 58 also resets to 1, while entries
			' 59 to 61 reset to 0.
			If Val(Plt_DatosTeo(57)) > 1 Then Plt_DatosTeo(57) = 1
			Plt_Opciones(55) = Val(Plt_DatosTeo(57))
			If Val(Plt_DatosTeo(58)) > 1 Then Plt_DatosTeo(58) = 1
			Plt_Opciones(56) = Val(Plt_DatosTeo(58))
			If Val(Plt_DatosTeo(59)) > 1 Then Plt_DatosTeo(59) = 0
			Plt_Opciones(57) = Val(Plt_DatosTeo(59))
			If Val(Plt_DatosTeo(60)) > 1 Then Plt_DatosTeo(60) = 0
			Plt_Opciones(58) = Val(Plt_DatosTeo(60))
			If Val(Plt_DatosTeo(61)) > 1 Then Plt_DatosTeo(61) = 0
			Plt_Opciones(59) = Val(Plt_DatosTeo(61))
			
			Plt_Opciones(60) = Val(Plt_DatosTeo(62))
			Plt_Opciones(61) = Val(Plt_DatosTeo(63))
			Plt_Opciones(62) = Val(Plt_DatosTeo(64))
			Plt_Opciones(63) = Val(Plt_DatosTeo(65))
			Plt_Opciones(64) = Val(Plt_DatosTeo(66))
			Plt_Opciones(65) = Val(Plt_DatosTeo(67))
			Plt_Opciones(66) = Val(Plt_DatosTeo(68))
			Plt_Opciones(67) = Val(Plt_DatosTeo(69))
			Plt_Opciones(68) = Val(Plt_DatosTeo(70))
			Plt_Opciones(69) = Val(Plt_DatosTeo(21))
			
			' If entry 70 exceeds 1 or entry 64 is under 10, entries 64 to 82 are rebuilt from
			' entries 24, 25, 56 and 27, with the other entries set to 1. For example, entry 64 =
			' 5 replaces entries 64 to 66 with entry 24. Slots 60 to 69 were filled above, so only
			' slots 70 to 88 see the rebuilt values.
			If Val(Plt_DatosTeo(70)) > 1 Or Val(Plt_DatosTeo(64)) < 10 Then
				Plt_DatosTeo(64) = Val(Plt_DatosTeo(24))
				Plt_DatosTeo(65) = Val(Plt_DatosTeo(24))
				Plt_DatosTeo(66) = Val(Plt_DatosTeo(24))
				Plt_DatosTeo(67) = Val(Plt_DatosTeo(25))
				Plt_DatosTeo(68) = Val(Plt_DatosTeo(25))
				Plt_DatosTeo(69) = 1
				Plt_DatosTeo(70) = 1
				Plt_DatosTeo(71) = 1
				Plt_DatosTeo(72) = 1
				Plt_DatosTeo(73) = 1
				Plt_DatosTeo(74) = 1
				Plt_DatosTeo(75) = 1
				' Entry 56 has already been clamped, so slots 82 and 83 get the corrected value.
				Plt_DatosTeo(76) = Val(Plt_DatosTeo(56))
				Plt_DatosTeo(77) = Val(Plt_DatosTeo(56))
				Plt_DatosTeo(78) = Val(Plt_DatosTeo(27))
				Plt_DatosTeo(79) = Val(Plt_DatosTeo(27))
				Plt_DatosTeo(80) = 1
				Plt_DatosTeo(81) = 1
				Plt_DatosTeo(82) = 1
			End If
			
			Plt_Opciones(70) = Val(Plt_DatosTeo(64))
			Plt_Opciones(71) = Val(Plt_DatosTeo(65))
			Plt_Opciones(72) = Val(Plt_DatosTeo(66))
			Plt_Opciones(73) = Val(Plt_DatosTeo(67))
			Plt_Opciones(74) = Val(Plt_DatosTeo(68))
			Plt_Opciones(75) = Val(Plt_DatosTeo(69))
			Plt_Opciones(76) = Val(Plt_DatosTeo(70))
			Plt_Opciones(77) = Val(Plt_DatosTeo(71))
			Plt_Opciones(78) = Val(Plt_DatosTeo(72))
			Plt_Opciones(79) = Val(Plt_DatosTeo(73))
			Plt_Opciones(80) = Val(Plt_DatosTeo(74))
			Plt_Opciones(81) = Val(Plt_DatosTeo(75))
			Plt_Opciones(82) = Val(Plt_DatosTeo(76))
			Plt_Opciones(83) = Val(Plt_DatosTeo(77))
			Plt_Opciones(84) = Val(Plt_DatosTeo(78))
			Plt_Opciones(85) = Val(Plt_DatosTeo(79))
			Plt_Opciones(86) = Val(Plt_DatosTeo(80))
			Plt_Opciones(87) = Val(Plt_DatosTeo(81))
			Plt_Opciones(88) = Val(Plt_DatosTeo(82))
			' Entry 13 stays raw text and is not passed through Val. Plt_Datos(2) is cleared on
			' every successful load.
			Plt_Datos(1) = Plt_DatosTeo(13)
			Plt_Datos(2) = ""
			
			CargarConfDoc = True
			
		Catch ex As Exception
			
			' Releases file number 1 after a failure mid-read, so a later FileOpen on the same
			' number does not collide.
			FileClose(1)
			CargarConfDefault(VB.Left(PRintDonde, 2))
			Return False
			
		End Try
		
	End Function
	
	''' <summary>
	''' Writes fixed values into Plt_Opciones. Ch is matched exactly and case-sensitively against
	''' LE, OE, PR, PE and OC, and any other value gets only the common block. Slots never set here,
	''' such as 16, 19, 44 to 46, 52, 57, 58 and 60 to 69, keep whatever an earlier load left.
	''' </summary>
	Sub CargarConfDefault(ByVal Ch As String)
		
		Try
			
			'CARTA LETRA VERTICAL
			If Ch = "LE" Then
				
				' Only LE sets slots 0, 1 and 11 and clears Plt_Datos(1). Slot 10 is also cleared
				' by PR.
				Plt_Opciones(0) = 0
				Plt_Opciones(1) = 0
				Plt_Opciones(3) = 0
				Plt_Opciones(5) = 1
				Plt_Opciones(6) = 1
				Plt_Opciones(7) = 1
				Plt_Opciones(10) = 0
				Plt_Opciones(11) = 0
				Plt_Datos(1) = ""
				'CARTA HORIZONTAL
			ElseIf Ch = "OE" Then 
				
				Plt_Opciones(3) = 0
				Plt_Opciones(5) = 1
				Plt_Opciones(6) = 1
				Plt_Opciones(7) = 1
				
			ElseIf Ch = "PR" Then 
				
				Plt_Opciones(3) = 1
				Plt_Opciones(5) = 0
				Plt_Opciones(6) = 0
				Plt_Opciones(7) = 0
				Plt_Opciones(49) = 0
				Plt_Opciones(10) = 0
				
			ElseIf Ch = "PE" Then 
				Plt_Opciones(3) = 1
			ElseIf Ch = "OC" Then 
				Plt_Opciones(3) = 1
			End If
			
			' Applied for every Ch, matched or not, after the kind-specific branch. None of the
			' branches write these slots, so the branch choice does not change them.
			Plt_Opciones(2) = 0
			Plt_Opciones(4) = 0
			Plt_Opciones(8) = 1
			Plt_Opciones(55) = 1
			Plt_Opciones(56) = 0
			Plt_Opciones(59) = 0
			Plt_Opciones(47) = 8
			Plt_Opciones(48) = 8
			Plt_Opciones(53) = 8
			Plt_Opciones(17) = 2
			Plt_Opciones(18) = 1
			Plt_Opciones(20) = 10
			Plt_Opciones(21) = 0
			Plt_Opciones(22) = 50
			Plt_Opciones(23) = 700
			Plt_Opciones(24) = 50
			Plt_Opciones(54) = 350
			Plt_Opciones(25) = 600
			Plt_Opciones(26) = 1
			Plt_Opciones(27) = 0
			Plt_Opciones(28) = 1
			Plt_Opciones(29) = 0
			Plt_Opciones(30) = 1
			Plt_Opciones(31) = 1
			Plt_Opciones(32) = 1
			Plt_Opciones(50) = 0
			Plt_Opciones(12) = 0
			Plt_Opciones(13) = 0
			Plt_Opciones(40) = 100
			Plt_Opciones(41) = 100
			Plt_Opciones(9) = 0
			Plt_Opciones(33) = 100
			Plt_Opciones(34) = 110
			Plt_Opciones(35) = 180
			Plt_Opciones(36) = 400
			Plt_Opciones(37) = 500
			Plt_Opciones(14) = 550
			Plt_Opciones(15) = 600
			Plt_Opciones(38) = 650
			Plt_Opciones(39) = 700
			Plt_Opciones(51) = 750
			Plt_Opciones(42) = 70
			Plt_Opciones(43) = 30
			Plt_Opciones(55) = 1
			
			Plt_Opciones(70) = 20
			Plt_Opciones(71) = 20
			Plt_Opciones(72) = 20
			Plt_Opciones(73) = 700
			Plt_Opciones(74) = 700
			Plt_Opciones(75) = 1
			Plt_Opciones(76) = 1
			Plt_Opciones(77) = 1
			Plt_Opciones(78) = 1
			Plt_Opciones(79) = 1
			Plt_Opciones(80) = 1
			Plt_Opciones(81) = 1
			' Slots 54 and 25 must be set before these copies. That gives 350 for slots 82 and 83
			' and 600 for slots 84 and 85.
			Plt_Opciones(82) = Plt_Opciones(54)
			Plt_Opciones(83) = Plt_Opciones(54)
			Plt_Opciones(84) = Plt_Opciones(25)
			Plt_Opciones(85) = Plt_Opciones(25)
			Plt_Opciones(86) = 1
			Plt_Opciones(87) = 1
			Plt_Opciones(88) = 1
			
		Catch ex As Exception
			
		End Try
		
	End Sub
	
End Class
