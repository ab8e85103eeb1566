Namespace [const]
''' <summary>
''' Names of user data items. Each value keeps its own casing, e.g. "Aliasname", and must be used
''' exactly.
''' </summary>
Public NotInheritable Class UserdataNameConst
    'has to be used from CHARTS too
    Public Const ANNOTATION As String = "Annotation"

    Public Const IN_REPORT As String = "InReport"
    Public Const ALIASNAME As String = "Aliasname"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
