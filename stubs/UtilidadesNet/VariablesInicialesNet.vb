' Replacement for VariablesInicialesNet of UtilidadesNet, the maker's utility library, which is
' not in the repository: frm_Principal only creates it, and calls none of its members.
Namespace Global.UtilidadesNet

    Public Class VariablesInicialesNet
    End Class

End Namespace
