''' <summary>
''' This interface concerns an element of the oqaire, like a global, a module, a page, but also an Assessment itself or an Assessmentheader.
''' </summary>
Public Interface IAssessmentPart

#Region "properties"

    ''' <summary>
    ''' Contains the checksum of this part. Calculate for instance by md5.
    ''' </summary>
    ''' <remarks>:Checksum shall return the MD5-Checksum of the canonical XML-Code of the file containing the Assessment. Basis for this checksum is the complete XML structure including attributes. The variable RevNumber must be counted up by 1 before in the file. All files are suggested to be compressed using gzip.</remarks>
    Property Checksum As String

    ''' <summary>
    ''' Number for revisions only concerning texts.
    ''' </summary>
    Property RevNumber As Integer

    ''' <summary>
    ''' Revision number for changes in texts.
    ''' </summary>
    ''' <remarks>:RevNumberTextsChanged : positive integer, >1. RevNumberTextsChanged must be counted up by one, whenever the texts (question and answers) of a specific TORRELIO element are changed. When a new version of TORRELIO is released, TORRELIOIssueRevNumber must be automatically norwalized for all TORRELIO elements to the next fixed point.</remarks>
    Property RevNumberTextsChanged As Integer

    ''' <summary>
    ''' Revision number for changes in structures.
    ''' </summary>
    ''' <remarks>:RevNumberStructureChanged : positive integer, >1. RevNumberStructureChanged must be counted up by 1 whenever the structure of a specific TORRELIO element (for instance added or deleted questions or answers, change of the position of items, scales, colours, etc...) is changed.When a new version of TORRELIO is released, TORRELIOIssueRevNumber must be automatically norwalized for all TORRELIO elements to the next fixed point.</remarks>
    Property RevNumberStructureChanged As Integer

    ''' <summary>
    ''' Recent version of the SynEdit tool.
    ''' </summary>
    ''' <remarks>:SynEditCurrentVersion : String (perhaps restircted to 20 characters).The value of this attribute is the version number of the SynEdit tool. Machine readable only, should not be printed at all.</remarks>
    Property SynEditCurrentVersion As String

    ''' <summary>
    ''' Requires this minimum version of the SynEdit tool.
    ''' </summary>
    ''' <remarks>:SynEditMinVersion : String (perhaps restircted to 20 characters).The minimal value of this attribute is the version number of the SynEdit tool needed to handle this object. Machine readable only, should not be printed at all.</remarks>
    Property SynEditMinVersion As String

    'MANDATORY: only to be specified on the root element. 
    ''' <summary>
    ''' Only in Assessmetheader. It has to be presented by the save dialog and further on by Assessments.
    ''' </summary>
    Property MinToolVersion As String

    'MANDATORY: only to be specified on the root element. 
    ''' <summary>
    ''' Same as MinToolVersion.
    ''' </summary>
    Property ToolAssemblyName As String

    'MANDATORY: only to be specified on the root element. 
    ''' <summary>
    ''' Shall contain the issue version of TORRELIO for which this specific TORRELIO element has been created or last modified.
    ''' </summary>
    Property TORRELIOIssueVersion As String
    'MANDATORY: only to be specified on the root element. 
    ''' <summary>
    ''' The date of the issue-version. This will be the date given by microsoft in t the dll-form.
    ''' </summary>
    Property TORRELIOIssueDate As String

    'MANDATORY: only to be specified on the root element. 
    ''' <summary>
    ''' The revision number of an element at the point of the issue. This should be the Revision number of all files in general.
    ''' </summary>
    Property TORRELIOIssueRevNumber As Integer


    'Same meaning as in 2.3. Rev “0” indicates that this element is not valid in this issue.
    '‘This is also the value of RevNumberIssue to be set in all non-valid modules and questions and answers within modules that are still valid in this issue.

#End Region

End Interface
