''' <summary>
''' Shared by the withholding windows: one kind of withholding (IVA in pivva, ISLR in peislr,
''' municipal in retmcpal), issued by the company (tipo 0) or received from customers (tipo 1),
''' listed newest first and added, edited and deleted in the grid. A row whose name is
''' "ANULADO" is void, as the program's own checks read it; the link column (piempty, peempty,
''' pesite) holds the document the withholding applies to.
''' </summary>
Public Class RetencionesLista
    Inherits TablaMaestra

    Private PrefijoRet As String = ""
    Private TipoRet As Integer

    ''' <summary>
    ''' ntabla and nprefijo name the table and its column prefix; ntipo is 0 for withholdings the
    ''' company issues and 1 for those it receives.
    ''' </summary>
    Protected Sub Configura(ByVal ntabla As String, ByVal nprefijo As String, ByVal ntipo As Integer)
        PrefijoRet = nprefijo
        TipoRet = ntipo
        Tabla = ntabla
        Consulta = "SELECT * FROM " & ntabla & " WHERE " & nprefijo & "tipo=" & ntipo & " ORDER BY " & nprefijo & "fecha DESC"
    End Sub

    ''' <summary>
    ''' After each read, rows added in the grid take this window's kind and today's date.
    ''' </summary>
    Protected Overrides Sub Cargar()
        MyBase.Cargar()
        Dim datos As DataTable = TryCast(dbtabla.DataSource, DataTable)
        If datos Is Nothing Then Exit Sub
        If datos.Columns.Contains(PrefijoRet & "tipo") Then
            datos.Columns(PrefijoRet & "tipo").DefaultValue = TipoRet
            dbtabla.Columns(PrefijoRet & "tipo").Visible = False
        End If
        If datos.Columns.Contains(PrefijoRet & "fecha") Then datos.Columns(PrefijoRet & "fecha").DefaultValue = Today
    End Sub
End Class
