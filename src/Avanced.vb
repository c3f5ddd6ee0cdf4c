''' <summary>
''' Funciones Avanzadas de BD (Seguridad code 27). "Eliminar Base de Datos" goes through Seguro(26),
''' whose branch in Seguridad asks for confirmation, starts Timer1 (the blinking notice) and drops
''' the database with Dkill_dBase.
''' </summary>
Public Class Avanced

    Private Sub Avanced_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblbase.Text = "Base de Datos: " & DBGlobal & "  (" & Ser_localHost & ")"
    End Sub

    Private Sub btneliminardb_Click(sender As Object, e As EventArgs) Handles btneliminardb.Click
        Seguro(26, "Eliminar Base de Datos")
        Timer1.Enabled = False
        lblproceso.Visible = False
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblproceso.Visible = Not lblproceso.Visible
    End Sub

    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub
End Class
