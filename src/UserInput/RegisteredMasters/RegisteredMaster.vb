Imports System.Xml.Serialization

Namespace UserInput.RegisteredMasters

    ''' <summary>
    ''' One registered user per key; both key-list classes share this entry type, and no field is
    ''' checked for format or presence.
    ''' </summary>
    <CLSCompliant(True)>
    Public Class MasterKeyEntry
        Private _CompanyName As String
        Private _UserName As String
        Private _RegistrationKey As String

        ''' <summary>
        ''' Company name
        ''' </summary>
        ''' <value>Company name</value>
        ''' <returns>Company name</returns>
        Public Property CompanyName() As String
            Get
                Return _CompanyName
            End Get
            Set(value As String)
                _CompanyName = value
            End Set
        End Property

        ''' <summary>
        ''' Name for welcoming
        ''' </summary>
        ''' <value>Concatenated string of Firstname Tussenvoegsel Achternaam</value>
        ''' <returns>Concatenated string of Firstname Tussenvoegsel Achternaam</returns>
        Public Property UserName() As String
            Get
                ' Holds the full name as one string; its parts are not kept separately.
                Return _UserName
            End Get
            Set(value As String)
                _UserName = value
            End Set
        End Property

        Public Property RegistrationKey() As String
            Get
                Return _RegistrationKey
            End Get
            Set(value As String)
                ' Stored as given; no check of the key is made here.
                _RegistrationKey = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Registration key of the concatenator. Concatenator is used to release a new SynEDIT 
    ''' Data file.
    ''' The UserInfo file supplied with the concatenator is used to build this XML file using the 'Save Registration Concatenator Key'command line option.
    ''' </summary>
    <CLSCompliant(True)>
    Public Class RegisteredConcatenatorKeys
        ' Master Key List 
        Private _MasterKeyList As List(Of MasterKeyEntry)

        ''' <summary>
        ''' List of registered Master Keys
        ''' </summary>
        ''' <value>List with key of masterkey entries</value>
        ''' <returns>List with key of masterkey entries</returns>
        <XmlElement(ElementName:="MasterKeyEntry")>
        Public Property MasterKeyList() As List(Of MasterKeyEntry)
            Get
                ' Each entry is written as a MasterKeyEntry element directly inside the parent
                ' with no wrapper; a Nothing or empty list writes no entries.
                Return _MasterKeyList
            End Get
            Set(value As List(Of MasterKeyEntry))
                _MasterKeyList = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Registration key of the tool generator. Toolgenerator is used to release other 
    ''' releases of the quest tool (demo, master)
    ''' The UserInfo file supplied with the toolgenerator is used to build this XML file using the 'Save Registration Tool Generator Key'command line option.
    ''' </summary>
    <CLSCompliant(True)>
    Public Class RegisteredMasterKeys
        ' Master Key List 
        Private _MasterKeyList As List(Of MasterKeyEntry)

        ''' <summary>
        ''' List of registered Master Keys
        ''' </summary>
        ''' <value>List with key of masterkey entries</value>
        ''' <returns>List with key of masterkey entries</returns>
        <XmlElement(ElementName:="MasterKeyEntry")>
        Public Property MasterKeyList() As List(Of MasterKeyEntry)
            Get
                ' Same shape and element name as RegisteredConcatenatorKeys, so both blocks share
                ' one XML format; changing one alone makes them differ.
                Return _MasterKeyList
            End Get
            Set(value As List(Of MasterKeyEntry))
                _MasterKeyList = value
            End Set
        End Property
    End Class
End Namespace
