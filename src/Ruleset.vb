''' <summary>
''' Maps a character key to a replacement name within one named ruleset, using a Visual Basic
''' Collection, whose string keys match without regard to case. Entries come from 'character = name'
''' lines split at '='; a line with no '=' throws to the caller. A duplicate character is reported
''' in a message box with the pair, and the first mapping is kept. The default property returns an
''' empty string for an unknown character.
''' </summary>
Public Class Ruleset
    Private oRulesetTable As New Collection()
    Private _RulesetName As String = ""

    Public Sub New(ByVal RulesetName As String)
        _RulesetName = RulesetName
    End Sub

    Public Sub AddRulesetEntry(ByVal Character As String, ByVal MappedName As String)
        Try
            oRulesetTable.Add(MappedName, Character)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0} ({1},{2})", ex.Message, Character, MappedName), _
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1, 0)
        End Try
    End Sub
    Public Sub AddRulesetEntry(ByVal Ruleset As String)
        Dim sRuleset As String()

        sRuleset = Ruleset.Split(New Char() {"="c})

        AddRulesetEntry(sRuleset(0).Trim(), sRuleset(1).Trim())
    End Sub

    Public Property RulesetName() As String
        Get
            Return _RulesetName
        End Get
        Set(ByVal value As String)
            _RulesetName = value
        End Set
    End Property

    Default Public ReadOnly Property GetNameFromCharacter(ByVal Character As String) As String
        Get
            Try
                Return oRulesetTable(Character).ToString()
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    Public ReadOnly Property GetRulesetTable() As Collection
        Get
            Return oRulesetTable
        End Get
    End Property

End Class
