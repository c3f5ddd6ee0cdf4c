' Stand-in for the DigitalPersona fingerprint reader library (DPFP; a device driver that no package
' registry serves). There is no reader here: ReadersCount is 0 and StartCapture never delivers a
' sample, so no finger is ever read.
Namespace DPFP.Capture

    Public Class Capture

        Public ReadOnly Property ReadersCount As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub StartCapture()
        End Sub

        Public Sub StopCapture()
        End Sub

    End Class

End Namespace
