Namespace StandardTextsProcessDimension

    ''' <summary>
    ''' Containing all data to describe the organizational structure of a Hierarchy
    ''' </summary>
    ''' <remarks>
    ''' Subhierarchies and Processes are depending from the kind of hierarchy you 
    ''' have to use the subhierarchy or the processes and turn.
    ''' Trade process subhierarchy - trade processes
    ''' Functional process subhierarchie - functional processes
    ''' </remarks>
    <CLSCompliant(True)> _
    Public Class Hierarchy

        ''' <summary>
        ''' Each property name is also its XML element name, so renaming one changes the stored XML.
        ''' HierarchyComparer.PropToSort reuses three of these names.
        ''' </summary>
        Private HirId As String
        ''' <summary>
        ''' Acronymic string for staging
        ''' </summary>
        ''' <remarks></remarks>
        Private HirEquivalentStaging As String
        ''' <summary>
        ''' Name, Acronym and Description are language-dependent, and each stays Nothing until it is
        ''' set or read.
        ''' </summary>
        Private HirName As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
        Private HirAcronym As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary 'old Acronymic
        Private HirDesc As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
        ' containing sub-hierarchies or processes
        Private HirElements As ContainedElements
        ''' <summary>
        ''' The level is a string, so HierarchyComparer sorts it as text: "10" comes before "9".
        ''' </summary>
        Private HirLevel As String

        ''' <summary>
        ''' Identification of hierarchy
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property HierarchieId() As String
            Get
                Return HirId
            End Get
            Set(ByVal Value As String)
                HirId = Value
            End Set
        End Property


        ''' <summary>
        ''' Acronymic string for staging
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EquivalentStaging() As String
            Get
                ' HierarchyComparer compares this as text. Nothing compares as an empty string.
                Return HirEquivalentStaging
            End Get
            Set(ByVal Value As String)
                HirEquivalentStaging = Value
            End Set
        End Property

        ''' <summary>
        ''' Acronymic
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Acronym() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return HirAcronym
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                HirAcronym = Value
            End Set
        End Property

        ''' <summary>
        ''' Name of hierarchy
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Name() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return HirName
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                HirName = Value
            End Set
        End Property

        ''' <summary>
        ''' Main description of hierarchy
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Description() As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary
            Get
                Return HirDesc
            End Get
            Set(ByVal Value As Torrelio.QuestTool.Assessment.Languages.LanguageDependentTextsDictionary)
                HirDesc = Value
            End Set
        End Property

        ''' <summary>
        ''' List of child elements (subhierarchies or processes)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ContainedElements() As ContainedElements
            Get
                ' Returns the stored instance, so edits made through it change this hierarchy.
                ' According to the remarks, whether it holds sub-hierarchies or processes depends
                ' on the kind of hierarchy.
                Return HirElements
            End Get
            Set(ByVal Value As ContainedElements)
                HirElements = Value
            End Set
        End Property

        ''' <summary>
        ''' The hierarchy level
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property HierarchyLevel() As String

            Get
                Return HirLevel
            End Get
            Set(ByVal Value As String)
                HirLevel = Value
            End Set
        End Property

    End Class

End Namespace
