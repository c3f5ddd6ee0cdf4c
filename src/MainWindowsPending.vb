' TEMPORARY: plain windows so the tree builds while the mainwindows helper writes each one.
' The mainwindows helper removes a class from this file when its real window exists.

Public Class OrdenC
    Inherits Form

    Public Sub New()
        Text = "Orden de Compra"
    End Sub
End Class

Public Class CajaChica
    Inherits Form

    Public Sub New()
        Text = "Valores Acumulados - Caja Chica"
    End Sub
End Class

Public Class muebles
    Inherits Form

    Public Sub New()
        Text = "Equipos y Mobiliario"
    End Sub
End Class

Public Class InsumosInv
    Inherits Form

    Public Sub New()
        Text = "Insumos"
    End Sub
End Class

Public Class AuditoriaFiscal
    Inherits Form

    Public Sub New()
        Text = "Auditoría por Deberes Formales"
    End Sub
End Class

Public Class RetenidoIVA
    Inherits Form

    Public Sub New()
        Text = "Retenciones de IVA - Recepción"
    End Sub
End Class

Public Class RetencionesIVA
    Inherits Form

    Public Sub New()
        Text = "Retenciones de IVA - Emisión"
    End Sub
End Class

Public Class RetenidoISLR
    Inherits Form

    Public Sub New()
        Text = "Retenciones de ISLR - Recepción"
    End Sub
End Class

Public Class RetencionesISLR
    Inherits Form

    Public Sub New()
        Text = "Retenciones de ISLR - Emisión"
    End Sub
End Class

Public Class CostosFijos
    Inherits Form

    Public Sub New()
        Text = "Costos Fijos"
    End Sub
End Class

Public Class RetMcpalEmite
    Inherits Form

    Public Sub New()
        Text = "Retenciones Municipales - Emisión"
    End Sub
End Class

Public Class RetMcpal
    Inherits Form

    Public Sub New()
        Text = "Retenciones Municipales - Recepción"
    End Sub
End Class

Public Class RetencionesByGet
    Inherits Form

    Public Sub New()
        Text = "Retenciones por recibir del Cliente"
    End Sub
End Class

Public Class SmsProfile
    Inherits Form

    Public Sub New()
        Text = "Enviar SMS Masivo"
    End Sub
End Class

Public Class proveedor
    Inherits Form

    Public Sub New()
        Text = "Proveedores"
    End Sub
End Class

Public Class PagoProveedores
    Inherits Form

    Public Sub New()
        Text = "Pago a Proveedores"
    End Sub
End Class

Public Class CheckListDF
    Inherits Form

    Public Sub New()
        Text = "Check List de Deberes Formales"
    End Sub
End Class

Public Class usuariosf
    Inherits Form

    Public Sub New()
        Text = "Usuarios"
    End Sub
End Class

Public Class grupos
    Inherits Form

    Public Sub New()
        Text = "Grupos"
    End Sub
End Class

Public Class Clientes
    Inherits Form

    Public Sub New()
        Text = "Clientes"
    End Sub
End Class

Public Class Bancos
    Inherits Form

    Public Sub New()
        Text = "Bancos, Cuentas y Conciliaciones"
    End Sub
End Class

Public Class Empleados
    Inherits Form

    Public Sub New()
        Text = "Empleados (Nómina)"
    End Sub
End Class

Public Class MerchantOtp
    Inherits Form

    Public Sub New()
        Text = "Funciones Merchant"
    End Sub
End Class

Public Class Gastos
    Inherits Form
    Friend WithEvents cmbgastos As New ComboBox
    Friend lbli1 As New Label With {.Text = "0"}, lbli2 As New Label With {.Text = "0"}, lbli3 As New Label With {.Text = "0"}
    Friend lblpcosto1 As New Label With {.Text = "0"}, lblpcosto2 As New Label With {.Text = "0"}, lblpcosto3 As New Label With {.Text = "0"}

    Public Sub New()
        Text = "Gastos y servicios"
    End Sub

    Friend Sub ListadodeCuentas()
    End Sub
End Class

Public Class Cuenta
    Inherits Form

    Friend Sub PreparaEntornodeCuentas(a As Integer, b As Integer, c As String, d As Integer, e As Integer)
    End Sub
End Class
