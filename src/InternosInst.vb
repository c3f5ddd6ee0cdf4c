Namespace InternosInst

    ''' <summary>
    ''' Checks on the local installation made before the activation dialog opens.
    ''' </summary>
    Public Class VlocinfNK

        ''' <summary>
        ''' True when the program folder (RutaLocal) exists and is not read-only.
        ''' </summary>
        Public Function CheckRutaWrite() As Boolean
            Try
                Dim carpeta As New System.IO.DirectoryInfo(RutaLocal.ToString)
                Return carpeta.Exists AndAlso (carpeta.Attributes And System.IO.FileAttributes.ReadOnly) = 0
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
