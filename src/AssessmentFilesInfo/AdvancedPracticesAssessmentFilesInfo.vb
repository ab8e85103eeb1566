Imports Torrelio.QuestTool.Assessment.AssessmentFilesInfo
Imports Torrelio.QuestTool.Assessment.Documents
Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Generic.Text
Imports Torrelio.QuestTool.Generic.Structure

Namespace AssessmentFilesInfo

''' <summary>
''' This is a metadata-only part. It keeps the ID and version details but, unlike
''' AdvancedPractices02.AdvancedPractices, no list of practices. Both classes share a name, so code
''' importing both namespaces must qualify it.
''' </summary>
<CLSCompliant(True)> _
Public Class AdvancedPractices
    Implements IAssessmentPart

    ''' <summary>
    ''' Primary Key <AssessmentPartId>  
    ''' </summary>
    Private APId As String
    ''' <summary>
    ''' The checksum is stored exactly as assigned. Nothing in this class computes it or compares it
    ''' with the content.
    ''' </summary>
    Private APChecksum As String
    ''' <summary>
    ''' RevNumber, RevNumberTextsChanged and RevNumberStructureChanged are three independent Integer
    ''' counters that start at 0. None is derived from the others, and nothing here increments them
    ''' or rejects negative values.
    ''' </summary>
    Private APRevNumber As Integer
    Private APRevTexts As Integer
    Private APRevStructure As Integer

    ''' <summary>
    ''' The SynEdit version strings are plain text. Nothing in this class parses or compares them.
    ''' </summary>
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    ''' <summary>
    ''' The string is stored unchanged, and nothing here checks the #1:#-## format. The Integer
    ''' pTORRELIOIssueRevNumber is a separate field next to it.
    ''' </summary>
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    ''' <summary>
    ''' The date is kept as text. Nothing here parses it or checks the yyyy-mm-dd format, and an
    ''' unset value is Nothing rather than an empty string.
    ''' </summary>
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    ''' <summary>
    ''' This returns the part ID held in APId. Despite the property name, it holds no texts. It is
    ''' written as AdvancedPracticesId, the element of AdvancedPractices02.AdvancedPractices.
    ''' </summary>
    <Xml.Serialization.XmlElement("AdvancedPracticesId")> _
    Public Property APTextAPId() As String
        Get
            Return Me.APId
        End Get
        Set(ByVal value As String)
            Me.APId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.APRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.APRevNumber = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.APRevTexts
        End Get
        Set(ByVal value As Integer)
            Me.APRevTexts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.APRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.APRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.APChecksum
        End Get
        Set(ByVal value As String)
            Me.APChecksum = value
        End Set
    End Property


    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This is the metadata for the charts part. Like every part class here, it repeats the
''' IAssessmentPart version fields itself, so a change to that interface must be made in each class
''' separately.
''' </summary>
<CLSCompliant(True)> _
Public Class AssessmentCharts
    Implements IAssessmentPart

    Private chartAssessmentChartsId As String
    Private chartChecksum As String
    Private chartRevNr As Integer
    Private chartRevNrTexts As Integer
    Private chartRevNrStructure As Integer


    ''' <summary>
    ''' These version fields mirror those in every other part class but are not shared. Setting them
    ''' on one part leaves the other parts unchanged.
    ''' </summary>
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    Public Property AssessmentChartsId() As String
        Get
            Return Me.chartAssessmentChartsId
        End Get
        Set(ByVal value As String)
            Me.chartAssessmentChartsId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.chartRevNr
        End Get
        Set(ByVal value As Integer)
            Me.chartRevNr = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.chartRevNrTexts
        End Get
        Set(ByVal value As Integer)
            Me.chartRevNrTexts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.chartRevNrStructure
        End Get
        Set(ByVal value As Integer)
            Me.chartRevNrStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.chartChecksum
        End Get
        Set(ByVal value As String)
            Me.chartChecksum = value
        End Set
    End Property


    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This is the metadata for the fixed-texts part. Only the ID, checksum, revision counters and
''' version fields are kept here, not the fixed texts themselves.
''' </summary>
<CLSCompliant(True)> _
Public Class FixTexts
    Implements IAssessmentPart

    ''' <summary>
    ''' Primary Key <AssessmentPartId>  
    ''' </summary>
    Private fixTxtId As String
    Private fixTxtChecksum As String
    ''' <summary>
    ''' These counters start at 0 and change only through their setters. Nothing here ties them to
    ''' changes of the texts or of the structure.
    ''' </summary>
    Private fixTxtRevNr As Integer
    Private fixTxtRevTxts As Integer
    Private fixTxtRevStructure As Integer
    
    
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    ''' <summary>
    ''' The date is stored unparsed, so a wrongly formatted date is kept as given.
    ''' </summary>
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    Public Property FixTextsId() As String
        Get
            Return Me.fixTxtId
        End Get
        Set(ByVal value As String)
            Me.fixTxtId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.fixTxtRevNr
        End Get
        Set(ByVal value As Integer)
            Me.fixTxtRevNr = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.fixTxtRevTxts
        End Get
        Set(ByVal value As Integer)
            Me.fixTxtRevTxts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.fixTxtRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.fixTxtRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.fixTxtChecksum
        End Get
        Set(ByVal value As String)
            Me.fixTxtChecksum = value
        End Set
    End Property
    
    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This is the metadata for the global settings part. QuestAssessment holds exactly one of these,
''' while layout areas and layout definitions come in CD, PD and GQ variants.
''' </summary>
<CLSCompliant(True)> _
Public Class GlobalAssessmentSettings
    Implements IAssessmentPart

    ''' <summary>
    ''' Primary Key <AssessmentPartId>  
    ''' </summary>
    Private settingsGlobalSettingsId As String
    ''' <summary>
    ''' The checksum is stored as given and is independent of the revision counters. Changing one
    ''' does not update the other.
    ''' </summary>
    Private settingsChecksum As String
    Private settingsRevNr As Integer
    Private settingsRevTxts As Integer
    Private settingsRevStructure As Integer

    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    ''' <summary>
    ''' The issue version of the settings part is kept apart from the same field in the other parts.
    ''' Nothing here keeps them equal across one assessment.
    ''' </summary>
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    Public Property GlobalSettingsId() As String
        Get
            Return Me.settingsGlobalSettingsId
        End Get
        Set(ByVal value As String)
            Me.settingsGlobalSettingsId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.settingsRevNr
        End Get
        Set(ByVal value As Integer)
            Me.settingsRevNr = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.settingsRevTxts
        End Get
        Set(ByVal value As Integer)
            Me.settingsRevTxts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.settingsRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.settingsRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.settingsChecksum
        End Get
        Set(ByVal value As String)
            Me.settingsChecksum = value
        End Set
    End Property
    
    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This is the metadata for a layout areas part. The same type fills QuestAssessment's CD, PD and
''' GQ slots, and the type itself carries nothing that marks which slot an instance fills.
''' </summary>
<CLSCompliant(True)> _
Public Class LayoutAreas
    Implements IAssessmentPart

    ''' <summary>
    ''' Primary Key <AssessmentPartId>  
    ''' </summary>
    Private lasId As String
    Private lasChecksum As String
    ''' <summary>
    ''' Each LayoutAreas instance keeps its own counters. The CD, PD and GQ parts of one assessment
    ''' can carry different revision numbers.
    ''' </summary>
    Private lasRevNr As Integer
    Private lasRevTxts As Integer
    Private lasRevStructure As Integer

    
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer


    Public Property LayoutAreasId() As String
        Get
            Return Me.lasId
        End Get
        Set(ByVal value As String)
            Me.lasId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.lasRevNr
        End Get
        Set(ByVal value As Integer)
            Me.lasRevNr = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.lasRevTxts
        End Get
        Set(ByVal value As Integer)
            Me.lasRevTxts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.lasRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.lasRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.lasChecksum
        End Get
        Set(ByVal value As String)
            Me.lasChecksum = value
        End Set
    End Property
    
    
    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This is the metadata for a layout definition part. QuestAssessment holds three of these, for CD,
''' PD and GQ.
''' </summary>
<CLSCompliant(True)> _
Public Class LayoutDefinition
    Implements IAssessmentPart

    ''' <summary>
    ''' The ID is stored as given. Nothing here restricts it to the three listed values.
    ''' </summary>
    Private layoutDefId As String 'AS_CMT | AS_VP | AS_CP
    Private layoutDefChecksum As String
    Private layoutDefRevNumber As Integer
    Private layoutDefRevTexts As Integer
    Private layoutDefRevStructure As Integer

    
    ''' <summary>
    ''' These version fields are set per instance. Two layout definitions in one assessment can name
    ''' different minimum versions, and nothing here reconciles them.
    ''' </summary>
    Private pSynEditCurrentVersion As String
    Private pSynEditMinVersion As String
    Private pMinToolVersion As String
    Private pToolAssemblyName As String
    Private pTORRELIOIssueVersion As String '#1:#-##, e.g. "3:1-02", so please do not enter the revision number here!
    Private pTORRELIOIssueDate As String ' yyyy-mm-dd
    Private pTORRELIOIssueRevNumber As Integer

    Public Property LayoutDefinitionId() As String
        Get
            Return Me.layoutDefId
        End Get
        Set(ByVal value As String)
            Me.layoutDefId = value
        End Set
    End Property

    Public Property RevNumber() As Integer Implements IAssessmentPart.RevNumber
        Get
            Return Me.layoutDefRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.layoutDefRevNumber = value
        End Set
    End Property

    Public Property RevNumberTextsChanged() As Integer Implements IAssessmentPart.RevNumberTextsChanged
        Get
            Return Me.layoutDefRevTexts
        End Get
        Set(ByVal value As Integer)
            Me.layoutDefRevTexts = value
        End Set
    End Property

    Public Property RevNumberStructureChanged() As Integer Implements IAssessmentPart.RevNumberStructureChanged
        Get
            Return Me.layoutDefRevStructure
        End Get
        Set(ByVal value As Integer)
            Me.layoutDefRevStructure = value
        End Set
    End Property

    Public Property Checksum() As String Implements IAssessmentPart.Checksum
        Get
            Return Me.layoutDefChecksum
        End Get
        Set(ByVal value As String)
            Me.layoutDefChecksum = value
        End Set
    End Property

    
    ''' <summary>
    ''' Get or Set a string with the current SynEdit Version e.g. "1.2-2014-01-29", which has been used to open and save this document in the current TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditCurrentVersion() As String Implements IAssessmentPart.SynEditCurrentVersion
        Get
            Return Me.pSynEditCurrentVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditCurrentVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Get or Set a string with the minimum SynEdit Version e.g. "1.2-2014-01-29", which is able to open a document from this TORRELIO Issue.
    ''' </summary>
    ''' <value>The full SynEdit version [string]</value>
    ''' <returns>The full SynEdit version [string]</returns>
    Public Property SynEditMinVersion() As String Implements IAssessmentPart.SynEditMinVersion
        Get
            Return Me.pSynEditMinVersion
        End Get
        Set(ByVal value As String)
            Me.pSynEditMinVersion = value
        End Set
    End Property

    ''' <summary>
    ''' String to check, if the QuestTool Version is compatible to the TORRELIO Issue of the current assessment. 
    ''' Please use the same format like the full SynEdit version e.g. "1.2-2014-01-29"
    '''  </summary>
    ''' <value>The minimum QuestTool version [string]</value>
    ''' <returns>The minimum QuestTool version [string]</returns>
    ''' <remarks>If the QuestTool Version is not fully compatible (but partially) to the assessment, the document may be opened, but will be restricted to read only.</remarks>
    Public Property MinToolVersion() As String Implements IAssessmentPart.MinToolVersion
        Get
            Return Me.pMinToolVersion
        End Get
        Set(ByVal value As String)
            Me.pMinToolVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the QuestTool assembly, which can open this document e.g. "Torrelio.QuestTool.Client%"
    '''  </summary>
    ''' <value>The assembly name [string]</value>
    ''' <returns>The assembly name [string]</returns>
    ''' <remarks>This string can be used to restrict the access to the document. Please do not use a heading "." like ".Torrelio.QuestTool.Client%"</remarks>
    Public Property ToolAssemblyName() As String Implements IAssessmentPart.ToolAssemblyName
        Get
            Return Me.pToolAssemblyName
        End Get
        Set(ByVal value As String)
            Me.pToolAssemblyName = value
        End Set
    End Property

    ''' <summary>
    ''' Issue version of this document e.g. "1.2".
    ''' </summary>
    ''' <value>The TORRELIO Issue Version [string]</value>
    ''' <returns>The TORRELIO Issue Version [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  #1:#-##</remarks>
    Public Property TORRELIOIssueVersion() As String Implements IAssessmentPart.TORRELIOIssueVersion
        Get
            Return Me.pTORRELIOIssueVersion
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Issue date of this document e.g. "2014-01-29" (YYYY-MM-DD).
    ''' </summary>
    ''' <value>The TORRELIO Issue date as string [string]</value>
    ''' <returns>The TORRELIO Issue date as string [string]</returns>
    ''' <remarks>Please use the same format like the full SynEdit version e.g.  yyyy-mm-dd</remarks>
    Public Property TORRELIOIssueDate() As String Implements IAssessmentPart.TORRELIOIssueDate
        Get
            Return Me.pTORRELIOIssueDate
        End Get
        Set(ByVal value As String)
            Me.pTORRELIOIssueDate = value
        End Set
    End Property

    Public Property TORRELIOIssueRevNumber() As Integer Implements IAssessmentPart.TORRELIOIssueRevNumber
        Get
            Return Me.pTORRELIOIssueRevNumber
        End Get
        Set(ByVal value As Integer)
            Me.pTORRELIOIssueRevNumber = value
        End Set
    End Property

End Class

''' <summary>
''' This class gathers all parts of one assessment. There is no constructor, so every part is
''' Nothing until it is set, and callers must check before use. It does not implement
''' IAssessmentPart itself and keeps no revision numbers or version fields of its own.
''' </summary>
Public Class QuestAssessment
    Private assAssessmentSettings As GlobalAssessmentSettings
    Private assLayoutAreasCD As LayoutAreas
    ''' <summary>
    ''' The CD, PD and GQ layout areas are separate references of the same type. Nothing here keeps
    ''' them distinct, so assigning one instance to two properties makes both share it, and a change
    ''' through one shows through the other.
    ''' </summary>
    Private assLayoutAreasPD As LayoutAreas
    Private assLayoutAreasGQs As LayoutAreas
    Private assFixTxts As FixTexts
    Private assSpecificTxtFieldsCD As SpecificTextFields
    Private assSpecificTxtFieldsPD As SpecificTextFields
    Private assUserFields As UserFields
    ''' <summary>
    ''' These are three independent LayoutDefinition references, like the layout areas. Nothing here
    ''' checks which ID each one carries or that the three differ.
    ''' </summary>
    Private assLayoutDefinitionCD As LayoutDefinition
    Private assLayoutDefinitionPD As LayoutDefinition
    Private assLayoutDefinitionGQs As LayoutDefinition
    Private assStandardTextsCD As StandardTextsCD
    Private assStandardTextsPD As StandardTextsPD
    Private assUserData As UserData

    ''' <summary>
    ''' The charts and advanced practices parts are held like the other parts. Both stay Nothing for
    ''' an assessment that never sets them.
    ''' </summary>
    Private assCharts As AssessmentCharts
    Private assAdvancedPractices As AdvancedPractices

    Public Property GlobalAssessmentSettings() As GlobalAssessmentSettings
        Get
            Return Me.assAssessmentSettings
        End Get
        Set(ByVal value As GlobalAssessmentSettings)
            Me.assAssessmentSettings = value
        End Set
    End Property

    Public Property LayoutAreasCD() As LayoutAreas
        Get
            Return Me.assLayoutAreasCD
        End Get
        Set(ByVal value As LayoutAreas)
            Me.assLayoutAreasCD = value
        End Set
    End Property

    Public Property LayoutAreasPD() As LayoutAreas
        Get
            Return Me.assLayoutAreasPD
        End Get
        Set(ByVal value As LayoutAreas)
            Me.assLayoutAreasPD = value
        End Set
    End Property


    Public Property LayoutAreasGQ() As LayoutAreas
        Get
            Return Me.assLayoutAreasGQs
        End Get
        Set(ByVal value As LayoutAreas)
            Me.assLayoutAreasGQs = value
        End Set
    End Property

    Public Property FixTexts() As FixTexts
        Get
            Return Me.assFixTxts
        End Get
        Set(ByVal value As FixTexts)
            Me.assFixTxts = value
        End Set
    End Property


    Public Property SpecificTextFieldsCD() As SpecificTextFields
        Get
            Return Me.assSpecificTxtFieldsCD
        End Get
        Set(ByVal value As SpecificTextFields)
            Me.assSpecificTxtFieldsCD = value
        End Set
    End Property

    Public Property SpecificTextFieldsPD() As SpecificTextFields
        Get
            Return Me.assSpecificTxtFieldsPD
        End Get
        Set(ByVal value As SpecificTextFields)
            Me.assSpecificTxtFieldsPD = value
        End Set
    End Property

    Public Property UserFields() As UserFields
        Get
            Return Me.assUserFields
        End Get
        Set(ByVal value As UserFields)
            Me.assUserFields = value
        End Set
    End Property


    Public Property LayoutDefinitionCD() As LayoutDefinition
        Get
            Return Me.assLayoutDefinitionCD
        End Get
        Set(ByVal value As LayoutDefinition)
            Me.assLayoutDefinitionCD = value
        End Set
    End Property

    Public Property LayoutDefinitionPD() As LayoutDefinition
        Get
            Return Me.assLayoutDefinitionPD
        End Get
        Set(ByVal value As LayoutDefinition)
            Me.assLayoutDefinitionPD = value
        End Set
    End Property

    Public Property LayoutDefinitionGQ() As LayoutDefinition
        Get
            Return Me.assLayoutDefinitionGQs
        End Get
        Set(ByVal value As LayoutDefinition)
            Me.assLayoutDefinitionGQs = value
        End Set
    End Property

    Public Property StandardTextsCD() As StandardTextsCD
        Get
            Return Me.assStandardTextsCD
        End Get
        Set(ByVal value As StandardTextsCD)
            Me.assStandardTextsCD = value
        End Set
    End Property


    Public Property StandardTextsPD() As StandardTextsPD
        Get
            Return Me.assStandardTextsPD
        End Get
        Set(ByVal value As StandardTextsPD)
            Me.assStandardTextsPD = value
        End Set
    End Property

    Public Property UserData() As UserData
        Get
            Return Me.assUserData
        End Get
        Set(ByVal value As UserData)
            Me.assUserData = value
        End Set
    End Property

    Public Property AssessmentCharts() As AssessmentCharts
        Get
            Return Me.assCharts
        End Get
        Set(ByVal value As AssessmentCharts)
            Me.assCharts = value
        End Set
    End Property

    ''' <summary>
    ''' Inside this namespace the type resolves to AssessmentFilesInfo.AdvancedPractices, the
    ''' metadata-only class, not to the AdvancedPractices02 class that holds the practice list.
    ''' </summary>
    Public Property AdvancedPractices() As AdvancedPractices
        Get
            Return Me.assAdvancedPractices
        End Get
        Set(ByVal value As AdvancedPractices)
            Me.assAdvancedPractices = value
        End Set
    End Property

End Class

End Namespace
