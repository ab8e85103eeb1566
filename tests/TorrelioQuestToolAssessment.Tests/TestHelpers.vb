Imports System.IO
Imports System.Xml.Serialization
Imports Torrelio.QuestTool.Assessment.Languages

''' <summary>
''' Shared helpers of the tests: texts per language, typed dictionaries filled out of order, the
''' XML of a part as XmlSerializer writes it, and the order checks of comparers.
''' </summary>
Friend Module TestHelpers

#Region "properties"

    ''' <summary>
    ''' Suffixes of the keys that Fill inserts, out of their sorted order.
    ''' </summary>
    Friend ReadOnly Property OutOfOrder As String() = {"5", "2", "6", "1", "4", "3"}

#End Region

#Region "methods"

    ''' <summary>
    ''' A dictionary of texts from pairs of language id and text.
    ''' </summary>
    Friend Function Texts(ByVal ParamArray langAndText() As String) As LanguageDependentTextsDictionary
        Dim result As New LanguageDependentTextsDictionary
        For i As Integer = 0 To langAndText.Length - 1 Step 2
            result.Add(langAndText(i), New Lang With {.LangId = langAndText(i), .ContentList = New ContentList With {.LangText = langAndText(i + 1)}})
        Next
        Return result
    End Function

    Friend Function TextOf(ByVal texts As LanguageDependentTextsDictionary, ByVal langId As String) As String
        Return CType(texts(langId), Lang).ContentList.LangText
    End Function

    ''' <summary>
    ''' Adds the keys prefix & OutOfOrder, each with the value that make gives for its key.
    ''' </summary>
    Friend Function Fill(Of T As Hashtable)(ByVal dictionary As T, ByVal prefix As String, ByVal make As Func(Of String, Object)) As T
        For Each suffix As String In OutOfOrder
            dictionary.Add(prefix & suffix, make(prefix & suffix))
        Next
        Return dictionary
    End Function

    ''' <summary>
    ''' The keys that Fill added under prefix stand in the XML in sorted order.
    ''' </summary>
    Friend Sub AssertSorted(ByVal xml As String, ByVal prefix As String)
        Dim last As Integer = -1
        For i As Integer = 1 To OutOfOrder.Length
            Dim position As Integer = xml.IndexOf("<Key>" & prefix & i & "</Key>", StringComparison.Ordinal)
            Assert.True(position > last, prefix & i & " is not in sorted place")
            last = position
        Next
    End Sub

    Friend Function ToXml(ByVal value As Object) As String
        Dim writer As New StringWriter
        Dim serializer As New XmlSerializer(value.GetType)
        serializer.Serialize(writer, value)
        Return writer.ToString
    End Function

    Friend Function FromXml(Of T)(ByVal xml As String) As T
        Dim serializer As New XmlSerializer(GetType(T))
        Return CType(serializer.Deserialize(New StringReader(xml)), T)
    End Function

    ''' <summary>
    ''' ascending puts low before high, descending the other way round, none keeps them equal.
    ''' </summary>
    Friend Sub AssertSorts(ByVal ascending As IComparer, ByVal descending As IComparer, ByVal none As IComparer, ByVal low As Object, ByVal high As Object)
        Assert.Equal(-1, ascending.Compare(low, high))
        Assert.Equal(1, ascending.Compare(high, low))
        Assert.Equal(0, ascending.Compare(low, low))
        Assert.Equal(1, descending.Compare(low, high))
        Assert.Equal(-1, descending.Compare(high, low))
        Assert.Equal(0, none.Compare(low, high))
    End Sub

    Friend Sub AssertSorts(Of T)(ByVal ascending As IComparer(Of T), ByVal descending As IComparer(Of T), ByVal none As IComparer(Of T), ByVal low As T, ByVal high As T)
        AssertSorts(CType(Comparer(Of T).Create(AddressOf ascending.Compare), IComparer), CType(Comparer(Of T).Create(AddressOf descending.Compare), IComparer),
                    CType(Comparer(Of T).Create(AddressOf none.Compare), IComparer), CObj(low), CObj(high))
    End Sub

#End Region

End Module
