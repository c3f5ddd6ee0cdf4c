''' <summary>
''' Support actions that each run one SQL statement through CrearVarios with 0 and return its
''' result: resetting every non-'soporte' user, storing a database version number in fijos, or
''' restarting a day through StarDayInit.
''' </summary>
Public Class SoportePrivAction

    Public Sub New()
    End Sub

    Public Function YouClearPasword() As Boolean
        Return CrearVarios("UPDATE usuarios SET password=SHA2('0000',256),logsg =25, permisos ='" & StrDup(200, "1") & "' where permisos <>'soporte'", 0)

    End Function

    Public Function UpGradeDataBase(nxbite As Integer) As Boolean
        Dim vz As Integer
        ' With MyDBersion 20 and nxbite 3, vz is 17, stored as " 17" with a leading space.
        vz = MyDBersion - nxbite

        Return CrearVarios("UPDATE fijos SET hdbmysqlversion =' " & vz & "' where hdecov=10", 0)

    End Function

    Public Function UpGradeAllLevels() As Boolean

        Return CrearVarios("UPDATE fijos SET hdbmysqlversion=' " & MyDBersionLastUpdate & "' where hdecov=10", 0)

    End Function

    Public Function RsetearFecha(ndateTodo As String) As Object
        Return StarDayInit(FechaFormatedYMD(ndateTodo))

    End Function

    Public Function HacerEliminarDBTickets() As Boolean
        Return False
    End Function



End Class
