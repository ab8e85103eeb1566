' Layout area name constants. Most have the form name.suffix, with PD, CD or GQ as the suffix, but
' PROCESS_CONTROLS has no suffix.
Namespace [const]
Public NotInheritable Class LayoutAreaNameConst

    'Properties from CD are coming from the PD
    Public Const ANY_PD As String = "AnyPD.PD"
    Public Const ANY_CD As String = "AnyCD.CD"

    Public Const ANY_GQ As String = "AnyGQ.GQ"

    Public Const PURPOSE As String = "ProcessPurpose.PD"
    Public Const PROCESSNAME As String = "ProcessName.PD"

    ''' <summary>
    ''' The style definitions name exists once for each of the PD and GQ suffixes.
    ''' </summary>
    Public Const STYLE_DEFINITION As String = "StyleDefinitions.PD"
    Public Const STYLE_DEFINITION_GQ As String = "StyleDefinitions.GQ"
    Public Const PROCESS_CONTROLS As String = "ProcessControls"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
