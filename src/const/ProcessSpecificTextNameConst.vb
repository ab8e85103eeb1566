' Name constants for process-specific texts and settings: process name, acronym and purpose,
' attribute texts, weightings, the has-to-be-answered flag and the settings field.
Namespace [const]
Public NotInheritable Class ProcessSpecificTextNameConst

    Public Const PROCESS_NAME As String = "ProcessName"
    Public Const PROCESS_ACR As String = "ProcessAcr"
    Public Const PROCESS_PURPOSE_STATEMENT As String = "PurposeStatement"
    ''' <summary>
    ''' The values differ in letter case from their constant names, for example
    ''' processattributeDesc, so copy them exactly wherever they must match data.
    ''' </summary>
    Public Const ATTRIBUTE_DESC As String = "processattributeDesc"
    Public Const ATTRIBUTE_NAME As String = "processattributeName"
    Public Const ATTRIBUTE_ACR As String = "processattributeAcr"
    Public Const PRACTICE_WEIGHTING As String = "PracticeWeighting"
    Public Const GENERIC_PRACTICE_WEIGHTING As String = "GenericPracticeWeighting"
    Public Const HAS_TO_BE_ANSWERED As String = "Has2beanswered"
    Public Const SETTING_FIELDS_LANG As String = "SettingsField"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class

End Namespace
