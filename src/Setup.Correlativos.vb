Imports MySql.Data.MySqlClient

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

#Region "Correlativos"
    ''' <summary>
    ''' The boxes of the Correlativos tab in the order of the correlos columns corre1 to corre27
    ''' (the letters a to z, with ñ after n, of AumentarNumbers): the left column from Factura (a)
    ''' down to the empty box (j), the right column from Ticket POS (k) down to Recepción (s), then
    ''' the seven sequences (t to z).
    ''' </summary>
    Private Function CajasCorrelativos() As TextBox()
        Return New TextBox() {txtfacn, txtnotafn, txtdebfn, TxtNotadeentrega, txtcomandas, txtnumcompras, txtboletas, txtpresfn, txtpedidos, txtempty2,
                              txttiquetepos, txtventafn, txttrasfn, txtajustafn, txtordencompra, txtpresIfn, TextBox3, txtrecibointerno, txtempty1, txtrecepcionmercancia,
                              TxtSecuencia1, TxtSecuencia2, TxtSecuencia3, TxtSecuencia4, TxtSecuencia5, TxtSecuencia6, TxtSecuencia7}
    End Function

    ''' <summary>
    ''' Shows the stored numbers of correlos in their boxes.
    ''' </summary>
    Sub TraerCorrelativos()
        Dim t As DataTable = ConsultaParam("select * from correlos limit 1;")
        Dim cajas() As TextBox = CajasCorrelativos()
        For i As Integer = 0 To cajas.Length - 1
            Dim valor As Double = 0
            If t IsNot Nothing AndAlso t.Rows.Count > 0 AndAlso t.Columns.Contains("corre" & (i + 1)) Then valor = NumeroDe(t.Rows(0)("corre" & (i + 1)))
            cajas(i).Text = CStr(CLng(valor))
        Next
    End Sub

    ''' <summary>
    ''' Stores the numbers typed in the boxes as the new values of correlos.
    ''' </summary>
    Sub AjustarCorrelativos()
        Dim cajas() As TextBox = CajasCorrelativos()
        Dim campos As New List(Of String)
        Dim pares As New List(Of Object)
        For i As Integer = 0 To cajas.Length - 1
            campos.Add("corre" & (i + 1) & "=@c" & (i + 1))
            pares.Add("@c" & (i + 1)) : pares.Add(CLng(Val(cajas(i).Text)))
        Next
        If EjecutaParam("UPDATE correlos SET " & String.Join(",", campos), pares.ToArray) Then
            MsgBox("¡Correlativos almacenados!", MsgBoxStyle.Information, "Ajustar correlativos")
        Else
            MsgBox("¡No se pudieron almacenar los correlativos!", MsgBoxStyle.Exclamation, "Ajustar correlativos")
        End If
        TraerCorrelativos()
    End Sub

    ''' <summary>
    ''' True opens the Correlativos boxes and their save and cancel links for editing; False
    ''' closes them again.
    ''' </summary>
    Sub DBloquercorre(ByVal nlock As Boolean)
        For Each caja As TextBox In CajasCorrelativos()
            caja.Enabled = nlock
        Next
        butsavec.Enabled = nlock
        btncancel.Enabled = nlock
    End Sub
#End Region

    ''' <summary>
    ''' Modify: every option of the window that the designer leaves locked becomes editable. The
    ''' Correlativos tab keeps its own unlock (DBloquercorre, from Soporte).
    ''' </summary>
    Sub DesbloquearAqui()
        DesbloquearControles(Me)
    End Sub

    Private Sub DesbloquearControles(ByVal padre As Control)
        For Each c As Control In padre.Controls
            If c Is TabPage5 Then Continue For
            c.Enabled = True
            If c.HasChildren Then DesbloquearControles(c)
        Next
    End Sub

    ''' <summary>
    ''' Shows the company mail settings as Correo keeps them (user, server, port, password,
    ''' recipient and SSL).
    ''' </summary>
    Sub abrirCF_CorreoLocal()
        Dim cf() As String = New Correo().Leer_Correo()
        txthostuser.Text = cf(0)
        txtstmp.Text = cf(1)
        txtmailport.Text = cf(2)
        txthostpassword.Text = cf(4)
        txtrecip.Text = cf(5)
        If txtfrom.Text = "" Then txtfrom.Text = cf(0)
        PonerMarca(chkssl, cf(6))
    End Sub

    ''' <summary>
    ''' The test print of kitchen orders is offered only when the orders are sent (to a printer or
    ''' to a screen).
    ''' </summary>
    Sub ActivarButtonTest()
        btntest.Enabled = LasComandasINT(cmbtipoubica.Text) > 0
    End Sub

End Class
