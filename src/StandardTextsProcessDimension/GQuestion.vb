' Describes a question by id and revision number, with the process objects it uses and its
' specific texts, and provides the key/value entry class through which GQuestionsDictionary
' serializes questions. The Imports brings SpecificTextsDictionary from the capability dimension
' namespace into scope.
Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension

Namespace StandardTextsProcessDimension

    Public Class GQuestion

        ' identification of question
        Private gquestionGQuestionId As String
        ' number of definition of this question
        Private gquestionRevNr As Integer
        ' list of process objects, which are used by this question
        Private gquestionProcessObjects As ProcessObjectsDictionary
        ' dictionary of specific text of question or messages for any popup
        Private gquestionSpecificTxts As SpecificTextsDictionary

        Public Property GQuestionId() As String
            Get
                Return gquestionGQuestionId
            End Get
            Set(ByVal Value As String)
                gquestionGQuestionId = Value
            End Set
        End Property

        ''' <summary>
        ''' Any Integer is accepted; nothing here checks it against other revision numbers.
        ''' </summary>
        Public Property RevNumber() As Integer
            Get
                Return gquestionRevNr
            End Get
            Set(ByVal Value As Integer)
                gquestionRevNr = Value
            End Set
        End Property

        ''' <summary>
        ''' Both dictionary getters return the stored reference, which stays Nothing until assigned.
        ''' </summary>
        Public Property ProcessObjects() As ProcessObjectsDictionary
            Get
                Return gquestionProcessObjects
            End Get
            Set(ByVal Value As ProcessObjectsDictionary)
                gquestionProcessObjects = Value
            End Set
        End Property

        Public Property SpecificTextsAnyPD() As SpecificTextsDictionary
            Get
                Return gquestionSpecificTxts
            End Get
            Set(ByVal Value As SpecificTextsDictionary)
                gquestionSpecificTxts = Value
            End Set
        End Property
    End Class

    'ListEntries must be public to hasbe serialised
    Public Class GQuestionListEntry

        ''' <summary>
        ''' Key is the dictionary key the question is stored under, and nothing here makes it equal
        ''' GQuestionId; GQuestionsDictionary copies both out in WriteXml and back in ReadXml.
        ''' </summary>
        Private ListEntryKey As String
        Private ListEntryValue As GQuestion

        Public Property Value() As GQuestion
            Get
                Return ListEntryValue
            End Get
            Set(ByVal Value As GQuestion)
                ListEntryValue = Value
            End Set
        End Property

        Public Property Key() As String
            Get
                Return ListEntryKey
            End Get
            Set(ByVal Value As String)
                ListEntryKey = Value
            End Set
        End Property

    End Class

End Namespace
