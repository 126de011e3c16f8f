' Stand-in for the VB6 compatibility library, which is not to be had here: only the Format member that Module2 calls, handed on to Microsoft.VisualBasic's Strings.Format.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Friend Module FormatStandIn
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module
End Namespace
