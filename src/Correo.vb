Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Mail of the program (the SMTP settings that Setup saves and the mail it sends with them), its
''' hashes, and the cipher of the settings file Center\eLoad.ini and of the ciphered fields of
''' the database (a leading "%" in fijos.hregistro). EncriptarCadena and DesEncriptarCadena are a
''' pair: what one writes the other reads back.
''' </summary>
Public Class Correo

    ' The cipher: AES-256 in CBC mode with a random IV for every value. The key is the SHA-256 of
    ' this text; a ciphered value is Base64 of a marker byte, the IV and the ciphered UTF-8 text.
    Private Const FraseCifrado As String = "Hotel|Center\eLoad.ini"
    Private Const MarcaCifrado As Byte = &HD5

    ' The mail settings of the company: one ciphered line in its Data folder.
    Private Const CarpetaCorreo As String = "Data\"
    Private Const ArchivoCorreo As String = "mailcf.dat"

    ''' <summary>
    ''' Ciphers a text for the settings file or the database. Nothing is ciphered as "".
    ''' </summary>
    Public Function EncriptarCadena(ByVal texto As String) As String
        If texto Is Nothing Then texto = ""
        Using aes As Aes = Aes.Create()
            aes.Key = ClaveCifrado()
            aes.GenerateIV()
            Using cifrador As ICryptoTransform = aes.CreateEncryptor()
                Dim plano() As Byte = Encoding.UTF8.GetBytes(texto)
                Dim cifrado() As Byte = cifrador.TransformFinalBlock(plano, 0, plano.Length)
                Dim salida(cifrado.Length + aes.IV.Length) As Byte
                salida(0) = MarcaCifrado
                Array.Copy(aes.IV, 0, salida, 1, aes.IV.Length)
                Array.Copy(cifrado, 0, salida, 1 + aes.IV.Length, cifrado.Length)
                Return Convert.ToBase64String(salida)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads back a text that EncriptarCadena ciphered. A text that is not in that form (typed in
    ''' by hand, or damaged) is returned as it is.
    ''' </summary>
    Public Function DesEncriptarCadena(ByVal texto As String) As String
        If texto Is Nothing Then Return ""
        Try
            Dim datos() As Byte = Convert.FromBase64String(texto.Trim)
            ' Marker, 16 bytes of IV and at least one block of 16.
            If datos.Length < 33 OrElse datos(0) <> MarcaCifrado OrElse (datos.Length - 17) Mod 16 <> 0 Then Return texto
            Using aes As Aes = Aes.Create()
                aes.Key = ClaveCifrado()
                Dim iv(15) As Byte
                Array.Copy(datos, 1, iv, 0, 16)
                aes.IV = iv
                Using descifrador As ICryptoTransform = aes.CreateDecryptor()
                    Dim plano() As Byte = descifrador.TransformFinalBlock(datos, 17, datos.Length - 17)
                    Return Encoding.UTF8.GetString(plano)
                End Using
            End Using
        Catch ex As Exception
            Return texto
        End Try
    End Function

    Private Shared Function ClaveCifrado() As Byte()
        Using sha As SHA256 = SHA256.Create()
            Return sha.ComputeHash(Encoding.UTF8.GetBytes(FraseCifrado))
        End Using
    End Function

    ''' <summary>
    ''' SHA-256 of the UTF-8 text in lower-case hexadecimal, the same text MySQL's SHA2(x, 256)
    ''' gives, so a signature made in SQL can be checked here.
    ''' </summary>
    Public Function ObtenerHashSHA256(ByVal texto As String) As String
        Using sha As SHA256 = SHA256.Create()
            Return Hexadecimal(sha.ComputeHash(Encoding.UTF8.GetBytes(If(texto, ""))))
        End Using
    End Function

    ''' <summary>
    ''' SHA-512 of the UTF-8 text in lower-case hexadecimal (the password the digital-invoice
    ''' services expect at login).
    ''' </summary>
    Public Function CodificarSHA512(ByVal texto As String) As String
        Using sha As SHA512 = SHA512.Create()
            Return Hexadecimal(sha.ComputeHash(Encoding.UTF8.GetBytes(If(texto, ""))))
        End Using
    End Function

    Private Shared Function Hexadecimal(ByVal bytes() As Byte) As String
        Dim sb As New StringBuilder(bytes.Length * 2)
        For Each b As Byte In bytes
            sb.Append(b.ToString("x2"))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Stores the mail settings of the company as Setup passes them, "¦"-separated: user, SMTP
    ''' server, port, user, password, recipient and the SSL state three times. The line is kept
    ''' ciphered in Data\mailcf.dat of the company folder.
    ''' </summary>
    Friend Function Save_Correo(ByVal datos As String) As Boolean
        Dim carpeta As String = RutaMain.ToString & EmpFolder & CarpetaCorreo
        Try
            IO.Directory.CreateDirectory(carpeta)
            IO.File.WriteAllText(carpeta & ArchivoCorreo, EncriptarCadena(datos) & vbCrLf)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de correo")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The mail settings that Save_Correo stored, split into their nine fields (empty fields when
    ''' nothing was stored yet).
    ''' </summary>
    Friend Function Leer_Correo() As String()
        Dim archivo As String = RutaMain.ToString & EmpFolder & CarpetaCorreo & ArchivoCorreo
        Dim linea As String = ""
        Try
            If IO.File.Exists(archivo) Then linea = DesEncriptarCadena(IO.File.ReadAllText(archivo).Trim)
        Catch ex As Exception
            linea = ""
        End Try
        Return Split(linea & "¦¦¦¦¦¦¦¦", "¦")
    End Function

    ''' <summary>
    ''' Sends a mail with the stored settings. An empty destination sends it to the stored
    ''' recipient; adjunto is a file to attach and copia a copy address, both optional (""). The
    ''' body is HTML. True when the server took it.
    ''' </summary>
    Friend Function Enviar_correo(ByVal destino As String, ByVal asunto As String, ByVal cuerpo As String, ByVal adjunto As String, ByVal copia As String) As Boolean
        Dim cf() As String = Leer_Correo()
        Dim usuario As String = cf(0), servidor As String = cf(1), puerto As String = cf(2)
        Dim clave As String = cf(4), recipiente As String = cf(5)
        If destino = "" Then destino = recipiente
        If servidor = "" Or destino = "" Then Return False
        Try
            Using mensaje As New MailMessage()
                mensaje.From = New MailAddress(usuario, NombreEmpresa.ToString)
                ' Several addresses come separated by ";", as checkMail asks for them.
                mensaje.To.Add(Replace(destino, ";", ","))
                If copia <> "" Then mensaje.CC.Add(Replace(copia, ";", ","))
                mensaje.Subject = asunto
                mensaje.Body = cuerpo
                mensaje.IsBodyHtml = True
                mensaje.BodyEncoding = Encoding.UTF8
                If adjunto <> "" AndAlso IO.File.Exists(adjunto) Then mensaje.Attachments.Add(New Attachment(adjunto))
                Using smtp As New SmtpClient(servidor, If(Val(puerto) > 0, CInt(Val(puerto)), 25))
                    smtp.EnableSsl = Val(cf(6)) > 0
                    If usuario <> "" Then smtp.Credentials = New Net.NetworkCredential(usuario, clave)
                    smtp.Send(mensaje)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Enviando correo: " & asunto)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes conf{numero}.php into ruta (a folder ending in "\") for the company's PHP mail
    ''' page: the stored SMTP settings and cabecera, the company's HTML heading for its mails.
    ''' </summary>
    Friend Function Made_php_Conf(ByVal ruta As String, ByVal numero As Integer, ByVal cabecera As String) As Boolean
        Dim cf() As String = Leer_Correo()
        Dim php As New StringBuilder
        php.AppendLine("<?php")
        php.AppendLine("$smtp_usuario = " & TextoPhp(cf(0)) & ";")
        php.AppendLine("$smtp_servidor = " & TextoPhp(cf(1)) & ";")
        php.AppendLine("$smtp_puerto = " & TextoPhp(cf(2)) & ";")
        php.AppendLine("$smtp_clave = " & TextoPhp(cf(4)) & ";")
        php.AppendLine("$destinatario = " & TextoPhp(cf(5)) & ";")
        php.AppendLine("$smtp_ssl = " & TextoPhp(cf(6)) & ";")
        php.AppendLine("$cabecera = " & TextoPhp(cabecera) & ";")
        php.AppendLine("?>")
        Try
            IO.Directory.CreateDirectory(ruta)
            IO.File.WriteAllText(ruta & "conf" & numero & ".php", php.ToString)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Preparando configuración PHP de correo")
            Return False
        End Try
    End Function

    Private Shared Function TextoPhp(ByVal valor As String) As String
        Return "'" & If(valor, "").Replace("\", "\\").Replace("'", "\'") & "'"
    End Function
End Class
