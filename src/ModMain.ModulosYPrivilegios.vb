' Shows or hides main-menu entries based on shared module flags and the country code, gates
' actions behind a modal password or fingerprint dialog, and decides whether the current user's
' role may reach a given access code. Quien_es holds the role in its first two characters,
' followed by a string of privilege digits. ValidarPrivilegios splits it and asks CalcPrivilegios
' to read one digit at a zero-based position. Seguro resets the shared HRespA flag to False. It
' then passes the action code and description to HuellaReader or Password before showing it, or
' sends restricted roles to Seguridad.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.Math
Imports System.Web.HttpUtility
Imports System.Net.WebClient
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports merchant
Imports DPFP
Imports System.Drawing.Imaging

Partial Module ModMain

    ''' <summary>
    ''' Each menu item is first forced to its off state and only then switched on when its flag
    ''' allows it. Calling this again after the flags change therefore leaves the menu matching the
    ''' current flags rather than earlier ones.
    ''' </summary>
    Friend Sub VerificarModulos()

        Main.SucursalesToolStripMenuItem.Visible = False
        ' SucurYes works as a count, so any positive value shows the branches menu and zero or a
        ' negative value hides it.
        If SucurYes > 0 Then Main.SucursalesToolStripMenuItem.Visible = True

        Main.mnuFilialMain.Visible = False
        If FilialEYes > 0 Then Main.mnuFilialMain.Visible = True

        Main.mnuvpos.Visible = False
        ' Any nonzero ModVpos shows the menu, including a negative one.
        If ModVpos <> 0 Then Main.mnuvpos.Visible = True

        Main.TiendaVirtualToolStripMenuItem.Visible = False
        Main.Mnupedidovirtulstore.Visible = False
        ' Both virtual-store entries share the single TiendaVirtualYes flag, so they always appear
        ' or disappear together.
        If TiendaVirtualYes Then
            Main.TiendaVirtualToolStripMenuItem.Visible = True
            Main.Mnupedidovirtulstore.Visible = True
        End If

        Main.RetenMnuItem.Visible = False
        Main.mnuline.Visible = False
        ' The retention menu and its separator exist only when MyCodeCountry is 862. For any other
        ' country they stay hidden and their sub-items' Enabled state is left as it was.
        If MyCodeCountry = 862 Then
            Main.RetenMnuItem.Visible = True
            Main.mnuline.Visible = True
            'bloqueo por defecto
            Main.mnuRetIvaEmite.Enabled = False
            ' Both retention sub-items are disabled on every call, so losing the IsAgenteRetIva
            ' flag disables them again on the next call.
            Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = False
            If IsAgenteRetIva Then
                Main.mnuRetIvaEmite.Enabled = True
                Main.RetencionesPorRecibirDelClienteToolStripMenuItem.Enabled = True
            End If
        End If

        Main.MnuModext1.Visible = False
        If ParkCrlMdl Then Main.MnuModext1.Visible = True

        ' This pair is inverted compared with the others: the scale-send item starts visible and
        ' the separator hidden. When hCodiBool is False they swap, so exactly one of the two is
        ' visible after this block.
        Main.tlsep1.Visible = False
        Main.mnuenviarabalanzas.Visible = True
        If Not hCodiBool Then
            Main.mnuenviarabalanzas.Visible = False
            Main.tlsep1.Visible = True
        End If

        Main.EnviarSMSMasivoToolStripMenuItem.Visible = False
        If PermiteSMS Then Main.EnviarSMSMasivoToolStripMenuItem.Visible = True
    End Sub

    ''' <summary>
    ''' The return value is never assigned, so the function returns the Boolean default, False.
    ''' HRespA is cleared first so that no result from an earlier check survives into this one.
    ''' </summary>
    Friend Function Seguro(ByVal CodEA As Short, Optional ByVal edescribe As String = "") As Boolean
        HRespA = False
        ' The first two characters of Quien_es are the role code. ValidarPrivilegios uses the same
        ' split.
        Dim eRol As String = Left(Quien_es, 2) ' Valor a buscar
        Dim eRolO As String = Left(Quien_esDiarioOper, 2) ' Valor a buscar
        Dim Permito As Boolean = True

        ' With WhitoutSafe set, roles 25 and 24 may only reach the dialog for action code 22. For
        ' example, role "24" with code 5 sets Permito to False and goes to Seguridad(5, edescribe)
        ' instead.
        If (WhitoutSafe And eRol = "25") Or (WhitoutSafe And eRol = "24") Then
            If CodEA = 22 Then
                Permito = True
            Else
                Permito = False
            End If
        End If
        If Permito Then
            Dim usarBio As Boolean = False
            ' Fingerprint capture is considered only when UsarBiometricFingerKey is positive and
            ' the action code is above 1, so codes 0 and 1 always fall back to the password
            ' dialog.
            If UsarBiometricFingerKey > 0 And CodEA > 1 Then
                usarBio = True
            End If

            ' These two overrides run after the check above, so WhitoutSafe or NoBiometricHere
            ' always force the password dialog whatever the fingerprint setting is.
            If WhitoutSafe Then usarBio = False
            If NoBiometricHere Then usarBio = False
            If usarBio Then
                ' The dialog receives the action code through its Tag, the action value 0 through
                ' LblAccion.Text (converted to the string "0"), and the description through
                ' LblAccion.Tag. ShowDialog blocks until the form closes.
                HuellaReader.Tag = CodEA
                HuellaReader.LblAccion.Text = 0
                HuellaReader.LblAccion.Tag = edescribe : HuellaReader.ShowDialog()
            Else
                ' The password path passes the same data in different places: the code in
                ' Password.Tag and the description in lblpasw.Tag.
                Password.Tag = CodEA
                Password.lblpasw.Tag = edescribe
                Password.ShowDialog()
            End If
        Else
            ' Reached only when the WhitoutSafe restriction above rejected the code. The same code
            ' and description are handed on unchanged.
            Seguridad(CodEA, edescribe)
        End If
    End Function
    ''' <summary>
    ''' Opens the fingerprint reader with the same action value 0 that Seguro uses, but sets no
    ''' action code or description before showing it.
    ''' </summary>
    Private Function PrepCapturaHuellalUser() As Boolean
        HuellaReader.LblAccion.Text = 0
        HuellaReader.ShowDialog()
    End Function
    ''' <summary>
    ''' ubica is zero-based while Mid is one-based, hence the +1. With listo "1011", ubica 1 reads
    ''' "0" and returns False, and ubica 2 reads "1" and returns True. Only the digit 1 grants, so
    ''' "2" returns False. A position past the end gives "" from Mid, and CInt then throws
    ''' InvalidCastException, as it does for any non-digit character.
    ''' </summary>
    Public Function CalcPrivilegios(ByVal listo As String, ByVal ubica As Integer) As Boolean
        Dim eCodeValida As Integer
        eCodeValida = CInt(Mid(listo, ubica + 1, 1))
        If eCodeValida = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns whether the role in Quien_es may open access code ubica. For example, Quien_es
    ''' "241010" gives role "24" and PrivilegiosRef "1010". ubica 9 maps to position 1, which holds
    ''' "0", so the result is False.
    ''' </summary>
    Friend Function ValidarPrivilegios(ByVal ubica As Integer) As Boolean
        Dim retorno As Boolean
        Dim eRol As String = Left(Quien_es, 2) 'Valor a buscar
        ' Mid from position 3 drops the two role characters, so digit position 0 is the third
        ' character of Quien_es.
        Dim PrivilegiosRef As String = Mid(Quien_es, 3) 'Valor a buscar
        '   Ubica corresponde a la tabla acceso: setup_acceso (Ver)
        If eRol = 25 Then
            ' Role 25 is granted every code without reading any privilege digit.
            retorno = True
        ElseIf eRol = 24 Then
            retorno = False
            ' Role 24 maps its listed codes to digit positions 0 through 22. A few codes are
            ' always denied, and any other code is granted, so this role is permissive by default.
            Select Case ubica
                Case 1 'Clientes
                    If CalcPrivilegios(PrivilegiosRef, 0) Then retorno = True
                Case 9 'Dat Principales
                    If CalcPrivilegios(PrivilegiosRef, 1) Then retorno = True
                Case 33  'Documentos Xpagar
                    If CalcPrivilegios(PrivilegiosRef, 2) Then retorno = True
                Case 47 'Big Chico
                    If CalcPrivilegios(PrivilegiosRef, 3) Then retorno = True
                Case 48  'Contenedoras
                    If CalcPrivilegios(PrivilegiosRef, 4) Then retorno = True
                Case 29 'Lista Precios
                    If CalcPrivilegios(PrivilegiosRef, 5) Then retorno = True
                Case 58 'Orden de Compras
                    If CalcPrivilegios(PrivilegiosRef, 6) Then retorno = True
                Case 8 'Proveedores
                    If CalcPrivilegios(PrivilegiosRef, 7) Then retorno = True
                Case 59 'Presupuestos
                    If CalcPrivilegios(PrivilegiosRef, 8) Then retorno = True
                Case 55 'Inventario
                    If CalcPrivilegios(PrivilegiosRef, 9) Then retorno = True
                Case 43 'Inventario inicial
                    If CalcPrivilegios(PrivilegiosRef, 10) Then retorno = True
                Case 11 'Movimiento Still Barra
                    If CalcPrivilegios(PrivilegiosRef, 11) Then retorno = True
                Case 72 'Notas de entregas
                    If CalcPrivilegios(PrivilegiosRef, 12) Then retorno = True
                Case 86 'servicio tecnico
                    If CalcPrivilegios(PrivilegiosRef, 13) Then retorno = True
                Case 70 'Como Cliente- Pago CxC
                    If CalcPrivilegios(PrivilegiosRef, 14) Then retorno = True
                Case 89 'Como Proveedor- Recibo Pago CxP
                    If CalcPrivilegios(PrivilegiosRef, 15) Then retorno = True
                Case 90 'Caja Chica
                    If CalcPrivilegios(PrivilegiosRef, 16) Then retorno = True
                Case 41 ' Notas de Credito
                    If CalcPrivilegios(PrivilegiosRef, 17) Then retorno = True
                Case 116 'Cliente Facturar Fact. Rápida
                    If CalcPrivilegios(PrivilegiosRef, 18) Then retorno = True
                Case 105 'Convertir min a hrs
                    If CalcPrivilegios(PrivilegiosRef, 19) Then retorno = True
                Case 12 'Modificar Conp Egreso
                    If CalcPrivilegios(PrivilegiosRef, 20) Then retorno = True
                Case 36  'Anular Comprobantrs
                    If CalcPrivilegios(PrivilegiosRef, 21) Then retorno = True
                Case 124 'Actividades medicas
                    If CalcPrivilegios(PrivilegiosRef, 22) Then retorno = True

                ' These codes are denied to role 24 regardless of its privilege digits.
                Case 3, 13, 26, 27, 28, 50, 69, 71, 77, 79
                    retorno = False
                ' Any code not listed above falls through here and is allowed without checking a
                ' digit.
                Case Else 'Manda todos los puntos del menu, solo solicitará clave en clientes
                    retorno = True
            End Select
        ElseIf eRol = 23 Then
            retorno = False
            ' Role 23 reads only one digit, position 1 and not 0, for code 1000. The fixed list
            ' below is granted outright, and every other code is denied.
            Select Case ubica
                Case 1000 'Acceso de usuarios
                    If CalcPrivilegios(PrivilegiosRef, 1) Then retorno = True
                Case 2, 7, 10, 14, 17, 18, 20, 31, 34, 37, 38, 40, 49, 70, 74, 75, 78, 80, 81, 83, 84
                    retorno = True
                Case Else
                    retorno = False
            End Select
        ElseIf eRol = 22 Then
            retorno = False
            ' Role 22 maps 45 codes to positions 0 through 44 in order, so a privilege string
            ' shorter than the requested position throws in CalcPrivilegios. Unlisted codes are
            ' denied.
            Select Case ubica
                Case 22
                    If CalcPrivilegios(PrivilegiosRef, 0) Then retorno = True
                Case 78
                    If CalcPrivilegios(PrivilegiosRef, 1) Then retorno = True
                Case 24
                    If CalcPrivilegios(PrivilegiosRef, 2) Then retorno = True
                Case 76
                    If CalcPrivilegios(PrivilegiosRef, 3) Then retorno = True
                Case 25
                    If CalcPrivilegios(PrivilegiosRef, 4) Then retorno = True
                Case 41
                    If CalcPrivilegios(PrivilegiosRef, 5) Then retorno = True
                Case 21
                    If CalcPrivilegios(PrivilegiosRef, 6) Then retorno = True
                Case 16
                    If CalcPrivilegios(PrivilegiosRef, 7) Then retorno = True
                Case 81
                    If CalcPrivilegios(PrivilegiosRef, 8) Then retorno = True
                Case 20
                    If CalcPrivilegios(PrivilegiosRef, 9) Then retorno = True
                Case 75
                    If CalcPrivilegios(PrivilegiosRef, 10) Then retorno = True
                Case 10
                    If CalcPrivilegios(PrivilegiosRef, 11) Then retorno = True
                Case 2
                    If CalcPrivilegios(PrivilegiosRef, 12) Then retorno = True
                Case 63
                    If CalcPrivilegios(PrivilegiosRef, 13) Then retorno = True
                Case 31
                    If CalcPrivilegios(PrivilegiosRef, 14) Then retorno = True
                Case 42
                    If CalcPrivilegios(PrivilegiosRef, 15) Then retorno = True
                Case 30
                    If CalcPrivilegios(PrivilegiosRef, 16) Then retorno = True
                Case 35
                    If CalcPrivilegios(PrivilegiosRef, 17) Then retorno = True
                Case 44
                    If CalcPrivilegios(PrivilegiosRef, 18) Then retorno = True
                Case 92
                    If CalcPrivilegios(PrivilegiosRef, 19) Then retorno = True
                Case 103
                    If CalcPrivilegios(PrivilegiosRef, 20) Then retorno = True
                Case 51
                    If CalcPrivilegios(PrivilegiosRef, 21) Then retorno = True
                Case 1000
                    If CalcPrivilegios(PrivilegiosRef, 22) Then retorno = True
                Case 111
                    If CalcPrivilegios(PrivilegiosRef, 23) Then retorno = True
                Case 17
                    If CalcPrivilegios(PrivilegiosRef, 24) Then retorno = True
                Case 37
                    If CalcPrivilegios(PrivilegiosRef, 25) Then retorno = True
                Case 108
                    If CalcPrivilegios(PrivilegiosRef, 26) Then retorno = True
                Case 115
                    If CalcPrivilegios(PrivilegiosRef, 27) Then retorno = True
                Case 117
                    If CalcPrivilegios(PrivilegiosRef, 28) Then retorno = True
                Case 118
                    If CalcPrivilegios(PrivilegiosRef, 29) Then retorno = True
                Case 1002
                    If CalcPrivilegios(PrivilegiosRef, 30) Then retorno = True
                Case 119
                    If CalcPrivilegios(PrivilegiosRef, 31) Then retorno = True
                Case 120
                    If CalcPrivilegios(PrivilegiosRef, 32) Then retorno = True
                Case 1001
                    If CalcPrivilegios(PrivilegiosRef, 33) Then retorno = True
                Case 121
                    If CalcPrivilegios(PrivilegiosRef, 34) Then retorno = True
                Case 67
                    If CalcPrivilegios(PrivilegiosRef, 35) Then retorno = True
                Case 114
                    If CalcPrivilegios(PrivilegiosRef, 36) Then retorno = True
                Case 84
                    If CalcPrivilegios(PrivilegiosRef, 37) Then retorno = True
                Case 94
                    If CalcPrivilegios(PrivilegiosRef, 38) Then retorno = True
                Case 86
                    If CalcPrivilegios(PrivilegiosRef, 39) Then retorno = True
                Case 106
                    If CalcPrivilegios(PrivilegiosRef, 40) Then retorno = True
                Case 104
                    If CalcPrivilegios(PrivilegiosRef, 41) Then retorno = True
                Case 5
                    If CalcPrivilegios(PrivilegiosRef, 42) Then retorno = True
                Case 23
                    If CalcPrivilegios(PrivilegiosRef, 43) Then retorno = True
                Case 122
                    If CalcPrivilegios(PrivilegiosRef, 44) Then retorno = True
                Case Else
                    retorno = False
            End Select
        ElseIf eRol = 20 Then
            retorno = False
            ' Role 20 reads no privilege digits at all. Only this fixed list of codes is granted.
            Select Case ubica
                Case 1, 2, 3, 4, 6, 26, 27, 28, 34, 38, 45, 49, 50, 51, 54, 57, 64, 69, 71, 76, 77, 82, 84
                    retorno = True
                Case Else
                    retorno = False
            End Select
        ElseIf eRol = 19 Then
            retorno = False
            ' Role 19 maps its codes to positions 0 through 42. Positions 8 and 26 have no case
            ' here, so the digits stored there never affect this role.
            Select Case ubica
                Case 78
                    If CalcPrivilegios(PrivilegiosRef, 0) Then retorno = True
                Case 20
                    If CalcPrivilegios(PrivilegiosRef, 1) Then retorno = True
                Case 5
                    If CalcPrivilegios(PrivilegiosRef, 2) Then retorno = True
                Case 75
                    If CalcPrivilegios(PrivilegiosRef, 3) Then retorno = True
                Case 2
                    If CalcPrivilegios(PrivilegiosRef, 4) Then retorno = True
                Case 1002
                    If CalcPrivilegios(PrivilegiosRef, 5) Then retorno = True
                Case 7
                    If CalcPrivilegios(PrivilegiosRef, 6) Then retorno = True
                Case 62
                    If CalcPrivilegios(PrivilegiosRef, 7) Then retorno = True
                Case 10
                    If CalcPrivilegios(PrivilegiosRef, 9) Then retorno = True
                Case 118
                    If CalcPrivilegios(PrivilegiosRef, 10) Then retorno = True
                Case 1001
                    If CalcPrivilegios(PrivilegiosRef, 11) Then retorno = True
                Case 55
                    If CalcPrivilegios(PrivilegiosRef, 12) Then retorno = True
                Case 115
                    If CalcPrivilegios(PrivilegiosRef, 13) Then retorno = True
                Case 63
                    If CalcPrivilegios(PrivilegiosRef, 14) Then retorno = True
                Case 92
                    If CalcPrivilegios(PrivilegiosRef, 15) Then retorno = True
                Case 31
                    If CalcPrivilegios(PrivilegiosRef, 16) Then retorno = True
                Case 103
                    If CalcPrivilegios(PrivilegiosRef, 17) Then retorno = True
                Case 14
                    If CalcPrivilegios(PrivilegiosRef, 18) Then retorno = True
                Case 17
                    If CalcPrivilegios(PrivilegiosRef, 19) Then retorno = True
                Case 1000
                    If CalcPrivilegios(PrivilegiosRef, 20) Then retorno = True
                Case 24
                    If CalcPrivilegios(PrivilegiosRef, 21) Then retorno = True
                Case 37
                    If CalcPrivilegios(PrivilegiosRef, 22) Then retorno = True
                Case 108
                    If CalcPrivilegios(PrivilegiosRef, 23) Then retorno = True
                Case 116
                    If CalcPrivilegios(PrivilegiosRef, 24) Then retorno = True
                Case 117
                    If CalcPrivilegios(PrivilegiosRef, 25) Then retorno = True
                Case 119
                    If CalcPrivilegios(PrivilegiosRef, 27) Then retorno = True
                Case 120
                    If CalcPrivilegios(PrivilegiosRef, 28) Then retorno = True
                Case 22
                    If CalcPrivilegios(PrivilegiosRef, 29) Then retorno = True
                Case 121
                    If CalcPrivilegios(PrivilegiosRef, 30) Then retorno = True
                Case 67
                    If CalcPrivilegios(PrivilegiosRef, 31) Then retorno = True
                Case 114
                    If CalcPrivilegios(PrivilegiosRef, 32) Then retorno = True
                Case 84
                    If CalcPrivilegios(PrivilegiosRef, 33) Then retorno = True
                Case 94
                    If CalcPrivilegios(PrivilegiosRef, 34) Then retorno = True
                Case 86
                    If CalcPrivilegios(PrivilegiosRef, 35) Then retorno = True
                Case 106
                    If CalcPrivilegios(PrivilegiosRef, 36) Then retorno = True
                Case 11
                    If CalcPrivilegios(PrivilegiosRef, 37) Then retorno = True
                Case 12
                    If CalcPrivilegios(PrivilegiosRef, 38) Then retorno = True
                Case 36
                    If CalcPrivilegios(PrivilegiosRef, 39) Then retorno = True
                Case 70
                    If CalcPrivilegios(PrivilegiosRef, 40) Then retorno = True
                Case 23
                    If CalcPrivilegios(PrivilegiosRef, 41) Then retorno = True
                Case 122
                    If CalcPrivilegios(PrivilegiosRef, 42) Then retorno = True
                Case Else
                    retorno = False
            End Select
        Else
            retorno = False
            ' Any role not matched above, including one not numbered 19 to 25, uses this default
            ' map of positions 0 through 17. Every code not listed is denied.
            Select Case ubica
                Case 22
                    If CalcPrivilegios(PrivilegiosRef, 0) Then retorno = True
                Case 78
                    If CalcPrivilegios(PrivilegiosRef, 1) Then retorno = True
                Case 24
                    If CalcPrivilegios(PrivilegiosRef, 2) Then retorno = True
                Case 20
                    If CalcPrivilegios(PrivilegiosRef, 3) Then retorno = True
                Case 44
                    If CalcPrivilegios(PrivilegiosRef, 4) Then retorno = True
                Case 76
                    If CalcPrivilegios(PrivilegiosRef, 5) Then retorno = True
                Case 25
                    If CalcPrivilegios(PrivilegiosRef, 6) Then retorno = True
                Case 21
                    If CalcPrivilegios(PrivilegiosRef, 7) Then retorno = True
                Case 81
                    If CalcPrivilegios(PrivilegiosRef, 8) Then retorno = True
                Case 51
                    If CalcPrivilegios(PrivilegiosRef, 9) Then retorno = True
                Case 1000
                    If CalcPrivilegios(PrivilegiosRef, 10) Then retorno = True
                Case 111
                    If CalcPrivilegios(PrivilegiosRef, 11) Then retorno = True
                Case 121
                    If CalcPrivilegios(PrivilegiosRef, 12) Then retorno = True
                Case 67
                    If CalcPrivilegios(PrivilegiosRef, 13) Then retorno = True
                Case 114
                    If CalcPrivilegios(PrivilegiosRef, 14) Then retorno = True
                Case 84
                    If CalcPrivilegios(PrivilegiosRef, 15) Then retorno = True
                Case 86
                    If CalcPrivilegios(PrivilegiosRef, 16) Then retorno = True
                Case 106
                    If CalcPrivilegios(PrivilegiosRef, 17) Then retorno = True
                Case Else
                    retorno = False
            End Select
        End If
        ' retorno is set to False at the start of every restricted branch, so a code that reads a
        ' digit other than 1 ends up denied.
        Return retorno
    End Function
End Module
