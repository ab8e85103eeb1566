Imports Torrelio.QuestTool.Assessment.Languages
Imports Torrelio.QuestTool.Assessment.UserInput

''' <summary>
''' Builds a small assessment, saves it zipped and encrypted, loads it back, reads the header of
''' the same file and prints what came back.
''' </summary>
Module Program

#Region "methods"

    ''' <summary>
    ''' Main returns 2 when there is not exactly one argument, 1 when either read fails, and 0 after
    ''' printing. The single argument is the path that is written and then read twice.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: dotnet run --project example -- <file>")
            Return 2
        End If
        Dim path As String = args(0)

        Dim assessment As New QuestAssessment
        assessment.GlobalAssessmentSettings = New GlobalSettings.GlobalAssessmentSettings With {.GlobalSettingsId = "GS-1", .StartingLanguage = "en"}

        ' Each fixed text is stored under the same string as its Name. Later lookups depend on
        ' that key, for example "Caption".
        Dim fixTexts As New FixTexts02.FixTextsDictionary
        fixTexts.Add("Caption", New FixTexts02.FixText With {.Name = "Caption", .FixTextValue = Text("Process assessment")})
        fixTexts.Add("Header", New FixTexts02.FixText With {.Name = "Header", .FixTextValue = Text("Work products")})
        assessment.FixTexts = New FixTexts02.FixTexts With {.FixTextsId = "FT-1", .FixTextsList = fixTexts}

        Dim processes As New UserDataProcessesDictionary
        processes.Add("ENG.1", Assessed("ENG.1", "2"))
        processes.Add("MAN.3", Assessed("MAN.3", "1"))
        assessment.UserData = New UserData With {.UserDataId = "UD-1", .UserDataListProcesses = processes}

        Dim practices As New AdvancedPractices02.AdvancedPracticesDictionary
        practices.Add("AP1", New AdvancedPractices02.AdvancedPractice With {.AdvancedPracticeProcessId = "ENG.1", .Name = Text("Peer review")})
        practices.Add("AP2", New AdvancedPractices02.AdvancedPractice With {.AdvancedPracticeProcessId = "MAN.3", .Name = Text("Risk log")})
        assessment.AdvancedPractices = New AdvancedPractices02.AdvancedPractices With {.AdvancedPracticesId = "AP-1", .AdvancedPracticesList = practices}

        ' The same path and flag are used for this write and for both reads below.
        XMLFileHandling.serializeObject(assessment, path, True)
        Dim loaded As QuestAssessment = TryCast(XMLFileHandling.deserializeObject(New QuestAssessment, path, True), QuestAssessment)
        Dim header As AssessmentFilesInfo.QuestAssessment = TryCast(XMLFileHandling.deserializeObject(New AssessmentFilesInfo.QuestAssessment, path, True), AssessmentFilesInfo.QuestAssessment)
        ' OrElse stops at the first Nothing. Either failed read ends with exit code 1 before any
        ' part is touched.
        If loaded Is Nothing OrElse header Is Nothing Then
            Console.Error.WriteLine("could not load " & path)
            Return 1
        End If

        ' None of the four parts is checked for Nothing here. A file missing any part throws a
        ' NullReferenceException instead of printing.
        Console.WriteLine("parts: " & String.Join(", ", loaded.GlobalAssessmentSettings.GlobalSettingsId, loaded.FixTexts.FixTextsId, loaded.UserData.UserDataId, loaded.AdvancedPractices.AdvancedPracticesId))
        ' Hashtable enumeration order is not defined, so keys are sorted for stable output.
        ' Caption prints before Header.
        For Each key As String In SortedKeys(loaded.FixTexts.FixTextsList)
            Console.WriteLine("fixed text " & key & ": " & EnglishOf(loaded.FixTexts.FixTextsList(key).FixTextValue))
        Next
        For Each key As String In SortedKeys(loaded.UserData.UserDataListProcesses)
            Dim values As UserValueDictionary = loaded.UserData.UserDataListProcesses(key).ProcessUserValues
            ' For ENG.1 the value printed is "2", as set by Assessed before saving.
            Console.WriteLine("process " & key & ": " & [const].UserFieldNameConst.CL_REACHED & " = " & values([const].UserFieldNameConst.CL_REACHED).TextValue)
        Next
        Console.WriteLine("header: " & String.Join(", ", header.GlobalAssessmentSettings.GlobalSettingsId, header.FixTexts.FixTextsId, header.UserData.UserDataId, header.AdvancedPractices.APTextAPId))
        Return 0
    End Function

    ''' <summary>
    ''' Builds a dictionary with one entry whose key "en" matches its LangId. EnglishOf reads it
    ''' back by that key.
    ''' </summary>
    Private Function Text(ByVal english As String) As LanguageDependentTextsDictionary
        Dim texts As New LanguageDependentTextsDictionary
        texts.Add("en", New Lang With {.LangId = "en", .ContentList = New ContentList With {.LangText = english}})
        Return texts
    End Function

    ''' <summary>
    ''' A missing "en" entry gives Nothing, and reading ContentList then throws. An entry that is
    ''' not a Lang fails the CType.
    ''' </summary>
    Private Function EnglishOf(ByVal texts As LanguageDependentTextsDictionary) As String
        Return CType(texts("en"), Lang).ContentList.LangText
    End Function

    ''' <summary>
    ''' The level is stored as text, for example "2". DataObjectId repeats the process id, so the
    ''' value is tied to its process.
    ''' </summary>
    Private Function Assessed(ByVal processId As String, ByVal levelReached As String) As AssessedProcessEntry
        Dim values As New UserValueDictionary
        values.Add([const].UserFieldNameConst.CL_REACHED, New UserValue With {.UserFieldId = [const].UserFieldNameConst.CL_REACHED, .DataObjectId = processId, .TextValue = levelReached})
        Return New AssessedProcessEntry With {.ProcessId = processId, .ProcessUserValues = values}
    End Function

    ''' <summary>
    ''' An empty dictionary gives keys(-1), which is a zero-length array. Every key must be a String
    ''' or CopyTo throws. Array.Sort uses the default culture-aware string order.
    ''' </summary>
    Private Function SortedKeys(ByVal dictionary As Hashtable) As String()
        Dim keys(dictionary.Count - 1) As String
        dictionary.Keys.CopyTo(keys, 0)
        Array.Sort(keys)
        Return keys
    End Function

#End Region

End Module
