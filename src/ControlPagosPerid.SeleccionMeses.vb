' Adds selected months to the dbpl1 grid while keeping a running total and summary labels in step,
' and shows or hides a full-form message panel.
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient

Partial Public Class ControlPagosPerid
    Inherits System.Windows.Forms.Form

    Public WithEvents LVw1 As System.Windows.Forms.ListView

    Friend Sub Add_sumtf(ByVal codei As String, Costomensual As Double)

        ' Stays 0 when codei is empty, so the summary then reports zero months selected.
        Dim contais As Integer = 0
        Label16.Text = 0
        If codei <> "" Then

            dbpl1.Rows.Add(codei, Dev_NumeroMes(codei), Costomensual)
            contais = dbpl1.Rows.Count
            ' Only a single selected row enables btnabonar, and the first row restarts the total
            ' from 0; two or more rows disable it.
            If contais = 1 Then
                btnabonar.Enabled = True
                Lbltotf.Text = 0
                Label16.Text = 0
            Else
                btnabonar.Enabled = False
            End If
            ' Running total, for example: rows costing 100 and then 50 give 100.00, then 150.00.
            If IsNumeric(Lbltotf.Text) Then
                Lbltotf.Text = Format(CDbl(Lbltotf.Text) + Costomensual, "0.00")
            Else
                Lbltotf.Text = Format(Costomensual, "0.00")
            End If
            cmdfacturar.Enabled = True
            cmddel.Enabled = True
        Else
            cmdfacturar.Enabled = False
            cmddel.Enabled = False

        End If

        lblpagosel.Text = contais.ToString & " Mensualidades Seleccionadas por un Total " & Mone.ToString & " " & Lbltotf.Text
        ' Label16 shows the same total converted to the currency of MonedaProcesos.
        Label16.Text = My_Formati(PriceInDifMoneyDownS(Lbltotf.Text, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedaProcesos))), DecTot, 1)
        Lbltotf.Text = My_Formati(Lbltotf.Text, DecTot, 1)


    End Sub

    Friend Function LockandPrint(ByVal yeslocki As Boolean, ByVal calom As String) As Boolean

        ' True covers the whole form with Panhide showing calom; false hides it and clears the
        ' text.
        If yeslocki = True Then

            Panhide.Visible = True
            Panhide.Dock = DockStyle.Fill
            lblanswer.Text = calom
            txtsearch.Focus()

        Else

            Panhide.Visible = False
            Panhide.Dock = DockStyle.None
            lblanswer.Text = ""

        End If

    End Function

End Class
