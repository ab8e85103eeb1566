' Describes one kind of layout area: its name, an English description, the name of its parent
' area, and the flags and counts that govern what it may contain. Each member is a plain property
' over a private field with no validation, so rules such as MinChilds not exceeding MaxChilds are
' not enforced here.
Namespace LayoutAreaDefinitions
#Region " CLASS LayoutArea "
    ''' <summary>
    ''' LayoutArea: Definition (name and id, id= ConstantsLayoutArea.Name), Hierarchy 
    ''' </summary>
    Public Class LayoutArea

        ''' <summary>
        ''' Fields start at Nothing, False or 0 until set, because no constructor fills them.
        ''' </summary>
        Private LAname As String
        Private LAdescr As String
        ''' <summary>
        ''' A plain string, and nothing here checks that it names an existing LayoutArea.
        ''' </summary>
        Private LAparentName As String
        Private LACanContainLA As Boolean
        Private LAcontainsRatingElement As Boolean
        Private LAcanHaveInstance As Boolean
        ''' <summary>
        ''' Nothing keeps MinChilds at or below MaxChilds or ties either one to
        ''' CanContainLayoutAreas.
        ''' </summary>
        Private LAminChilds As Integer
        Private LAmaxChilds As Integer
        Private LAGQSort As Integer
        Private pCustomPACounter As Boolean

        Public Property Name() As String
            Get
                Return Me.LAname
            End Get
            Set(ByVal Value As String)
                Me.LAname = Value
            End Set
        End Property
        Public Property DescriptionEnglish() As String
            Get
                Return Me.LAdescr
            End Get
            Set(ByVal Value As String)
                Me.LAdescr = Value
            End Set
        End Property
        Public Property CanContainLayoutAreas() As Boolean
            Get
                Return Me.LACanContainLA
            End Get
            Set(ByVal Value As Boolean)
                Me.LACanContainLA = Value
            End Set
        End Property
        Public Property ParentName() As String
            Get
                Return Me.LAparentName
            End Get
            Set(ByVal Value As String)
                Me.LAparentName = Value
            End Set
        End Property
        Public Property MinChilds() As Integer
            Get
                Return Me.LAminChilds
            End Get
            Set(ByVal Value As Integer)
                Me.LAminChilds = Value
            End Set
        End Property
        Public Property MaxChilds() As Integer
            Get
                Return Me.LAmaxChilds
            End Get
            Set(ByVal Value As Integer)
                Me.LAmaxChilds = Value
            End Set
        End Property
        Public Property ContainsRatingElement() As Boolean
            Get
                Return Me.LAcontainsRatingElement
            End Get
            Set(ByVal Value As Boolean)
                Me.LAcontainsRatingElement = Value
            End Set
        End Property
        ''' <summary>
        ''' Exposes LAcanHaveInstance under a different public name.
        ''' </summary>
        Public Property CanHaveInstance4advanced() As Boolean
            Get
                Return Me.LAcanHaveInstance
            End Get
            Set(ByVal Value As Boolean)
                Me.LAcanHaveInstance = Value
            End Set
        End Property

        ''' <summary>
        ''' An integer stored as given, and nothing in this class sorts by it.
        ''' </summary>
        Public Property GQSort() As Integer
            Get
                Return Me.LAGQSort
            End Get
            Set(ByVal Value As Integer)
                Me.LAGQSort = Value
            End Set
        End Property

        ''' <summary>
        ''' A plain stored flag that nothing in this class reads.
        ''' </summary>
        Public Property CustomPACounter() As Boolean
            Get
                Return pCustomPACounter
            End Get
            Set(ByVal Value As Boolean)
                pCustomPACounter = Value
            End Set
        End Property

    End Class

#End Region

End Namespace
