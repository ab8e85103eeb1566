''' <summary>
''' An Exception subclass adding only a parameterless and a message constructor.
''' </summary>
Public Class AssessmentSerializationException
    Inherits Exception

    Public Sub New()
    End Sub 'New

    Public Sub New(ByVal exMessage As String)
        MyBase.New(exMessage)
    End Sub 'New

End Class 'AssessmentSerializationException
