''' <summary>
''' Collects the number, type and control number of a document made by hand, and hands them back
''' through globals when the form closes. Accept requires a number, a control number only when
''' exigecontrolN is True and Pfiscal is False, and the payment check only while chkmoney is
''' enabled. It then sets TipoDocManual to "NTE" or "FCT", strips single quotes from both numbers
''' into NFacturaGeneral and NControlft, and sets HRespA to True. Cancel sets HRespA to False, and
''' Load resets the type to "FCT".
''' </summary>
Public Class fmanual
    ''' <summary>
    ''' Tipo del documento realizado a mano ("FCT" factura, "NTE" nota de entrega), leído por Pago al cerrar.
    ''' </summary>
    Friend TipoDocManual As String = "FCT"

    Private Sub fmanual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbdocumento.Items.Clear()
        cmbdocumento.Items.Add("Factura")
        cmbdocumento.Items.Add("Nota de Entrega")
        cmbdocumento.Text = "Factura"
        TipoDocManual = "FCT"
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Trim(txtnumero.Text) = "" Then
            MsgBox("¡Debe especificar el número del documento manual!", MsgBoxStyle.Exclamation, "Facturación Manual")
            txtnumero.Focus()
            Exit Sub
        End If
        If exigecontrolN = True And Pfiscal = False And Trim(txtcontrol.Text) = "" Then
            MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!", MsgBoxStyle.Exclamation, "Facturación Manual")
            txtcontrol.Focus()
            Exit Sub
        End If
        If chkmoney.Enabled = True And chkmoney.CheckState = CheckState.Unchecked Then
            MsgBox("¡Debe confirmar que el pago fue recibido!", MsgBoxStyle.Exclamation, "Facturación Manual")
            Exit Sub
        End If
        If cmbdocumento.Text = "Nota de Entrega" Then
            TipoDocManual = "NTE"
        Else
            TipoDocManual = "FCT"
        End If
        NFacturaGeneral = Replace(Trim(txtnumero.Text), "'", "")
        NControlft = Replace(Trim(txtcontrol.Text), "'", "")
        HRespA = True
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        HRespA = False
        Me.Close()
    End Sub
End Class
