' Loads a rules definition text file into a description, a format string, an ordered list of rules
' and a set of named rulesets, then uses them to turn a name into a new one. GetNewName depends on
' a prior ReadRulefile call: each rule picks a word and a letter from the input name and looks
' that letter up in its named ruleset, and the results fill the format placeholders in rule order.
' Both methods report errors in a message box and return a failure value instead of throwing.
Imports System.IO

Public Class DefinitionFile
    Private _Description As String = ""
    Private _Format As String = ""
    Private _Rules As New RuleCollection()
    Private _Rulesets As New RulesetCollection()
    Private bReadFile As Boolean = False

    ' Read a rules file
    Public Function ReadRulefile(ByVal Filename As String) As Boolean
        Dim fs As FileStream = Nothing
        Try
            ' read the rulefile
            fs = New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Dim sLine As String

            Dim sr As New StreamReader(fs)

            ' read the file
            sLine = sr.ReadLine()
            bReadFile = True

            While Not sLine Is Nothing
                ' ignore comments
                If Not sLine.StartsWith(";") Then
                    If sLine.StartsWith("DESCRIPTION") Then
                        ' Add all lines until we find an empty line
                        While (Not sLine Is Nothing) AndAlso (sLine.Length > 0)
                            ' Keeps the text after the first '=', or the whole line when it has
                            ' none, since IndexOf then gives -1. The DESCRIPTION line itself is
                            ' added first, and every following non-empty line is appended, even
                            ' one starting with ';'.
                            _Description &= sLine.Substring(sLine.IndexOf("="c) + 1).Trim() & ControlChars.CrLf
                            sLine = sr.ReadLine()
                        End While
                    ElseIf sLine.StartsWith("FORMAT") Then
                        _Format = sLine.Substring(sLine.IndexOf("="c) + 1).Trim()
                    ElseIf sLine.StartsWith("RULE") Then
                        ' Rules are only parsed here, and the ruleset they name is looked up when
                        ' a name is generated, so RULE lines may come before their SET block.
                        AddRule(sLine.Substring(sLine.IndexOf("="c) + 1).Trim())
                    ElseIf sLine.StartsWith("SET") Then
                        ' Start a new ruleset
                        Dim oRuleset As New Ruleset(sLine.Substring(sLine.IndexOf("="c) + 1).Trim())

                        ' Lines after the SET header, up to the next empty line or the end of the
                        ' file, are 'character = name' entries. The outer read then skips the
                        ' empty line that ends the block.
                        sLine = sr.ReadLine()
                        While (Not sLine Is Nothing) AndAlso (sLine.Length > 0)
                            oRuleset.AddRulesetEntry(sLine)
                            sLine = sr.ReadLine()
                        End While

                        ' A second SET with the same name makes this keyed Add throw, which lands
                        ' in the Catch and makes the whole read return False.
                        _Rulesets.Add(oRuleset)
                    End If 'sLine.StartsWith("DESCRIPTION") --- conditional

                End If 'Not sLine.StartsWith(";") --- conditional

                ' next line
                sLine = sr.ReadLine()
            End While

            ' Closing the reader also closes the FileStream under it.
            sr.Close()

            Return True
        Catch ex As Exception
            ' Any parse or IO failure ends the read here with False, and whatever was loaded
            ' before the failure stays in the fields.
            If fs IsNot Nothing Then fs.Close()
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button1, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A malformed RULE text throws from the Rule constructor, and ReadRulefile's Catch turns that
    ''' into a False result.
    ''' </summary>
    Private Sub AddRule(ByVal Rule As String)
        _Rules.Add(New Rule(Rule))
    End Sub

    ' Get a new name
    Friend Function GetNewName(ByVal Name As String) As String
        Dim sNewname As String = ""
        Dim sNames As String()
        Dim sName As String
        Dim sChar As String = ""

        Try
            Dim oRule As Rule
            Dim oFormatArgs() As String

            ' break the name into parts separated by spaces; repeated spaces give no empty part
            sNames = Name.ToLower().Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            sName = ""
            sChar = ""

            ' apply the rules
            For Each oRule In _Rules
                'Is it the surname?
                If oRule.IsSurname Then
                    ' Surname rules take the last word whatever the word count. An empty or
                    ' all-space name leaves no words, so this index throws and the Catch returns
                    ' an empty string.
                    sName = sNames(sNames.Length - 1)
                Else
                    ' An index past the last word falls back to the last word, so NameIndex 3 on
                    ' 'ann lee' uses 'lee'.
                    If oRule.NameIndex >= sNames.Length Then
                        sName = sNames(sNames.Length - 1)
                    Else
                        sName = sNames(oRule.NameIndex)
                    End If
                End If
                ' A character index past the end likewise uses the last letter, so index 5 on
                ' 'lee' gives 'e'.
                If oRule.CharacterIndex >= sName.Length Then
                    ' at the end of the name
                    sChar = sName.Substring(sName.Length - 1, 1)
                Else
                    sChar = sName.Substring(oRule.CharacterIndex, 1)
                End If

                ' The array starts unallocated and grows by one slot per rule, because the old
                ' length becomes the new upper bound: a length of 2 becomes upper bound 2, which
                ' gives three slots.
                If oFormatArgs Is Nothing Then
                    ReDim oFormatArgs(0)
                Else
                    ReDim Preserve oFormatArgs(oFormatArgs.Length)
                End If

                ' Placeholder {n} gets the name mapped from the letter chosen by the n-th rule. An
                ' unknown ruleset name throws and gives an empty result, while an unmapped letter
                ' adds an empty string. For example, 'John Smith' with rules N0,0,First and
                ' N9,2,Last and format '{0} {1}' looks up 'j' in First and 'i' in Last.
                oFormatArgs(oFormatArgs.Length - 1) = _Rulesets(oRule.Ruleset)(sChar)
            Next oRule

            ' formulate the new name using the format definition
            sNewname = String.Format(_Format, oFormatArgs)

            Return sNewname
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1, 0)
            Return ""
        End Try

    End Function

    Public ReadOnly Property Rulesets() As RulesetCollection
        Get
            Return _Rulesets
        End Get
    End Property

    Public ReadOnly Property Rules() As RuleCollection
        Get
            Return _Rules
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return _Description
        End Get
    End Property

    Public ReadOnly Property Format() As String
        Get
            Return _Format
        End Get
    End Property

End Class
