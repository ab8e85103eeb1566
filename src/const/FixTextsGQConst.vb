' Text-name constants for GQ fixed texts; the private constructor keeps the class from being
' instantiated.
Namespace [const]
Public NotInheritable Class FixTextsGQConst
    Public Const CAPTION As String = "Caption"
    Public Const ACRONYM As String = "Acronym"
    Public Const HEADER As String = "Header"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
