Imports Torrelio.QuestTool.Assessment.StandardTextsCapabilityDimension

Namespace StandardTextsProcessDimension

    ''' <summary>
    ''' Defined process objects of processes
    ''' and their respective process attributes
    ''' </summary>
    ''' <remarks></remarks>
    Public Class GQuestionObject

        ''' <summary>
        ''' Public read/write properties let XmlSerializer round-trip every field. Each element is
        ''' named after its property, so renaming a property changes the stored XML.
        ''' </summary>
        Private PROAreaLayoutId As String
        ''' <summary>
        ''' ProcessObjectId and ProcessObjectNumber are separate strings, and nothing in this class
        ''' ties one to the other.
        ''' </summary>
        Private PROId As String
        Private PROProcessAttId As String
        Private PRONumber As String
        ''' <summary>
        ''' Defaults to 0 when the element is absent from the XML.
        ''' </summary>
        Private PRORevNumber As Integer
        ''' <summary>
        ''' Stays Nothing until it is set or read. Nothing in this class creates an instance.
        ''' </summary>
        Private PROSpecificTexts As SpecificTextsDictionary

        ''' <summary>
        ''' Id of the 'parent' layout. Used for establishing parent-child-
        ''' relation between layout areas and process objects.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AreaLayoutId() As String
            Get
                Return PROAreaLayoutId
            End Get
            Set(ByVal Value As String)
                PROAreaLayoutId = Value
            End Set
        End Property

        ''' <summary>
        ''' Id of the process object
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ProcessObjectId() As String
            Get
                Return PROId
            End Get
            Set(ByVal Value As String)
                PROId = Value
            End Set
        End Property


        ''' <summary>
        ''' The revision number of, this 'object' was created
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property RevNumber() As Integer
            Get
                Return PRORevNumber
            End Get
            Set(ByVal Value As Integer)
                PRORevNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' The process attribute of the using process, which defines 
        ''' ngs or totals data with this 'object' in a 'GQuestion'.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ProcessAttribId() As String
            Get
                Return PROProcessAttId
            End Get
            Set(ByVal Value As String)
                PROProcessAttId = Value
            End Set
        End Property

        ''' <summary>
        ''' Some objects need any specific texts
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SpecificTexts() As SpecificTextsDictionary
            Get
                Return PROSpecificTexts
            End Get
            Set(ByVal Value As SpecificTextsDictionary)
                PROSpecificTexts = Value
            End Set
        End Property

        Public Property ProcessObjectNumber() As String
            Get
                Return PRONumber
            End Get
            Set(ByVal Value As String)
                PRONumber = Value
            End Set
        End Property
    End Class

    'ListEntries müssen public template als Strongly Typed List abgelegt werden
    Public Class GQuestionObjectListEntry

        ''' <summary>
        ''' The type name becomes the root element of each serialized entry, so any reader loop that
        ''' matches entries by name depends on it.
        ''' </summary>
        Private ListEntryKey As String
        Private ListEntryValue As GQuestionObject

        Public Property Value() As GQuestionObject
            Get
                Return ListEntryValue
            End Get
            Set(ByVal Value As GQuestionObject)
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
