''' <summary>
''' Online store: its address and access key are settings ("tiendavirtual"); "Enviar productos"
''' sends the products with their price and stock (table productos) to the store as JSON. With
''' no store there, the program's failure message is shown.
''' </summary>
Public Class TiendaVirtualForm
    Private Sub TiendaVirtualForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim d() As String = Split(ServicioUrlLeer("tiendavirtual") & " ", " ")
        TxtUrl.Text = d(0).Trim
        TxtClave.Text = ServicioUrlLeer("tiendavirtualclave")
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If ServicioUrlGuardar("tiendavirtual", TxtUrl.Text) And ServicioUrlGuardar("tiendavirtualclave", TxtClave.Text) Then
            LstBitacora.Items.Add(Format(Now, "HH:mm:ss") & " Configuración guardada")
        Else
            MsgBox("¡No se pudo guardar la configuración!", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    ''' <summary>A text as a JSON string, for the store's requests (also those of PedidosRemotos).</summary>
    Friend Shared Function Js(ByVal s As String) As String
        Return Chr(34) & s.Replace("\", "\\").Replace(Chr(34), "\" & Chr(34)) & Chr(34)
    End Function

    Private Sub BtnEnviar_Click(sender As Object, e As EventArgs) Handles BtnEnviar.Click
        Dim t As DataTable = ConsultaParam("select pcode,pdescribe,pventa1,pexiste from productos where plock=0 order by pcode")
        Dim sb As New System.Text.StringBuilder
        sb.Append("{" & Js("clave") & ":" & Js(TxtClave.Text) & "," & Js("productos") & ":[")
        For i As Integer = 0 To t.Rows.Count - 1
            Dim r As DataRow = t.Rows(i)
            If i > 0 Then sb.Append(",")
            sb.Append("{" & Js("codigo") & ":" & Js(r("pcode").ToString) & "," & Js("descripcion") & ":" & Js(r("pdescribe").ToString) &
                      "," & Js("precio") & ":" & PrepararMontosDBLparaDB(NumeroDe(r("pventa1"))) & "," & Js("existencia") & ":" & PrepararMontosDBLparaDB(NumeroDe(r("pexiste"))) & "}")
        Next
        sb.Append("]}")
        Dim detalle As String = ""
        Dim respuesta As String = ServicioEnviar(TxtUrl.Text.Trim, sb.ToString, "application/json", detalle)
        If respuesta Is Nothing Then
            LstBitacora.Items.Add(Format(Now, "HH:mm:ss") & " Error: " & detalle)
            MsgBox("¡No hay comunicación con la Tienda Virtual!" & vbCrLf & detalle, MsgBoxStyle.Exclamation, Text)
        Else
            LstBitacora.Items.Add(Format(Now, "HH:mm:ss") & " " & t.Rows.Count & " productos enviados. " & Strings.Left(respuesta, 100))
        End If
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub
End Class
