''' <summary>
''' Checks DefinitionFile by feeding it rule files built from text lines, then reading back its
''' description, format, generated names and warnings. Each test passes its lines to Read, which
''' owns the temporary file. Tests that expect warnings wrap their calls in Warnings, whose timer
''' closes each message box and records its text so the number of warnings can be asserted.
''' </summary>
Public Class DefinitionFileTests

    ''' <summary>
    ''' Writes the lines to a fresh temporary file, reads it into a new definition returned through
    ''' the ByRef argument, and deletes the file; the result is ReadRulefile's success flag.
    ''' </summary>
    Private Shared Function Read(ByRef Definition As DefinitionFile, ByVal ParamArray Lines() As String) As Boolean
        Dim sFile As String = Path.GetTempFileName()
        File.WriteAllLines(sFile, Lines)
        Definition = New DefinitionFile()
        Read = Definition.ReadRulefile(sFile)
        File.Delete(sFile)
    End Function

    <Fact>
    Public Sub CommentsAreSkippedAndDescriptionLinesJoined()
        Dim oDefinition As DefinitionFile = Nothing
        Assert.True(Read(oDefinition, "; a comment", "DESCRIPTION=First line", "DESCRIPTION=Second line", "", "FORMAT=[{0}]"))
        Assert.Equal("First line" & vbCrLf & "Second line" & vbCrLf, oDefinition.Description)
        Assert.Equal("[{0}]", oDefinition.Format)
    End Sub

    <Fact>
    Public Sub RulesPickNamePartsAndLetters()
        Dim oDefinition As DefinitionFile = Nothing
        Assert.True(Read(oDefinition, "FORMAT={0}-{1}-{2}-{3}-{4}",
                         "RULE=N1,0,up", "RULE=1,0,up", "RULE=9,0,up", "RULE=N5,7,up", "RULE=N0,1,up", "",
                         "SET=up", "a=A", "c=C", "h=H", "m=M", "r=R", "z=Z"))
        ' "N1" and "1" alike; 9 the surname; past the end the last part and letter; "n" unmapped.
        Assert.Equal("M-M-R-Z-", oDefinition.GetNewName("Ana Maria Ruiz"))
        ' With a one-part name every part index resolves to "cher", so N1, 1 and 9 all give C,
        ' letter 7 falls back to the last letter r, and letter 1 gives h.
        Assert.Equal("C-C-C-R-H", oDefinition.GetNewName("cher"))
    End Sub

    <Fact>
    Public Sub RepeatedSetOrEntryWithoutEqualsFailsTheRead()
        Using oWarnings As New Warnings()
            ' Each of these failed reads raises one warning, which is why two texts are expected
            ' below.
            Assert.False(Read(Nothing, "SET=up", "a=A", "", "SET=up", "b=B"))
            Assert.False(Read(Nothing, "SET=up", "a A"))
            Assert.Equal(2, oWarnings.Texts.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RepeatedLetterWarnsAndKeepsTheFirstWord()
        Dim oDefinition As DefinitionFile = Nothing
        Using oWarnings As New Warnings()
            Assert.True(Read(oDefinition, "FORMAT={0}", "RULE=N0,0,up", "SET=up", "a=First", "a=Second"))
            Assert.Equal("First", oDefinition.GetNewName("ana"))
            Assert.Contains("(a,Second)", Assert.Single(oWarnings.Texts))
        End Using
    End Sub

    <Fact>
    Public Sub RuleWithUnknownRulesetWarnsAndGivesNothing()
        Dim oDefinition As DefinitionFile = Nothing
        Using oWarnings As New Warnings()
            Assert.True(Read(oDefinition, "FORMAT={0}", "RULE=N0,0,missing", "SET=up", "a=A"))
            ' The only rule names a set that was never defined, so it contributes an empty string.
            Assert.Equal("", oDefinition.GetNewName("ana"))
            Assert.Single(oWarnings.Texts)
        End Using
    End Sub
End Class
