' String constants for the popup types (language text, hyperlinks and standard); the class cannot
' be instantiated.
Namespace [const]
Public NotInheritable Class PopupConst

    Public Const POPUP_TYPE_LANGTEXT As String = "langText"
    Public Const POPUP_TYPE_HYPERLINK As String = "hyperlinks"
    Public Const POPUP_TYPE_STANDARD As String = "std"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
