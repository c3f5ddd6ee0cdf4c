''' <summary>The program's own start: splash, settings from the database, Main.</summary>
Public Class StartTests

    <Fact>
    Public Sub ArrancaHastaMainConElDiaSegunDailydat()
        Programa.Iniciar()
        Dim estado = CInt(TestDb.Scalar("select destadodia from dailydat where ddecovi=10"))
        Ui.Run(Sub()
                   Dim m = Ui.F.Main
                   Assert.True(m.Visible)
                   ' destadodia 0 = day started (only Finalizar Día), 1 = finished (only Iniciar Día).
                   Assert.Equal(estado = 1, m.mnuabrir.Enabled)
                   Assert.Equal(estado = 0, m.mnucerrar.Enabled)
               End Sub)
    End Sub
End Class
