Public Class efectVisuales
    Friend Sub MostrarImagenRuta(ByVal pbpic As PictureBox, ByVal nrutatal As String, ByVal nfile1 As String)
        Try
            ' nrutatal needs a trailing separator because the two parts are joined as they are.
            pbpic.Image = CargarImagenSinBloqueo(nrutatal + nfile1)
        Catch ex As Exception
            pbpic.Image = Nothing
        End Try
    End Sub


    Friend Function Lighter(ByVal imgLight As Image, ByVal level As Integer, ByVal nRed As Integer, ByVal nGreen As Integer, ByVal nBlue As Integer) As System.Drawing.Image
        Try
            ' The Graphics class allows us to draw on the image
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(imgLight)
                Dim intFactor As Integer
                ' We have to adjust the Alpha value of the color using the level passed in (50 = no change)
                intFactor = 5 * (level - 50)

                ' A pen twice the image width, drawn corner to corner, covers every pixel.
                Using p As Pen = New Pen(Color.FromArgb(intFactor, nRed, nGreen, nBlue), imgLight.Width * 2)

                    g.DrawLine(p, -1, -1, imgLight.Width, imgLight.Height)
                End Using

                g.Save()
                Return imgLight
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
