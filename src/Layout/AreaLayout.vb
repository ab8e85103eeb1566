' Plain data holder for one area's layout: an id, the name of the layout area it belongs to, and
' header, body and footer strings. AreaLayoutDictionary stores it as a value and writes it to XML
' inside an AreaLayoutListEntry.
Namespace Layout
#Region " CLASS AreaLayout "
    ''' <summary>
    ''' AreaLayout: Layout, see LayoutArea
    ''' </summary>
    Public Class AreaLayout
        Private areaId As String
        ''' <summary>
        ''' A plain string link, and nothing here checks that the named layout area exists.
        ''' </summary>
        Private areaBelongs2LayoutArea As String
        Private areaBody As String
        Private areaHeader As String
        Private areaFooter As String

        Public Property AreaLayoutId() As String
            Get
                Return Me.areaId
            End Get
            Set(ByVal Value As String)
                Me.areaId = Value
            End Set
        End Property
        Public Property Belongs2LayoutArea() As String
            Get
                Return Me.areaBelongs2LayoutArea
            End Get
            Set(ByVal Value As String)
                Me.areaBelongs2LayoutArea = Value
            End Set
        End Property
        ''' <summary>
        ''' Main exposes the body text held in areaBody, so XmlSerializer names the element Main
        ''' rather than Body.
        ''' </summary>
        Public Property Main() As String
            Get
                Return Me.areaBody
            End Get
            Set(ByVal Value As String)
                Me.areaBody = Value
            End Set
        End Property
        Public Property Header() As String
            Get
                Return Me.areaHeader
            End Get
            Set(ByVal Value As String)
                Me.areaHeader = Value
            End Set
        End Property
        Public Property Footer() As String
            Get
                Return Me.areaFooter
            End Get
            Set(ByVal Value As String)
                Me.areaFooter = Value
            End Set
        End Property
    End Class
#End Region
End Namespace
