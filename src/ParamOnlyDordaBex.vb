' STAND-IN for the licence class ParamOnlyDordaBex (PartnerKey spells it ParamOnlyD3xD), which is
' outside the first commit. It always refuses: no licence, no demo (Ltrue False, LdemoX 0), no
' partner key. Nothing here activates anything.
Public Class ParamOnlyDordaBex

    Public Function YesIniciarParamDataD3All(ByVal rif As String, ByVal nflag As Boolean) As Boolean
        Ltrue = False
        LdemoX = 0
        Return False
    End Function

    Public Function CheckValidatePartnerKey(ByVal ncodigo As String, ByVal nclave As String) As Boolean
        Return False
    End Function

    Public Function EliminarActivaciones() As Boolean
        Return False
    End Function

End Class
