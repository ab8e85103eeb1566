' Holds an ordered list of rating steps plus a separate unanswered step, and compares two such
' sets for equality. RatingScaleSteps.compareTo walks both lists by position and hands each pair
' to RatingScaleStep.compareTo, which runs RatingStep.compareTo and then compares Value. The
' unanswered steps are compared last through the same RatingStep.compareTo. RatingStep.compareTo
' checks the id, both colour triples, and then the acronym, name and description dictionaries.
' Each dictionary is copied into a SortedList so that its entries line up by key order before
' their texts are compared, and the first difference found ends the comparison with False.
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Lng
Imports Torrelio.QuestTool.Assessment.Base
Imports Torrelio.QuestTool.Assessment.Languages

Namespace GlobalSettings

    ''' <summary>
    ''' Element list of Steps: ordered list
    ''' </summary>
    <CLSCompliant(True)> _
    Public Class RatingScaleSteps

        ''' <summary>
        ''' Steps are matched by index in compareTo, so the same steps in another order count as
        ''' different.
        ''' </summary>
        Private rssStep As ArrayList
        ''' <summary>
        ''' Kept outside the ordered list and compared only after every ordered step has matched.
        ''' </summary>
        Private rssUnanswered As StepUnanswered

        ''' <summary>
        ''' XmlElement on the ArrayList writes each item as its own element directly under the
        ''' parent, with no wrapping list element, and reads the items back as RatingScaleStep.
        ''' </summary>
        <XmlElement(Type:=GetType(RatingScaleStep))> _
        Public Property RatingStep() As ArrayList
            Get
                Return Me.rssStep
            End Get
            Set(ByVal Value As ArrayList)
                Me.rssStep = Value
            End Set
        End Property

        Public Property StepUnanswered() As StepUnanswered
            Get
                Return Me.rssUnanswered
            End Get
            Set(ByVal Value As StepUnanswered)
                Me.rssUnanswered = Value
            End Set
        End Property

        ''' <summary>
        ''' compares a RatingScaleSteps object with the base RatingScaleSteps object and returns true if they are the same
        ''' </summary>
        ''' <param name="ratingScaleSteps">to be checked</param>
        ''' <returns>True = equal, False = different</returns>
        Public Function compareTo(ByVal ratingScaleSteps As RatingScaleSteps) As Boolean
            ' Both objects must have a RatingStep list and a StepUnanswered that are not Nothing.
            ' A count mismatch returns at once, so the loop below never indexes past the shorter
            ' list.
            If Me.RatingStep.Count <> ratingScaleSteps.RatingStep.Count Then
                Return False
            End If
            ' Example: two lists of three steps compare index 0, 1 and 2 in turn, and if index 1
            ' differs, index 2 is never read. Each cast needs a RatingScaleStep item, or CType
            ' throws InvalidCastException.
            For i As Integer = 0 To Me.RatingStep.Count - 1 Step 1
                Dim item1 As RatingScaleStep = CType(Me.RatingStep.Item(i), RatingScaleStep)
                Dim item2 As RatingScaleStep = CType(ratingScaleSteps.RatingStep.Item(i), RatingScaleStep)
                ' This resolves to the RatingScaleStep overload, which adds the Value check to the
                ' base RatingStep comparison.
                If item1.compareTo(item2) = False Then
                    Return False
                End If
            Next

            ' StepUnanswered has no compareTo of its own, so this is the inherited RatingStep
            ' comparison of id, colours and texts.
            If Me.StepUnanswered.compareTo(ratingScaleSteps.StepUnanswered) = False Then
                Return False
            End If

            Return True
        End Function

    End Class

    ''' <summary>
    ''' RatingStep: 
    ''' </summary>
    <CLSCompliant(True)> Public Class RatingStep

        ''' <summary>
        ''' Every field starts as Nothing, and compareTo reads StepColors and all three
        ''' dictionaries, so each must be set on both objects being compared.
        ''' </summary>
        Private rsId As String
        Private rsAcronym As LanguageDependentTextsDictionary
        Private rsName As LanguageDependentTextsDictionary
        Private rsDescription As LanguageDependentTextsDictionary
        Private rsCols As StepColors

        Public Property RatingStepId() As String
            Get
                Return Me.rsId
            End Get
            Set(ByVal Value As String)
                Me.rsId = Value
            End Set
        End Property

        Public Property Acronym() As LanguageDependentTextsDictionary
            Get
                Return Me.rsAcronym
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.rsAcronym = Value
            End Set
        End Property

        Public Property Name() As LanguageDependentTextsDictionary
            Get
                Return Me.rsName
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.rsName = Value
            End Set
        End Property

        Public Property Description() As LanguageDependentTextsDictionary
            Get
                Return Me.rsDescription
            End Get
            Set(ByVal Value As LanguageDependentTextsDictionary)
                Me.rsDescription = Value
            End Set
        End Property

        Public Property StepColors() As StepColors
            Get
                Return Me.rsCols
            End Get
            Set(ByVal Value As StepColors)
                Me.rsCols = Value
            End Set
        End Property

        ''' <summary>
        ''' Compare RatingStep object with the base object for the evaluation sheet and returns true if they are the same
        ''' </summary>
        ''' <param name="ratingStepToCompare">to be checked</param>
        ''' <returns>True = equal, False = different</returns>
        Public Function compareTo(ByVal ratingStepToCompare As RatingStep) As Boolean
            ' Ids are compared with the VB string operator, so the result follows the project's
            ' Option Compare setting.
            If Me.RatingStepId <> ratingStepToCompare.RatingStepId Then
                Return False
            End If

            ' Or does not short-circuit, so all three components are read even after a mismatch.
            ' Example: back colours 255,0,0 and 255,0,1 differ on Blue, so the method returns
            ' False.
            If Me.StepColors.StepBackColor.Red.CompareTo(ratingStepToCompare.StepColors.StepBackColor.Red) <> 0 Or _
            Me.StepColors.StepBackColor.Green.CompareTo(ratingStepToCompare.StepColors.StepBackColor.Green) <> 0 Or _
            Me.StepColors.StepBackColor.Blue.CompareTo(ratingStepToCompare.StepColors.StepBackColor.Blue) <> 0 Then
                Return False
            End If
            ' The fore colour is checked the same way, and only once the back colours have
            ' matched.
            If Me.StepColors.StepForeColor.Red.CompareTo(ratingStepToCompare.StepColors.StepForeColor.Red) <> 0 Or _
                Me.StepColors.StepForeColor.Green.CompareTo(ratingStepToCompare.StepColors.StepForeColor.Green) <> 0 Or _
                Me.StepColors.StepForeColor.Blue.CompareTo(ratingStepToCompare.StepColors.StepForeColor.Blue) <> 0 Then
                Return False
            End If
            ' Equal counts are required first, because the index loop below reads both sorted
            ' lists over the same range.
            If Me.Acronym.Count <> ratingStepToCompare.Acronym.Count Then
                Return False
            End If
            Dim valO As DictionaryEntry
            Dim valN As DictionaryEntry
            ' Copying into a SortedList orders the entries by key, so dictionaries that enumerate
            ' in different orders still line up. SortedList needs the keys to be comparable with
            ' each other.
            Dim original As New SortedList
            For Each valO In Me.Acronym
                original.Add(valO.Key, valO.Value)
            Next
            Dim newOne As New SortedList
            For Each valN In ratingStepToCompare.Acronym
                newOne.Add(valN.Key, valN.Value)
            Next
            Dim valOrig As Lang
            Dim valNew As Lang
            ' Only the texts are compared, paired by sorted position rather than by matching keys.
            ' Example: keys a and b on one side and a and c on the other pair b with c. Every
            ' value must be a Lang for the cast to succeed.
            For i As Integer = 0 To original.Count - 1 Step 1
                valOrig = CType(original.GetByIndex(i), Lang)
                valNew = CType(newOne.GetByIndex(i), Lang)
                If valOrig.ContentList.LangText.Equals(valNew.ContentList.LangText) = False Then
                    Return False
                End If
            Next

            ' Names go through the same count check, key sort and positional text check as the
            ' acronyms.
            If Not (Me.Name.Count = ratingStepToCompare.Name.Count) Then
                Return False
            End If
            Dim valOName As DictionaryEntry
            Dim valNName As DictionaryEntry
            Dim originalName As New SortedList
            For Each valOName In Me.Name
                originalName.Add(valOName.Key, valOName.Value)
            Next
            Dim newOneName As New SortedList
            For Each valNName In ratingStepToCompare.Name
                newOneName.Add(valNName.Key, valNName.Value)
            Next
            Dim valOrigName As Lang
            Dim valNewName As Lang
            For i As Integer = 0 To originalName.Count - 1 Step 1
                valOrigName = CType(originalName.GetByIndex(i), Lang)
                valNewName = CType(newOneName.GetByIndex(i), Lang)
                If valOrigName.ContentList.LangText.Equals(valNewName.ContentList.LangText) = False Then
                    Return False
                End If
            Next

            ' Descriptions are checked last in the same way, so reaching the final return means
            ' every part matched.
            If Not (Me.Description.Count = ratingStepToCompare.Description.Count) Then
                Return False
            End If
            Dim valODescription As DictionaryEntry
            Dim valNDescription As DictionaryEntry
            Dim originalDescription As New SortedList
            For Each valODescription In Me.Description
                originalDescription.Add(valODescription.Key, valODescription.Value)
            Next
            Dim newOneDescription As New SortedList
            For Each valNDescription In ratingStepToCompare.Description
                newOneDescription.Add(valNDescription.Key, valNDescription.Value)
            Next
            Dim valOrigDescription As Lang
            Dim valNewDescription As Lang
            For i As Integer = 0 To originalDescription.Count - 1 Step 1
                valOrigDescription = CType(originalDescription.GetByIndex(i), Lang)
                valNewDescription = CType(newOneDescription.GetByIndex(i), Lang)
                If valOrigDescription.ContentList.LangText.Equals(valNewDescription.ContentList.LangText) = False Then
                    Return False
                End If
            Next

            Return True
        End Function

    End Class

End Namespace
