' Forms the root object of a saved assessment: XmlSerializer writes it as a QuestAssessment
' element, with each property as a child element named after the property. It holds a reference to
' each part of the assessment and does nothing beyond storing them. Several part types appear more
' than once under different suffixes, and each instance is kept in its own field with no link
' between them. Loading and saving therefore depend on every part type being usable by
' XmlSerializer.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Xml.Serialization

#Region "QuestAssessment"
''' <summary>
''' XmlRoot fixes the root element name, so renaming the class does not change the file format.
''' XmlSerializer also needs the implicit public parameterless constructor this class has.
''' </summary>
<CLSCompliant(True)> _
<XmlRoot("QuestAssessment")> _
Public Class QuestAssessment
    ''' <summary>
    ''' Properties without an access modifier are Public in a Visual Basic class, so XmlSerializer
    ''' includes every one of them. Renaming a property renames its element and breaks loading of
    ''' existing files.
    ''' </summary>
    Property GlobalAssessmentSettings() As GlobalSettings.GlobalAssessmentSettings
        Get
            Return assAssessmentSettings
        End Get
        Set(ByVal value As GlobalSettings.GlobalAssessmentSettings)
            assAssessmentSettings = value
        End Set
    End Property

    ''' <summary>
    ''' LayoutAreasCD, LayoutAreasPD and LayoutAreasGQ are separate LayoutAreas objects, each with
    ''' its own dictionary, revision counters and checksum. Nothing here shares or synchronises
    ''' them.
    ''' </summary>
    Property LayoutAreasCD() As LayoutAreaDefinitions.LayoutAreas
        Get
            Return assLayoutAreasCD
        End Get
        Set(ByVal value As LayoutAreaDefinitions.LayoutAreas)
            assLayoutAreasCD = value
        End Set
    End Property
    Property LayoutAreasPD() As LayoutAreaDefinitions.LayoutAreas
        Get
            Return assLayoutAreasPD
        End Get
        Set(ByVal value As LayoutAreaDefinitions.LayoutAreas)
            assLayoutAreasPD = value
        End Set
    End Property
    ''' <summary>
    ''' The element name follows the property, LayoutAreasGQ, not the field's GQs spelling.
    ''' </summary>
    Property LayoutAreasGQ() As LayoutAreaDefinitions.LayoutAreas
        Get
            Return assLayoutAreasGQs
        End Get
        Set(ByVal value As LayoutAreaDefinitions.LayoutAreas)
            assLayoutAreasGQs = value
        End Set
    End Property
    Property FixTexts() As FixTexts02.FixTexts
        Get
            Return assFixTxts
        End Get
        Set(ByVal value As FixTexts02.FixTexts)
            assFixTxts = value
        End Set
    End Property

    Property SpecificTextFieldsCD() As SpecificTextFieldDefinitions.SpecificTextFields
        Get
            Return assSpecificTxtFieldsCD
        End Get
        Set(ByVal value As SpecificTextFieldDefinitions.SpecificTextFields)
            assSpecificTxtFieldsCD = value
        End Set
    End Property
    Property SpecificTextFieldsPD() As SpecificTextFieldDefinitions.SpecificTextFields
        Get
            Return assSpecificTxtFieldsPD
        End Get
        Set(ByVal value As SpecificTextFieldDefinitions.SpecificTextFields)
            assSpecificTxtFieldsPD = value
        End Set
    End Property
    Property UserFields() As UserFieldDefinitions.UserFields
        Get
            Return assUserFields
        End Get
        Set(ByVal value As UserFieldDefinitions.UserFields)
            assUserFields = value
        End Set
    End Property

    ''' <summary>
    ''' These three layout definitions pair with the three LayoutAreas properties only by their
    ''' suffix. No code here links a definition to its areas.
    ''' </summary>
    Property LayoutDefinitionCD() As Layout.LayoutDefinition
        Get
            Return assLayoutDefinitionCD
        End Get
        Set(ByVal value As Layout.LayoutDefinition)
            assLayoutDefinitionCD = value
        End Set
    End Property
    Property LayoutDefinitionPD() As Layout.LayoutDefinition
        Get
            Return assLayoutDefinitionPD
        End Get
        Set(ByVal value As Layout.LayoutDefinition)
            assLayoutDefinitionPD = value
        End Set
    End Property
    Property LayoutDefinitionGQ() As Layout.LayoutDefinition
        Get
            Return assLayoutDefinitionGQs
        End Get
        Set(ByVal value As Layout.LayoutDefinition)
            assLayoutDefinitionGQs = value
        End Set
    End Property

    Property StandardTextsCD() As StandardTextsCapabilityDimension.StandardTextsCD
        Get
            Return assStandardTextsCD
        End Get
        Set(ByVal value As StandardTextsCapabilityDimension.StandardTextsCD)
            assStandardTextsCD = value
        End Set
    End Property
    Property StandardTextsPD() As StandardTextsProcessDimension.StandardTextsPD
        Get
            Return assStandardTextsPD
        End Get
        Set(ByVal value As StandardTextsProcessDimension.StandardTextsPD)
            assStandardTextsPD = value
        End Set
    End Property
    Property UserData() As UserInput.UserData
        Get
            Return assUserData
        End Get
        Set(ByVal value As UserInput.UserData)
            assUserData = value
        End Set
    End Property
    Property AssessmentCharts() As Charting.AssessmentCharts
        Get
            Return assCharts
        End Get
        Set(ByVal value As Charting.AssessmentCharts)
            assCharts = value
        End Set
    End Property
    Property AdvancedPractices() As AdvancedPractices02.AdvancedPractices
        Get
            Return assAdvancedPractices
        End Get
        Set(ByVal value As AdvancedPractices02.AdvancedPractices)
            assAdvancedPractices = value
        End Set
    End Property


    ''' <summary>
    ''' Reference fields start as Nothing, and XmlSerializer omits null members. A part that was
    ''' never set is therefore missing from the saved file and stays Nothing after loading.
    ''' </summary>
    Private assAssessmentSettings As GlobalSettings.GlobalAssessmentSettings
    Private assLayoutAreasCD As LayoutAreaDefinitions.LayoutAreas
    Private assLayoutAreasPD As LayoutAreaDefinitions.LayoutAreas
    Private assLayoutAreasGQs As LayoutAreaDefinitions.LayoutAreas
    Private assFixTxts As FixTexts02.FixTexts
    Private assSpecificTxtFieldsCD As SpecificTextFieldDefinitions.SpecificTextFields
    Private assSpecificTxtFieldsPD As SpecificTextFieldDefinitions.SpecificTextFields
    Private assUserFields As UserFieldDefinitions.UserFields
    Private assLayoutDefinitionCD As Layout.LayoutDefinition
    Private assLayoutDefinitionPD As Layout.LayoutDefinition
    Private assLayoutDefinitionGQs As Layout.LayoutDefinition
    Private assStandardTextsCD As StandardTextsCapabilityDimension.StandardTextsCD
    Private assStandardTextsPD As StandardTextsProcessDimension.StandardTextsPD
    Private assUserData As UserInput.UserData
    Private assCharts As Charting.AssessmentCharts
    Private assAdvancedPractices As AdvancedPractices02.AdvancedPractices
End Class
#End Region
