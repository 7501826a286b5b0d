Imports MySql.Data.MySqlClient

''' <summary>
''' The itemized tickets that the label scales leave on the ticket data server (server
''' DesgloseMainSer_bal, database DesgloseMainDatabase_bal, password DesgloseMainPassRoot_bal
''' for the program's database user). Each row of ticketdesglose is one product of one ticket.
''' </summary>
Public Class TicketCasMy

    Private Function Conexion() As MySqlConnection
        Return New MySqlConnection(CadenaConexion(DesgloseMainSer_bal.ToString, UserDordaBexRoot, DesgloseMainPassRoot_bal.ToString, DesgloseMainDatabase_bal.ToString))
    End Function

    ''' <summary>
    ''' The products of ticket ncode, one entry each as "&lt;!--code|quantity in thousandths|
    ''' description|unit|unit price", followed by one empty entry, so UBound is the number of
    ''' products: a ticket that is not there, or a server that does not answer, gives one empty
    ''' entry.
    ''' </summary>
    Friend Function FindTicketDEs(ByVal ncode As String) As String()
        Dim lineas As New List(Of String)
        Try
            Using cn As MySqlConnection = Conexion()
                cn.Open()
                Using cmd As New MySqlCommand("select tdcodigo, tdcantidad, tddescribe, tdmedida, tdprecio from ticketdesglose where tdticket=@ticket order by tdid", cn)
                    cmd.Parameters.AddWithValue("@ticket", CLng(Val(ncode)))
                    Using dr As MySqlDataReader = cmd.ExecuteReader
                        While dr.Read
                            lineas.Add("<!--" & dr("tdcodigo").ToString & "|" & dr("tdcantidad").ToString & "|" &
                                       dr("tddescribe").ToString & "|" & dr("tdmedida").ToString & "|" & dr("tdprecio").ToString)
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            lineas.Clear()
        End Try
        lineas.Add("")
        Return lineas.ToArray
    End Function

    ''' <summary>
    ''' The products of the tickets dated desde to hasta that are still on the server (a ticket put
    ''' on a sale is removed), by date, time and ticket. Nothing when the server does not answer.
    ''' </summary>
    Friend Function ListarTickets(ByVal desde As Date, ByVal hasta As Date) As DataTable
        Try
            Using cn As MySqlConnection = Conexion()
                Using da As New MySqlDataAdapter("select tdfecha, tdhora, tdticket, tdcodigo, tddescribe, tdcantidad, tdmedida, tdprecio, tdtotal from ticketdesglose where tdfecha between @d1 and @d2 order by tdfecha, tdhora, tdticket, tdid", cn)
                    da.SelectCommand.Parameters.AddWithValue("@d1", desde.Date)
                    da.SelectCommand.Parameters.AddWithValue("@d2", hasta.Date)
                    Dim t As New DataTable
                    da.Fill(t)
                    Return t
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Removes ticket ncode once its products are on the sale.
    ''' </summary>
    Friend Function PNDBAccess_DELETE_SOME(ByVal ncode As String) As Boolean
        Return Borrar("delete from ticketdesglose where tdticket=@ticket", CLng(Val(ncode)))
    End Function

    ''' <summary>
    ''' Empties the ticket data of the scales.
    ''' </summary>
    Friend Function PNDBAccess_DELETE_ALLTickets() As Boolean
        Return Borrar("delete from ticketdesglose", Nothing)
    End Function

    Private Function Borrar(ByVal sql As String, ByVal ticket As Object) As Boolean
        Try
            Using cn As MySqlConnection = Conexion()
                cn.Open()
                Using cmd As New MySqlCommand(sql, cn)
                    If ticket IsNot Nothing Then cmd.Parameters.AddWithValue("@ticket", ticket)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
