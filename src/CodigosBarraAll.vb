Imports ZXing
Imports ZXing.Common

''' <summary>
''' Bar code and QR images for printed documents (order number, table access, CUFE), drawn with
''' ZXing.Net.
''' </summary>
Public Class CodigosBarraAll

    ''' <summary>
    ''' Code 128 image of ntexto, 300 by 80 pixels; with nconTexto the text is printed under the
    ''' bars.
    ''' </summary>
    Friend Function ReturnCodeBarCode128(ByVal ntexto As String, ByVal nconTexto As Boolean) As Image
        Dim escritor As New BarcodeWriter With {
            .Format = BarcodeFormat.CODE_128,
            .Options = New EncodingOptions With {.Width = 300, .Height = 80, .Margin = 2, .PureBarcode = Not nconTexto}
        }
        Return escritor.Write(ntexto)
    End Function

    ''' <summary>
    ''' QR image of ntexto, 200 by 200 pixels.
    ''' </summary>
    Friend Function ReturnCodeBarQR(ByVal ntexto As String) As Image
        Dim escritor As New BarcodeWriter With {
            .Format = BarcodeFormat.QR_CODE,
            .Options = New EncodingOptions With {.Width = 200, .Height = 200, .Margin = 1}
        }
        escritor.Options.Hints(EncodeHintType.CHARACTER_SET) = "UTF-8"
        Return escritor.Write(ntexto)
    End Function
End Class
