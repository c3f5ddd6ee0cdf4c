Imports ZXing

''' <summary>
''' Bar codes printed on the documents.
''' </summary>
Public Class CodigosBarraAll

    ''' <summary>
    ''' Code 128 image of the text; withText adds the readable text under the bars.
    ''' </summary>
    Public Function ReturnCodeBarCode128(ByVal codigo As String, ByVal withText As Boolean) As Image
        Dim escritor As New BarcodeWriter With {
            .Format = BarcodeFormat.CODE_128,
            .Options = New Common.EncodingOptions With {.Width = 300, .Height = 80, .Margin = 0, .PureBarcode = Not withText}
        }
        Return escritor.Write(codigo)
    End Function

End Class
