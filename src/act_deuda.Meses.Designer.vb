Partial Class act_deuda
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmddel As System.Windows.Forms.Button
    Friend WithEvents cmdfact As System.Windows.Forms.Button
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents tc4 As System.Windows.Forms.TextBox
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents tc3 As System.Windows.Forms.TextBox
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents tc2 As System.Windows.Forms.TextBox
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents tc1 As System.Windows.Forms.TextBox
    Friend WithEvents tc12 As System.Windows.Forms.TextBox
    Friend WithEvents l12 As System.Windows.Forms.Label
    Friend WithEvents tc11 As System.Windows.Forms.TextBox
    Friend WithEvents l11 As System.Windows.Forms.Label
    Friend WithEvents tc10 As System.Windows.Forms.TextBox
    Friend WithEvents l10 As System.Windows.Forms.Label
    Friend WithEvents tc9 As System.Windows.Forms.TextBox
    Friend WithEvents l9 As System.Windows.Forms.Label
    Friend WithEvents tc8 As System.Windows.Forms.TextBox
    Friend WithEvents l8 As System.Windows.Forms.Label
    Friend WithEvents tc7 As System.Windows.Forms.TextBox
    Friend WithEvents l7 As System.Windows.Forms.Label
    Friend WithEvents tc6 As System.Windows.Forms.TextBox
    Friend WithEvents l6 As System.Windows.Forms.Label
    Friend WithEvents tc5 As System.Windows.Forms.TextBox
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CHKtodos As System.Windows.Forms.CheckBox
    Friend WithEvents tb6 As System.Windows.Forms.TextBox
    Friend WithEvents tb5 As System.Windows.Forms.TextBox
    Friend WithEvents tb4 As System.Windows.Forms.TextBox
    Friend WithEvents tb3 As System.Windows.Forms.TextBox
    Friend WithEvents tb2 As System.Windows.Forms.TextBox
    Friend WithEvents tb1 As System.Windows.Forms.TextBox
    Friend WithEvents ta6 As System.Windows.Forms.TextBox
    Friend WithEvents ta5 As System.Windows.Forms.TextBox
    Friend WithEvents ta4 As System.Windows.Forms.TextBox
    Friend WithEvents ta3 As System.Windows.Forms.TextBox
    Friend WithEvents ta2 As System.Windows.Forms.TextBox
End Class
